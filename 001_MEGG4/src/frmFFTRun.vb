''' <summary>
''' Shows a running spectrum of recorded data. Load sizes an off-screen bitmap to PictureBox1 and
''' starts Timer1. Each tick clears the bitmap, draws into it and copies it to the picture box.
''' Drawing needs at least fz * 120 samples (counted by r_DisplayDataIndex); with fewer, the timer
''' stops after one message. PSD_ZuobiaoXY cuts channel 3 into half-overlapping windows, gets each
''' window's spectrum and peak from getPSD_period, and stacks the curves as offset lines. Any
''' exception while drawing stops Timer1, so nothing more is drawn until it is enabled again.
''' </summary>
Public Class frmFFTRun
    Dim gdsp As Graphics
    Dim gdsp_bmp As Bitmap
    Dim rect_dsp As Rectangle
    Dim instclsPublic As clsPublic
    Dim psd_h As Integer
    Dim psd_w As Integer
    Dim psd_start As Integer
    Dim chan_h As Single  '每条道的宽度
    ''' <summary>
    ''' Spectrum length: getPSD_period sizes its output to M + 1 elements and builds its frequency
    ''' scale from M steps.
    ''' </summary>
    Dim M As Integer = 1025 'FFT点数
    Dim font_kedu As Font '刻度字体
    Dim font_Chan As Font '导联维
    Dim font_realData As Font '实时数据字体
    Dim Pic1_Width As Integer
    Dim Pic2_Width As Integer

    Public Sub New()
        InitializeComponent()
        AddHandler Me.Load, AddressOf frmFFTRun_Load
    End Sub

    ''' <summary>
    ''' Sizes the drawing to PictureBox1 (four channel rows), creates the bitmap, the helper and
    ''' the scale font the drawing uses, and starts Timer1, which draws the running spectrum.
    ''' </summary>
    Private Sub frmFFTRun_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        instclsPublic = New clsPublic
        ' Math.Max keeps the bitmap at least 1 by 1, since Bitmap throws on a zero width or
        ' height.
        psd_w = Math.Max(PictureBox1.Width, 1)
        psd_h = Math.Max(PictureBox1.Height, 1)
        psd_start = 0
        ' A quarter of the height goes to each channel row; PSD_ZuobiaoXY2 places each channel's
        ' CPM text at j * chan_h + 50.
        chan_h = psd_h / 4
        rect_dsp = New Rectangle(0, 0, psd_w, psd_h)
        gdsp_bmp = New Bitmap(psd_w, psd_h)
        font_kedu = New Font("宋体", 9, FontStyle.Regular)
        ' Redraws twice a second, and every tick recomputes all spectra from the data.
        Timer1.Interval = 500
        Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' A fresh Graphics on the shared bitmap each tick. It is disposed after drawing and
            ' before the bitmap is copied to the screen.
            gdsp = Graphics.FromImage(gdsp_bmp)
            ' 设置绘制质量
            gdsp.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.Half
            'AntiAlias 消除锯齿 ' Default 默认
            gdsp.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.HighSpeed

            gdsp.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
            gdsp.FillRectangle(Brushes.White, rect_dsp)
            If bViewSigal = True Then

                ' Below fz * 120 samples the timer is switched off before the message box, so
                ' later ticks do not raise the message again.
                If r_DisplayDataIndex >= fz * 120 Then
                    PSD_ZuobiaoXY(gdsp, 4) ' 频域谱 

                Else
                    Timer1.Enabled = False
                    MsgBox("数据量小于2分钟，无法显示主频！")
                End If
            End If
            gdsp.Dispose()
            ' The finished frame is copied in one DrawImage, so a half-drawn bitmap is never
            ' shown. The control does not keep this drawing; the next tick replaces it.
            Using gPic As Graphics = PictureBox1.CreateGraphics
                gPic.DrawImage(gdsp_bmp, 0, 0)
            End Using
        Catch ex As Exception
            Timer1.Enabled = False
            MsgBox("FFT运行谱显示出错！")
        End Try
    End Sub
    Private Sub PSD_ZuobiaoXY(ByVal gg As Drawing.Graphics, ByVal ChanNum As Integer)
        Try
            '----设置频域谱的宽度，高度
            Dim t_h As Integer = psd_h - 30
            Dim j As Integer = 0
            Dim y_Max As Single
            Dim endX As Integer = 20
            Dim temp_Allchan_F()() As Single
            '-------------------
            '----根据数据量，求出分析数据的长度
            Dim FFT_data As Integer = fz * 120 'FFT长度，
            Dim FFT_data_Num As Integer
            '-------------2分时数据长度
            FFT_data_Num = r_DisplayDataIndex \ 600 - 2

            '-------------------求数据存放于数组中-数组形式（个,时域数据）
            ReDim temp_Allchan_F(FFT_data_Num)
            Dim i As Integer
            Dim k As Integer = 0
            For j = 0 To FFT_data_Num
                i = 0
                ReDim temp_Allchan_F(j)(1200 - 1)
                For k = j * 600 To j * 600 + 1200 - 1
                    ' Only channel 3 of r_DisplayData is read here, whatever ChanNum holds.
                    temp_Allchan_F(j)(i) = r_DisplayData(3, k)
                    i += 1
                Next k
            Next j

            '----------------求整个数组的频域（个，频域值）
            '计算运行谱
            Dim temp_all_F(FFT_data_Num)() As Single ' f数组
            Dim max_CPM(FFT_data_Num) As Single

            If bViewSigal = True Then '显示频域
                ' 将频域的数据进行数组分配
                Dim psd_L(FFT_data_Num) As Integer

                For j = 0 To FFT_data_Num
                    ' temp_all_F(j) and max_CPM(j) are filled through ByRef. psd_L(j) reads the
                    ' array's length straight after, so the spectrum must exist when getPSD_period
                    ' returns.
                    getPSD_period(temp_Allchan_F(j), temp_Allchan_F(j).Length, 1, temp_all_F(j), max_CPM(j))
                    psd_L(j) = temp_all_F(j).Length '求取temp_all_F(j)数组的长度
                Next j
                System.Diagnostics.Debug.WriteLine(psd_L(0))

                '绘制运行谱
                Dim normal(3) As Single '标10mV 32.768CPM;对特定的通道进行标定
                For j = 0 To 3
                    normal(j) = 15
                Next j
                Dim temp_NormPsd As Single
                Dim x_start As Single = 20
                For j = 0 To FFT_data_Num
                    x_start = 20
                    temp_NormPsd = 1
                    ' Stops 19 bins short of the last element so that k + 1 stays in range. With
                    ' psd_L = M + 1 = 1026, k runs from 0 to 1006.
                    For k = 0 To psd_L(j) - 20
                        ' Each bin is 1 pixel wide, and its power is scaled by 15 and drawn upward
                        ' from y = 600. Window j is shifted 5 pixels right and 10 pixels up, so
                        ' successive windows form a stepped stack.
                        gg.DrawLine(New Pen(Color.Blue, 2), CInt(x_start + (j) * 5), (600 - normal(0) * temp_all_F(j)(k) - j * 10), CInt((x_start + temp_NormPsd + (j) * 5)), (600 - normal(0) * temp_all_F(j)(k + 1) - j * 10))
                        x_start += temp_NormPsd
                        y_Max = x_start
                    Next k
                Next j
                Dim temp_msg As Single = (PictureBox1.Width - 20) / psd_L(0)
                System.Diagnostics.Debug.WriteLine(temp_msg)

            End If

        Catch ex As Exception
            Timer1.Enabled = False
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub PSD_ZuobiaoXY2(ByVal gg As Drawing.Graphics, ByVal ChanNum As Integer)
        Try
            ' ''----设置频域谱的宽度，高度
            Dim t_h As Integer = psd_h - 30
            Dim chan_num As Integer
            Dim F_num As Integer
            Dim i As Integer = 0
            Dim j As Integer
            Dim X_c As Integer = 20
            ' -----------------分析数据参数
            psd_start = 0

            ' Takes only the first F_num samples of each of the four channels, starting at
            ' psd_start = 0 unless the clamp below moves it back.
            F_num = 120 * fz 'FFT长度，定义为2分钟长度


            Dim ChanNum_1 As Integer
            Dim channel_1 As Single()
            Dim channel_2 As Single()
            Dim channel_3 As Single()
            Dim channel_4 As Single()
            ReDim channel_1(F_num - 1)
            ReDim channel_2(F_num - 1)
            ReDim channel_3(F_num - 1)
            ReDim channel_4(F_num - 1)
            If psd_start + F_num > r_DisplayData.Length - 1 Then psd_start = r_DisplayData.Length - F_num

            chan_num = 0
            For ChanNum_1 = 0 To 3
                chan_num = 0
                For i = psd_start To psd_start + F_num - 1
                    Select Case ChanNum_1
                        Case 0
                            channel_1(chan_num) = r_DisplayData(0, i)
                        Case 1
                            channel_2(chan_num) = r_DisplayData(1, i)
                        Case 2
                            channel_3(chan_num) = r_DisplayData(2, i)
                        Case 3
                            channel_4(chan_num) = r_DisplayData(3, i)
                    End Select

                    chan_num += 1
                Next i
            Next ChanNum_1
            Dim max_CPM(3) As Single


            Dim temp_all_F() As Single ' f数组
            Dim temp_Allchan_F_1() As Single   ' f数组
            Dim temp_Allchan_F_2() As Single   ' f数组
            Dim temp_Allchan_F_3() As Single   ' f数组
            Dim psd_L As Integer '表示频域的长度
            If bViewSigal = True Then '显示频域

                ' Each channel gets its own output array. psd_L keeps only the length of the last
                ' one (channel 3) and is used as the bound for all four below.
                For i = 0 To 3
                    Select Case i
                        Case 0
                            getPSD_period(channel_1, channel_1.Length, i, temp_all_F, max_CPM(0))
                            psd_L = temp_all_F.Length '求取temp_all_F数组的长度
                        Case 1
                            getPSD_period(channel_2, channel_2.Length, i, temp_Allchan_F_1, max_CPM(1))
                            psd_L = temp_Allchan_F_1.Length '求取temp_Allchan_F_1数组的长度
                        Case 2
                            getPSD_period(channel_3, channel_3.Length, i, temp_Allchan_F_2, max_CPM(2))
                            psd_L = temp_Allchan_F_2.Length '求取temp_Allchan_F_2数组的长度
                        Case 3
                            getPSD_period(channel_4, channel_4.Length, i, temp_Allchan_F_3, max_CPM(3))
                            psd_L = temp_Allchan_F_3.Length '求取temp_Allchan_F_3数组的长度
                    End Select
                Next i

                '求最大幅值与位置
                Dim temp_all_F_max(3) As Single '最大值数组
                Dim temp_all_F_max_Index(3) As Integer '最大值数组的位置
                For i = 0 To 3
                    For j = 0 To psd_L - 1
                        Select Case i
                            Case 0
                                ' With <=, a later equal value wins, so ties report the highest
                                ' index. Because the search starts from 0, a spectrum with no
                                ' positive value keeps index 0.
                                If temp_all_F_max(i) <= temp_all_F(j) Then
                                    temp_all_F_max(i) = temp_all_F(j)
                                    temp_all_F_max_Index(i) = j
                                End If
                            Case 1
                                If temp_all_F_max(i) <= temp_Allchan_F_1(j) Then
                                    temp_all_F_max(i) = temp_Allchan_F_1(j)
                                    temp_all_F_max_Index(i) = j
                                End If
                            Case 2
                                If temp_all_F_max(i) <= temp_Allchan_F_2(j) Then
                                    temp_all_F_max(i) = temp_Allchan_F_2(j)
                                    temp_all_F_max_Index(i) = j
                                End If
                            Case 3
                                If temp_all_F_max(i) <= temp_Allchan_F_3(j) Then
                                    temp_all_F_max(i) = temp_Allchan_F_3(j)
                                    temp_all_F_max_Index(i) = j
                                End If
                        End Select
                    Next j
                Next i

                Dim all_10mV(3) As Single '标10mV 16.384CPM
                For i = 0 To 3
                    all_10mV(i) = 30
                Next i
                Dim Y_line As Single  '位（10um）/mm
                Dim sum_LineCnt As Single
                Dim y_Max As Single
                Dim chan_line As Single = 20

                For i = 0 To 3 ' 通道数
                    chan_line = 20
                    Y_line = 1
                    Dim max_X(3) As Integer

                    ' Only channel 0 is drawn as a curve, 1 pixel per bin with power scaled by 30
                    ' from y = 600. max_X records the pixel of its peak.
                    For j = 0 To psd_L - 2
                        If i = 0 Then
                            gg.DrawLine(New Pen(Color.Black, 2), CInt(chan_line), (600 - all_10mV(i) * temp_all_F(j)), CInt(chan_line + Y_line), (600 - all_10mV(i) * temp_all_F(j + 1)))
                            If temp_all_F_max(i) <= temp_all_F(j) Then
                                temp_all_F_max(i) = temp_all_F(j)
                                temp_all_F_max_Index(i) = j
                                max_X(i) = CInt(chan_line)
                            End If
                        End If
                        chan_line += Y_line
                        sum_LineCnt = chan_line
                    Next j
                    For k As Integer = 0 To 0
                        If max_CPM(k) > NormalPLow And max_CPM(k) < NormalPHigh Then
                        End If
                    Next k

                Next i

                y_Max = sum_LineCnt
                y_Max = y_Max / psd_L * 2
                Dim f(M) As Single '列出频域的值
                For i = 0 To M - 1
                    f(i) = ((i / M * 1000) \ 1) / 1000
                Next i
                For j = 0 To 3
                    ' Writes each channel's peak rate from getPSD_period in its own quarter-height
                    ' row.
                    gg.DrawString("CPM=" & max_CPM(j).ToString, New Font("宋体", 10, FontStyle.Regular), Brushes.Black, 50, j * chan_h + 50)
                Next j
            End If
            gg.DrawLine(Pens.Black, X_c, 0, X_c, t_h) '外边竖线
            gg.DrawString("实时主频", font_kedu, Brushes.Black, 50, 0)
        Catch ex As Exception
            Timer1.Enabled = False

            MessageBox.Show(ex.Message)
        End Try
    End Sub
