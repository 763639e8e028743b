' Designs windowed-sinc FIR filters, runs them over the displayed sample data of each selected
' channel, and computes the filter's magnitude response. FIRLH or FIRBS first calls FIR_Windows to
' fill the shared window array, then multiplies it into ideal sinc taps stored in the shared
' coefficient array and order. Filter convolves one channel row with those taps. GetFilterSingal
' ties the steps together: it redesigns the filter from the stored settings, filters the channel
' and then runs a peak search on the result.
Option Strict On
Public Class clsFIR
    Dim instclsPublic As New clsPublic
    Public Sub FIR_Windows(ByVal M As Integer, ByVal wType As Integer) ' 窗函数的初始化
        Dim k As Integer
        Dim M1 As Integer
        M1 = M
        ' Gives M+1 slots, but only indices 0 to M-1 are filled; an unlisted wType leaves every
        ' value at zero.
        ReDim m_pWindow(M)
        Select Case wType
            Case 1  '矩形窗
                For k = 0 To M - 1
                    m_pWindow(k) = 1
                Next
            Case 2  '三角窗
                ' For odd M the peak sits exactly on the middle sample, e.g. M=5 gives 0, 0.5, 1,
                ' 0.5, 0.
                If M Mod 2 = 1 Then
                    For k = 0 To (M - 1) \ 2 - 1
                        m_pWindow(k) = CSng(2 * k / (M - 1))
                    Next
                    m_pWindow((M - 1) \ 2) = 1
                    For k = (M + 1) \ 2 To (M - 1)
                        m_pWindow(k) = CSng(2 - 2 * k / (M - 1))
                    Next
                Else
                    For k = 0 To M \ 2 - 1
                        m_pWindow(k) = CSng(2 * k / (M - 1))
                    Next
                    For k = M \ 2 To M - 1
                        m_pWindow(k) = CSng(2 - 2 * k / (M - 1))
                    Next
                End If
            Case 3  '汉宁窗
                ' Dividing by M+1 with k+1 keeps both ends above zero, e.g. M=3 gives 0.5, 1, 0.5.
                For k = 0 To M - 1
                    m_pWindow(k) = CSng(0.5 - 0.5 * Math.Cos(2 * Math.PI * (k + 1) / (M + 1)))
                Next
            Case 4  '汉明窗
                For k = 0 To M - 1
                    m_pWindow(k) = CSng(0.54 - 0.46 * Math.Cos(2 * Math.PI * k / (M - 1)))
                Next
            Case 5  '二项式窗
                ' A three-term cosine sum with weights 0.42, 0.5 and 0.08, which is zero at both
                ' ends.
                For k = 0 To M - 1
                    m_pWindow(k) = CSng(0.42 - 0.5 * Math.Cos(2 * Math.PI * k / (M - 1)) + 0.08 * Math.Cos(4 * Math.PI * k / (M - 1)))
                Next
        End Select
    End Sub
    ' N为阶数 Wc为相对截止频率 wType为窗函数类型
    Public Sub FIRLH(ByVal N As Integer, ByVal Wc As Double, ByVal wType As Integer, ByVal iWindow As Integer)
        Dim k As Integer
        ' An even order gives an odd tap count N+1 with a whole-number centre index N/2, so the
        ' sinc is symmetric about one sample.
        If N Mod 2 = 0 Then
        Else
            MsgBox("请输入滤波阶数为偶数")
            Exit Sub
        End If
        '初始化
        m_nFilterOrder = N
        ReDim m_pFir(N + 1)
        ' The window length N+1 matches taps 0 to N, so every m_pWindow(k) used below has been
        ' set.
        FIR_Windows((N + 1), iWindow)
        Select Case wType
            Case 1
                For k = 0 To N
                    ' Wc is relative to Nyquist; at k=N/2 the formula is 0/0, so the loop
                    ' overwrites that tap with its limit Wc, e.g. 0.2 for a 100 Hz cutoff at
                    ' fz=1000.
                    m_pFir(k) = CSng(Math.Sin((k - N / 2) * Wc * Math.PI) / (Math.PI * (k - N / 2)) * m_pWindow(k))
                    If k = N \ 2 Then
                        m_pFir(k) = CSng(Wc)
                    End If
                Next
            Case 2
                For k = 0 To N
                    ' High-pass taps are the negated low-pass sinc, with centre 1-Wc, so they
                    ' equal an impulse minus the low-pass filter.
                    m_pFir(k) = CSng(-Math.Sin((k - N / 2) * Wc * Math.PI) / (Math.PI * (k - N / 2)) * m_pWindow(k))
                    If k = N \ 2 Then
                        m_pFir(k) = CSng(1 - Wc)
                    End If
                Next
        End Select
    End Sub
    Public Sub FIRBS(ByVal N As Integer, ByVal Wl As Double, ByVal Wh As Double, ByVal wType As Integer, ByVal iWindow As Integer)
        Dim k As Integer
        If N Mod 2 = 0 Then
        Else
            MsgBox("请输入滤波阶数为偶数")
            Exit Sub
        End If
        '初始化
        m_nFilterOrder = N
        ReDim m_pFir(N + 1)

        FIR_Windows((N + 1), iWindow)
        '窗口化
        Select Case wType
            Case 3
                For k = 0 To N
                    ' A band-pass is the high-edge low-pass minus the low-edge low-pass; its
                    ' centre tap limit is Wh-Wl.
                    m_pFir(k) = CSng((Math.Sin((k - N / 2) * Wh * Math.PI) - Math.Sin((k - N / 2) * Wl * Math.PI)) / (Math.PI * (k - N / 2)) * m_pWindow(k))
                    If k = N \ 2 Then
                        m_pFir(k) = CSng(Wh - Wl)
                    End If
                Next
            Case 4
                For k = 0 To N
                    ' A band-stop is the band-pass with its sign flipped, plus an impulse, so its
                    ' centre tap is 1+Wl-Wh.
                    m_pFir(k) = CSng((Math.Sin((k - N / 2) * Wl * Math.PI) - Math.Sin((k - N / 2) * Wh * Math.PI)) / (Math.PI * (k - N / 2)) * m_pWindow(k))
                    If k = N \ 2 Then
                        m_pFir(k) = CSng(1 + Wl - Wh)
                    End If
                Next
        End Select
    End Sub

    Public Sub Filter(ByRef pSigal(,) As Single, ByVal Length As Integer, ByVal pTemp(,) As Single, ByVal inum As Integer)
        Dim i As Integer, j As Integer, n As Integer, n2 As Integer
        Dim sum As Double
        Try

            If Length > 0 Then
            Else
                MsgBox("数据故障，未找到需要滤波的信号")
                Exit Sub
            End If
            For n = 0 To Length - 1
                ' Causal convolution: y(n) sums x(j)*h(n-j) for j from max(0, n-order) to n, so
                ' the first order outputs use only part of the taps.
                n2 = Math.Max(0, n - m_nFilterOrder)
                i = Math.Min(n, Length - 1)
                sum = 0
                For j = n2 To i
                    sum += pTemp(inum, j) * m_pFir(n - j)
                Next
                pSigal(inum, n) = ConvertTo_oneSingle(CSng(sum))
            Next n
        Catch err As Exception
            ' The message includes the sample index n and the inner index j reached when the error
            ' occurred.
            MessageBox.Show(err.Message.ToString + ":" + n.ToString + ":k=" + j.ToString, "滤波—Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Public Sub FIRQZ(ByVal pAR() As Single, ByVal nLen As Integer)
        Dim i As Integer, n As Integer
        Dim real As Single, im As Single
        Dim myWc As Double
        Dim m_pTemp(nLen) As Double
        Dim m_pPower(nLen) As Double
        ' Samples the response at nLen evenly spaced frequencies from 0 up to just below 2*pi; the
        ' inner loop reads taps 0 to nLen-1.
        myWc = 2 * Math.PI / nLen
        For i = 0 To nLen - 1
            real = 0
            im = 0
            For n = 0 To nLen - 1
                real = CSng(real + m_pFir(n) * Math.Cos(myWc * n * i))
                im = CSng(im + m_pFir(n) * Math.Sin(myWc * n * i))
            Next
            ' A bin with zero magnitude makes Log10 return negative infinity.
            pAR(i) = CSng(20 * Math.Log10(Math.Sqrt(real * real + im * im)))
        Next
    End Sub

    Public Sub GetFilterSingal(ByVal chanNum As Integer)
        ' Filter types 1 and 2 use only the low cutoff; both cutoffs are divided by fz/2 to make
        ' them relative to Nyquist.
        If m_nFilterType <= 2 Then FIRLH(m_nFilterOrder, m_dblWl / (fz / 2), m_nFilterType, m_nWindowType) Else FIRBS(m_nFilterOrder, m_dblWl / (fz / 2), m_dblWh / (fz / 2), m_nFilterType, m_nWindowType)
        If bChannelSelectedSample(chanNum) = True Then
            Filter(pSignal, r_DisplayDataIndex, r_DisplayData, chanNum)
            Call instclsPublic.FindSignalPeak(pSignal, r_DisplayDataIndex, 1, 0.1F, pTag, chanNum)
        End If
    End Sub
    Public Function ConvertTo_oneSingle(ByVal Sdata As Single) As Single
        Dim LintSer As Single
        ' CLng rounds half to even, so 3.14 gives 3.1 and 2.25 gives 22.5 rounded to 22, then 2.2.
        LintSer = CSng((CLng(Sdata * 10) \ 1) / 10)
        Return LintSer
    End Function

    Public Sub GetAllChannelFilterSingal()
        ' Channels 0 to 3 are visited; GetFilterSingal rebuilds the taps for each selected
        ' channel.
        For i As Integer = 0 To 3 Step 1
            If bChannelSelectedSample(i) = True Then
                GetFilterSingal(i)
            End If
        Next
    End Sub
End Class
