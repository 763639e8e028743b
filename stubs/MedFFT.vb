' Stands in for the outside MedFFT library (Welch power spectrum): Window_Welch and PSD_Welch as
' clsPublic.GetDspSignal and frmRundsp call them, and the type TMedFFT that only an Imports line
' names. Written from what those callers expect.
Namespace MedFFT

    ''' <summary>
    ''' Welch power spectrum. Frequencies come out in Hz and power in dB, one value per FFT bin over
    ''' the full 0 to fs range, so callers read the first half (0 to fs / 2).
    ''' </summary>
    Public Class MedFFT

        ''' <summary>
        ''' Fills w(0) to w(n - 1) with a window of the given type, numbered as Module1's constants:
        ''' 1 boxcar, 2 Bartlett, 3 Hanning, 4 Hamming, 5 Blackman. Any other type gives the boxcar.
        ''' The Hanning form has no zero end points, as ClsFIR's. w is allocated when it is Nothing or
        ''' shorter than n; a longer array keeps its extra slots.
        ''' </summary>
        Public Sub Window_Welch(ByRef w() As Single, ByVal n As Integer, ByVal type As Integer)
            If n < 1 Then Exit Sub
            If w Is Nothing OrElse w.Length < n Then ReDim w(n - 1)
            For k As Integer = 0 To n - 1
                ' A one-point window is 1 whatever its type; the (n - 1) divisions need n > 1.
                If n = 1 Then
                    w(k) = 1
                    Continue For
                End If
                Select Case type
                    Case 2
                        If k <= (n - 1) / 2 Then
                            w(k) = CSng(2 * k / (n - 1))
                        Else
                            w(k) = CSng(2 - 2 * k / (n - 1))
                        End If
                    Case 3
                        w(k) = CSng(0.5 - 0.5 * Math.Cos(2 * Math.PI * (k + 1) / (n + 1)))
                    Case 4
                        w(k) = CSng(0.54 - 0.46 * Math.Cos(2 * Math.PI * k / (n - 1)))
                    Case 5
                        w(k) = CSng(0.42 - 0.5 * Math.Cos(2 * Math.PI * k / (n - 1)) + 0.08 * Math.Cos(4 * Math.PI * k / (n - 1)))
                    Case Else
                        w(k) = 1
                End Select
            Next
        End Sub

        ''' <summary>
        ''' Welch's averaged power spectrum of x, sampled at fs Hz. Segments of nfft samples, each
        ''' less its own mean and multiplied by window(0 .. nfft - 1), start every nfft - overlap
        ''' samples (overlap counts samples); their squared DFT magnitudes are averaged and divided
        ''' by the squared window sum, so a sine of amplitude A reads A² / 4 at its bin and at the
        ''' mirrored one. A signal shorter than nfft is one segment: the window is stretched to its
        ''' length and the segment zero-padded to nfft. pF(k) = k * fs / nfft in Hz and
        ''' pDSP(k) = 10 * log10(power) in dB, k = 0 to nfft - 1; a power of 0 gives -1E+38. Both
        ''' arrays are allocated here. Returns False, leaving them untouched, when there is no data
        ''' (fewer than 2 samples), nfft is below 2, fs is not positive or the window is too short.
        ''' </summary>
        Public Function PSD_Welch(ByVal x() As Single, ByVal nfft As Integer, ByVal fs As Single, ByRef pF() As Single, ByVal window() As Single, ByVal overlap As Integer, ByRef pDSP() As Single) As Boolean
            If x Is Nothing OrElse x.Length < 2 OrElse nfft < 2 OrElse fs <= 0 Then Return False
            If window Is Nothing OrElse window.Length < nfft Then Return False
            Dim nx As Integer = x.Length
            Dim seglen As Integer = Math.Min(nfft, nx)
            Dim w(seglen - 1) As Double
            For k As Integer = 0 To seglen - 1
                If seglen = nfft Then
                    w(k) = window(k)
                Else
                    ' Linear interpolation of the nfft-point window at seglen evenly spread places.
                    Dim pos As Double = k * (nfft - 1) / (seglen - 1)
                    Dim i0 As Integer = Math.Min(CInt(Math.Floor(pos)), nfft - 2)
                    w(k) = window(i0) + (pos - i0) * (window(i0 + 1) - window(i0))
                End If
            Next
            Dim wsum As Double = 0
            For k As Integer = 0 To seglen - 1
                wsum += w(k)
            Next
            If wsum = 0 Then Return False
            If overlap < 0 Then overlap = 0
            If overlap > seglen - 1 Then overlap = seglen - 1
            Dim stepLen As Integer = seglen - overlap
            Dim nseg As Integer = (nx - seglen) \ stepLen + 1

            Dim acc(nfft - 1) As Double
            Dim seg(seglen - 1) As Double
            For s As Integer = 0 To nseg - 1
                Dim start As Integer = s * stepLen
                Dim mean As Double = 0
                For k As Integer = 0 To seglen - 1
                    mean += x(start + k)
                Next
                mean /= seglen
                For k As Integer = 0 To seglen - 1
                    seg(k) = (x(start + k) - mean) * w(k)
                Next
                For b As Integer = 0 To nfft - 1
                    acc(b) += DftPower(seg, seglen, b / nfft)
                Next
            Next

            ReDim pF(nfft - 1)
            ReDim pDSP(nfft - 1)
            For b As Integer = 0 To nfft - 1
                Dim p As Double = acc(b) / nseg / (wsum * wsum)
                pF(b) = CSng(b * fs / nfft)
                If p > 0 Then
                    pDSP(b) = CSng(10 * Math.Log10(p))
                Else
                    pDSP(b) = -1.0E+38
                End If
            Next
            Return True
        End Function

        ''' <summary>
        ''' |sum of v(k) * e^(-j 2 pi f k)|² over k = 0 to n - 1, f in cycles per sample. The phase
        ''' factor is advanced by a complex multiplication instead of a sine and cosine per term.
        ''' </summary>
        Friend Shared Function DftPower(ByVal v() As Double, ByVal n As Integer, ByVal f As Double) As Double
            Dim c As Double = Math.Cos(2 * Math.PI * f)
            Dim s As Double = -Math.Sin(2 * Math.PI * f)
            Dim re As Double = 0, im As Double = 0
            Dim pr As Double = 1, pi As Double = 0
            For k As Integer = 0 To n - 1
                re += v(k) * pr
                im += v(k) * pi
                Dim t As Double = pr * c - pi * s
                pi = pr * s + pi * c
                pr = t
            Next
            Return re * re + im * im
        End Function
    End Class

    ''' <summary>Named only by the Imports line of frmAcquisition.8.vb; nothing of it is used.</summary>
    Public Class TMedFFT
    End Class

End Namespace