#Region "求解频率与幅值"

    Private Sub getPSD_period(ByVal pdata() As Single, ByVal pLength As Integer, ByVal chan_num As Integer, _
                                ByRef ps() As Single, ByRef max_cpm As Single)
        ' Returns without touching ps or max_cpm when Panel2 is hidden, so the caller's variables
        ' keep whatever they held before.
        If Panel2.Visible = False Then Exit Sub
        Try
            '---=====求频率的值
            Dim i As Integer = 0
            Dim iMax As Integer
            Dim t As Single() ' 频率 
            Dim j As Integer = 0
            Dim Temp_All As Single()
            ' Thins the input to every fz-th sample. Example: pLength = 1200 and fz = 10 give 1200
            ' / 10 = 120, so Temp_All has 121 slots. The loop fills slots 0 to 119 and leaves slot
            ' 120 at 0.
            ReDim Temp_All((pLength / fz) \ 1)
            For i = 0 To pLength - 1 Step fz
                Temp_All(j) = pdata(i)
                j += 1
            Next i
            pLength = Temp_All.Length
            ' ReDim gives M + 1 elements (0 to M) for AxCqmDsp1.d_psdPeriod to write into,
            ' replacing whatever array the caller passed.
            ReDim ps(M)
            AxCqmDsp1.d_psdPeriod(Temp_All, Temp_All.Length, ps, M, 4)
            ReDim t(M - 1)
            For i = 0 To M - 1
                ' t(i) is i / M cut to three decimals, so t rises from 0 toward 1 across the M
                ' bins.
                t(i) = ((i / M * 1000) \ 1) / 1000
            Next i
            max_cpm = 0

            ' The index returned by GetMax_data selects the entry of t that becomes the reported
            ' rate.
            iMax = instclsPublic.GetMax_data(ps, ps.Length)

            ' t is a fraction of the Nyquist frequency, 30 cpm at one sample a second. Example:
            ' iMax = 103 gives t = 0.1, that is 3 cpm.
            max_cpm = t(iMax) * 60 / 2
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "信息提示...", _
                          MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
#End Region

    Private Sub frmFFTRun_FormClosed(ByVal sender As Object, _
                   ByVal e As System.Windows.Forms.FormClosedEventArgs) _
                   Handles Me.FormClosed
        ' Stops and releases the timer when the form closes, ending the redraws started in Load.
        Timer1.Enabled = False
        Timer1.Dispose()
    End Sub

    Private Sub tspbtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnClose.Click
        ' Close raises FormClosed, which shuts down Timer1.
        Me.Close()
    End Sub

End Class
