' Stands in for the outside ActiveX control AxCqmDsp32.AxCqmDsp (periodogram): a plain Control that
' the Designers of frmAcquisition, frmDsp and frmFFTRun can host, with d_psdPeriod as their
' getPSD_period routines call it. Written from what those callers expect.
Namespace AxCqmDsp32

    Public Class AxCqmDsp
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        Private m_OcxState As AxHost.State

        ''' <summary>
        ''' The control only computes, so it shows nothing at run time: the Designers place it over
        ''' the dominant-frequency panel and the spectra, which it would otherwise hide.
        ''' </summary>
        Public Sub New()
            Visible = False
        End Sub

        ''' <summary>The saved control state the Designer passes from its resources; Nothing is fine.</summary>
        Public Property OcxState() As AxHost.State
            Get
                Return m_OcxState
            End Get
            Set(ByVal value As AxHost.State)
                m_OcxState = value
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Periodogram of x(0) to x(n - 1) less its mean, multiplied by a window of type window
        ''' (Module1's numbering: 4 = Hamming). ps(i), i = 0 to M - 1, is the linear power at i / M of
        ''' the Nyquist frequency, i.e. i / (2 M) cycles per sample, divided by the squared window
        ''' sum so that a sine of amplitude A reads A² / 4 at its frequency. Slots of ps past M - 1
        ''' are left as they are; ps is allocated when it is Nothing or shorter than M.
        ''' </summary>
        Public Sub d_psdPeriod(ByVal x() As Single, ByVal n As Integer, ByRef ps() As Single, ByVal M As Integer, ByVal window As Integer)
            If M < 1 Then Exit Sub
            If ps Is Nothing OrElse ps.Length < M Then ReDim ps(M - 1)
            If x Is Nothing Then n = 0
            n = Math.Min(n, If(x Is Nothing, 0, x.Length))
            If n < 1 Then
                For i As Integer = 0 To M - 1
                    ps(i) = 0
                Next
                Exit Sub
            End If
            Dim w() As Single = Nothing
            Dim fft As New MedFFT.MedFFT
            fft.Window_Welch(w, n, window)
            Dim mean As Double = 0
            For k As Integer = 0 To n - 1
                mean += x(k)
            Next
            mean /= n
            Dim v(n - 1) As Double
            Dim wsum As Double = 0
            For k As Integer = 0 To n - 1
                v(k) = (x(k) - mean) * w(k)
                wsum += w(k)
            Next
            For i As Integer = 0 To M - 1
                ps(i) = CSng(MedFFT.MedFFT.DftPower(v, n, i / (2.0 * M)) / (wsum * wsum))
            Next
        End Sub
    End Class

End Namespace
