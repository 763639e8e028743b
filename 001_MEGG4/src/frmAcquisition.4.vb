' Draws up to four sampled channels as traces on an off-screen bitmap, copies the bitmap to
' PictureBox1, and handles the axis, scroll, mouse and closing events around that view.
' WaveDrawPic is the drawing entry point. In review mode (bViewSigal) it draws axes and a static
' page starting at r_dataStart. In run mode (bViewRun) fDisplay_wave first copies newly acquired
' samples from tmpData into DisplayData, then draws them in the layout chosen by display_mode,
' adding Time_String labels and Pen_lineCircle grid lines. bChannelSelectedSample decides which
' channels are drawn and in what order. add_x, set while drawing, is reused by the mouse handler
' to turn a pixel position into a sample index. Control events re-enable the TimeView and
' Timer_psd timers, and closing stops them, deletes temporary image files and may remove database
' rows.
Imports System.Data.OleDb
Imports System.IO
Imports MEGG_4.clsPublic
Imports MEGG_4.frmScriber
Imports MEGG_4.clsData

Partial Public Class frmAcquisition
    Inherits System.Windows.Forms.Form

    '定义字体

    '定义画笔颜色
    '定义通道高度
    '定义时间单元宽度
    '定义Y轴单位振幅
    '横坐标容变

    Private Sub WaveDrawPic()
        ' g is the form-level Graphics over bmp; each exit path below (zero channels, normal end,
        ' exception) disposes it, so any new early return must do the same.
        Try
            Dim chan_total As Integer
            g = Graphics.FromImage(bmp)
            g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
            g.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
            g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
            ' Clears the whole frame first, so traces from the previous call do not remain under
            ' the new ones.
            g.FillRectangle(Brushes.White, rect)

            ' The two mode flags are checked independently; if both are True, the static page and
            ' the live traces are drawn onto the same bitmap.
            If bViewSigal = True Then
                chan_total = GetChannelTotal()
                ZuobiaoXY(g, chan_total)
                StaticDisplay_wave(g, r_dataStart)
            End If

            If bViewRun = True Then
                chan_total = GetChannelTotal()

                ' With no channel selected, the method stops TimeView and returns before the
                ' bitmap reaches the picture box, so the control keeps whatever it showed before.
                If chan_total <= 0 Then
                    MessageBox.Show("采样通道数不能为零！", "信息提示...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                    TimeView.Enabled = False
                    g.Dispose()
                    Exit Sub
                End If

                ZuobiaoXY(g, chan_total)
                fDisplay_wave(g)
            End If

            ' The bitmap is copied in one DrawImage call, so partial frames are never shown; the
            ' temporary Graphics is released by the Using block.
            Using pg As Graphics = PictureBox1.CreateGraphics()
                pg.DrawImage(bmp, 0, 0)
            End Using
            g.Dispose()

        Catch ex As Exception
            ' On any exception, TimeView is disabled before the error box is shown.
            TimeView.Enabled = False
            If g IsNot Nothing Then g.Dispose()
            MessageBox.Show("画图形出错！", "WaveDrawPic_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the selected channels among indices 0 to 3, giving a value from 0 to 4; for example,
    ''' selections True, False, True, True give 3.
    ''' </summary>
    Private Function GetChannelTotal() As Integer
        Dim i As Integer
        Dim chan_total As Integer


        '调用通道数
        chan_total = 0
        For i = 0 To 3
            If bChannelSelectedSample(i) = True Then
                chan_total += 1
            End If
        Next
        Return chan_total
    End Function

    ''' <summary>
    ''' Collects the indexes of selected channels in ascending order, growing the array by one per
    ''' hit; for example, False, True, False, True gives {1, 3}. With no selection it returns
    ''' Nothing rather than an empty array.
    ''' </summary>
    Private Function GetChannelNumber() As Integer()
        Dim i As Integer
        Dim Channel_count As Integer = 0
        Dim Channel_Number() As Integer = Nothing


        For i = 0 To 3 '调用通道数
            If bChannelSelectedSample(i) = True Then
                ReDim Preserve Channel_Number(Channel_count)
                Channel_Number(Channel_count) = i
                Channel_count = Channel_count + 1
            End If
        Next
        Return Channel_Number
    End Function

    '动态显示波形(连续)---显示大小--单位时间间隔
    Private Sub fDisplay_wave(ByVal gg As Graphics)
        ' Works in two phases: it copies the new samples into DisplayData, then draws one page of
        ' segments, each joining sample i to its neighbour, for every selected channel.
        Dim tmp As Integer
        Dim G_width As Integer
        Dim X As Single
        Dim Divisor As Integer '显示时间(以秒为单位)除余数
        Dim display_wave_index As Integer '显示波形起始位置
        Dim y As Single
        Dim j As Integer

        Dim chan_total As Integer
        Dim chan_total1 As Integer '显示顺序
        Dim Channel_number() As Integer

        Dim num As Integer
        Dim m As Single
        Dim i As Integer
        Dim nn As Integer

        Try
            '提取多通道数据到显示缓冲存储区
            If DisplayDataIndex >= numpoints Then
                tspbtnActiveX(tspbtnStop)
                TimeView.Enabled = False
            End If
            ' add_x is pixels per sample: the page width minus a 50-pixel margin on each side,
            ' divided by display_page_time samples; for example, a width of 1100 and a page time
            ' of 200 give 5.
            add_x = (iWave_width - 100) / display_page_time
            tmp = iWave_width - 100
            ' G_width is the number of samples that fit on one page: 1000 / 5 = 200 in the
            ' example. The Integer assignment rounds the quotient.
            G_width = tmp / add_x '计算一页可显示的坐标长度
            tmp = tmpCount - 1  '减一的就是实际需要显示出来的最大刻度，为了避免加1跑到第二条线上
            ' Divisor is how far the newest sample lies into its page; for example, tmpCount 451
            ' gives tmp 450, Divisor 50 and a start index of 250.
            Divisor = tmp Mod G_width
            ' Until the first page is full, drawing starts at sample 0; after that, it starts
            ' exactly one page before the newest sample.
            If G_width > tmp Then  '计算显示波形起始位置
                display_wave_index = 0
            Else
                display_wave_index = tmp - G_width
            End If
            num = tmp + 1  '需要显示出来的刻度，包括减一的
            ' With fewer than three samples, the method returns before copying, so
            ' DisplayDataIndex stays where it was.
            If num < 3 Then Exit Sub
            ' Copies only samples not yet copied, all four rows regardless of selection.
            ' DisplayDataIndex advances here, so the next call resumes at the first new sample.
            For nn = DisplayDataIndex To num - 1
                ' Both buffers are bounds-checked, because tmpCount can run past either array's
                ' second dimension; on overflow, the timer stops and nothing is drawn.
                If (nn > tmpData.GetUpperBound(1)) Or (nn > DisplayData.GetUpperBound(1)) Then
                    MessageBox.Show("采样数组下标超出范围")
                    TimeView.Enabled = False
                    Exit Sub
                End If
                For j = 0 To 3
                    DisplayData(j, nn) = tmpData(j, nn)
                Next
                DisplayDataIndex += 1
            Next

            '绘制完成一页后,自动结束绘制
            Select Case display_mode
                Case 1
                    ' Mode 1 on the first page simply draws left to right from the 50-pixel
                    ' margin.
                    If display_wave_index = 0 Then
                        X = 50
                        For i = display_wave_index To num - 2
                            If bFilter = True Then
                            Else
                                chan_total = 0
                                chan_total1 = 0
                                ' chan_total is the display slot (0 up to the count minus one)
                                ' that indexes ScaleZeroPos and ampY, while chan_total1 is the
                                ' data row and pen index. A lone channel 3 therefore uses slot 0's
                                ' baseline. Y grows downward, so positive values plot above the
                                ' baseline.
                                For chan_total1 = 0 To 3
                                    If bChannelSelectedSample(chan_total1) = True Then
                                        gg.DrawLine(pen_wave(chan_total1), CInt(X), CInt(ScaleZeroPos(chan_total) - DisplayData(chan_total1, i) * ampY(chan_total)), CInt(X + add_x), CInt(ScaleZeroPos(chan_total) - DisplayData(chan_total1, i + 1) * ampY(chan_total)))
                                        chan_total += 1
                                    End If
                                Next
                            End If
                            Time_String(i, X, gg)
                            X = X + add_x
                        Next
                        ' The vertical line marks the x position just past the newest segment.
                        gg.DrawLine(pen_line, CInt(X), 0, CInt(X), iWave_high - 30) '画竖线
                        ' For signal_type 2, j1 counts how many of channels 0 and 1 are selected.
                        ' The gray bar starts below that many channel bands; for example, both
                        ' selected gives a start at 2 * chan_h.
                        If signal_type = 2 Then
                            Dim j1 As Integer = 0
                            For chan_total1 = 0 To 3
                                If bChannelSelectedSample(chan_total1) = True And chan_total1 < 2 Then
                                    j1 = j1 + 1
                                End If
                            Next
                            Using grayPen As New Pen(Color.LightGray, 5)
                                gg.DrawLine(grayPen, CInt(X), chan_h * j1, CInt(X), iWave_high - 30)
                            End Using
                        End If
                    Else
                        ' After the first page, mode 1 sweeps like an oscilloscope. The oldest
                        ' shown sample starts at 50 + Divisor * add_x (300 in the example), the
                        ' drawing wraps to 50 at the right edge, and the newest sample ends just
                        ' left of where the oldest began.
                        m = 50 + Divisor * add_x
                        For i = display_wave_index To num - 2
                            If bFilter = True Then
                            Else
                                chan_total = 0
                                chan_total1 = 0
                                For chan_total1 = 0 To 3
                                    If bChannelSelectedSample(chan_total1) = True Then
                                        gg.DrawLine(pen_wave(chan_total1), CInt(m), CInt(ScaleZeroPos(chan_total) - DisplayData(chan_total1, i) * ampY(chan_total)), CInt(m + add_x), CInt(ScaleZeroPos(chan_total) - DisplayData(chan_total1, i + 1) * ampY(chan_total)))
                                        chan_total += 1
                                    End If
                                Next
                            End If
                            Time_String(i, m, gg)
                            ' The wrap test runs after each segment, so the segment starting at
                            ' the right edge is still drawn before x returns to 50.
                            If m >= iWave_width - 50 Then
                                m = 50
                            Else
                                m = m + add_x
                            End If
                        Next
                        gg.DrawLine(pen_line, CInt(m), 0, CInt(m), iWave_high - 30) '画竖线
                        If signal_type = 2 Then
                            Dim j2 As Integer = 0
                            For chan_total1 = 0 To 3
                                If bChannelSelectedSample(chan_total1) = True And chan_total1 < 2 Then
                                    j2 = j2 + 1
                                End If
                            Next

                            Using grayPen As New Pen(Color.LightGray, 5)
                                gg.DrawLine(grayPen, CInt(m), chan_h * j2, CInt(m), iWave_high - 30)
                            End Using
                        End If
                    End If
                    ' Prints each selected channel's newest drawn value, rounded to two decimals,
                    ' at the left edge. The row comes from the channel number j, not from the
                    ' display slot used by the traces.
                    For j = 0 To 3
                        If bChannelSelectedSample(j) Then
                            gg.DrawString(ConvertToSingle(CSng(DisplayData(j, num - 2)), 2), font_realData, Brushes.Blue, 1, (0.15 + j) * chan_h)
                        End If
                    Next
                    ' The grid is drawn last, so its lines lie over the traces.
                    Pen_lineCircle(add_x, gg)
                ' Mode 2 puts the newest sample at x = 50 and moves right toward older samples.
                ' The loop stops at display_wave_index + 1 because each segment also reads sample
                ' i - 1.
                Case 2
                    y = 50
                    For i = num - 2 To display_wave_index + 1 Step -1
                        If bFilter = True Then
                        Else
                            chan_total = 0
                            chan_total1 = 0
                            For chan_total1 = 0 To 3
                                If bChannelSelectedSample(chan_total1) = True Then
                                    gg.DrawLine(pen_wave(chan_total1), CInt(y), CInt(ScaleZeroPos(chan_total) - DisplayData(chan_total1, i) * ampY(chan_total)), CInt(y + add_x), CInt(ScaleZeroPos(chan_total) - DisplayData(chan_total1, i - 1) * ampY(chan_total)))
                                    chan_total += 1
                                End If
                            Next
                        End If
                        Time_String(i, y, gg)
                        y = y + add_x
                    Next
                    For j = 0 To 3
                        If bChannelSelectedSample(j) Then
                            gg.DrawString(ConvertToSingle(CSng(DisplayData(j, num - 2)), 2), font_realData, Brushes.Blue, 1, (0.15 + j) * chan_h)
                        End If
                    Next
                    Pen_lineCircle(add_x, gg)
                ' Mode 3 mirrors mode 2: the newest sample sits at the right margin, and x moves
                ' left by add_x per older sample.
                Case 3
                    y = iWave_width - 50
                    For i = num - 2 To display_wave_index + 1 Step -1
                        If bFilter = True Then
                        Else
                            chan_total = 0
                            chan_total1 = 0
                            For chan_total1 = 0 To 3
                                If bChannelSelectedSample(chan_total1) = True Then
                                    gg.DrawLine(pen_wave(chan_total1), CInt(y), CInt(ScaleZeroPos(chan_total) - DisplayData(chan_total1, i) * ampY(chan_total)), CInt(y - add_x), CInt(ScaleZeroPos(chan_total) - DisplayData(chan_total1, i - 1) * ampY(chan_total)))
                                    chan_total += 1
                                End If
                            Next
                        End If
                        Time_String(i, y, gg)
                        y = y - add_x
                    Next
                    For j = 0 To 3
                        If bChannelSelectedSample(j) Then
                            gg.DrawString(ConvertToSingle(CSng(DisplayData(j, num - 2)), 2), font_realData, Brushes.Blue, 1, (0.15 + j) * chan_h)
                        End If
                    Next
                    Pen_lineCircle(add_x, gg)
            End Select
        Catch oExcept As Exception
            MessageBox.Show(oExcept.Message.ToString, "fDisplayWave_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Scales by 10^h, rounds with CInt (ties go to even), then scales back; for example, 3.14159
    ''' with h = 2 gives 314.159, then 314, then 3.14. A scaled value outside the Integer range
    ''' raises an overflow exception, which is caught by the caller's handler.
    ''' </summary>
    Public Function ConvertToSingle(ByVal d As Single, ByVal h As Integer) As Single '将单精度数,转换为指定位数的单精度数，只用于显示，不用于计算
        Dim tmp As Single = 0
        tmp = CInt(d * 10 ^ h) / (10 ^ h) '保留h位小数进行显示
        Return tmp
    End Function

    '--5格画一线虚线，上下左右的线未画出来
    Private Sub Pen_lineCircle(ByVal x As Single, ByVal gg As Graphics)
        Try
            ' tmpNum is the number of samples per page. Lines are placed every fz * 20 samples;
            ' for example, x = 5, tmpNum = 200 and a step of 40 give lines at pixels 50, 250, 450,
            ' 650 and 850.
            Dim tmpNum As Single = (iWave_width - 100) / x
            Dim Grid_pixels As Integer = fz * 20 '网格大小
            Dim i As Integer
            For i = 0 To tmpNum - 1 Step Grid_pixels
                gg.DrawLine(pen_circle, 50 + CInt(i * x), 0, 50 + CInt(i * x), iWave_high - 30)
            Next
        Catch oExcept As Exception
            MsgBox(oExcept.Message.ToString)
        End Try
    End Sub

    Private Sub Time_String(ByVal i As Integer, ByVal x As Single, ByVal gg As Graphics)  '画时间
        Try
            Dim tmpDataBuff As String
            Dim lsec As Integer
            Dim mod_sec As Integer

            ' lsec splits a page into six parts. A label is drawn only when i modulo the page time
            ' hits 0, lsec, and so on up to 5 * lsec; for example, a page time of 200 labels the
            ' remainders 0, 33, 66, 99, 132 and 165.
            lsec = display_page_time \ 6
            mod_sec = i Mod display_page_time
            If (mod_sec = 0) Or (mod_sec = (lsec)) Or (mod_sec = (lsec * 2)) Or (mod_sec = (lsec * 3)) Or (mod_sec = (lsec * 4)) Or (mod_sec = (lsec * 5)) Then
                tmpDataBuff = DisplayTime_Mark(i)
                ' The label is shifted 20 pixels left of the sample's x and placed 20 pixels above
                ' the bottom edge.
                gg.DrawString(tmpDataBuff.ToString, font_kedu, Brushes.Blue, CInt(x) - 20, iWave_high - 20)
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)

        End Try

    End Sub

    ''' <summary>
    ''' Draws a shrinking countdown bar across the page width. The full width stands for the
    ''' combined time, and the filled part loses one time-unit's width per CollectionTimeCount step.
    ''' </summary>
    Private Sub fdisplayTimeBar(ByVal gg As Graphics, ByVal h As Integer, ByVal w As Integer)
        Dim step_x As Single
        Dim rect1, rectMark As Rectangle
        Dim SumTime_permin As Integer
        Dim tmpWidth_one As Single
        Dim tmpHB_before As Integer
        Dim tmpHB_after As Integer
        Dim SolidBrush1 As SolidBrush
        Dim n As Integer

        '画倒计时

        tmpHB_before = BeforeEatTime * 60
        ' BeforeEatTime and AfterEatTime are each scaled by 60 before being summed into the total
        ' time.
        tmpHB_after = AfterEatTime * 60
        n = CollectionTimeCount
        SumTime_permin = tmpHB_before + tmpHB_after  '采样时间
        ' A zero or negative total returns before the division below can divide by zero.
        If SumTime_permin <= 0 Then Exit Sub

        tmpWidth_one = (w - 100) / SumTime_permin
        ' For example, w = 1100, a total of 3600 and n = 900 give about 0.278 pixels per unit,
        ' step_x = 250, and a 750-pixel filled bar. Once step_x reaches the full width, it is
        ' clamped, so the bar's width becomes 0.
        step_x = tmpWidth_one * n
        If ((w - 100) - step_x) <= 0 Then
            step_x = w - 100
        End If
        rect1 = New Rectangle(50, h, w - 100 - step_x, 10)
        ' rectMark is the fixed outline of the whole bar, while rect1 is only the remaining,
        ' filled part.
        rectMark = New Rectangle(50, h, w - 100, 10)

        SolidBrush1 = New SolidBrush(Color.FromArgb(255, 255, 183))
        gg.FillRectangle(SolidBrush1, rect1)
        gg.DrawRectangle(New Pen(Color.FromArgb(214, 214, 214), 1), rectMark)
        gg.DrawString("倒计时:", font_kedu, Brushes.Black, 0, h)

        SolidBrush1.Dispose()


    End Sub

    ''' <summary>
    ''' Treats time_l as a count in which 600 make a minute and 10 make a second. For example, 1234
    ''' gives Min = 2, a remainder of 34 and s = 3, producing "02:03". Each field is zero-padded to
    ''' two digits.
    ''' </summary>
    Private Function DisplayTime_Mark(ByVal time_l As Integer) As String '返回一个标注性质的字符串
        Dim s As Integer
        Dim mm As String = ""
        Dim ss As String = "" '秒

        Dim tmpStr As String = ""

        Dim Min As Integer

        Min = time_l \ 600
        If Min = 0 Then
            mm = "00"
        ElseIf (Min > 0 And Min <= 9) Then
            mm = "0" + Min.ToString
        ElseIf Min >= 10 Then
            mm = Min.ToString
        End If

        s = (time_l - (Min * 600)) \ 10
        If s = 0 Then
            ss = "00"
        ElseIf (s <= 9 And s > 0) Then
            ss = "0" + s.ToString
        Else
            ss = s.ToString
        End If
        tmpStr = mm + ":" + ss.ToString

        DisplayTime_Mark = tmpStr

    End Function

    Private Sub HScrollBar1_Scroll(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar1.Scroll
        If bViewSigal = True Then
            TimeView.Enabled = True
            Timer_psd.Enabled = True
        End If

        ' Each scroll unit moves the page start by Bardiv samples; for example, a value of 12 with
        ' Bardiv 50 starts the page at sample 600.
        r_dataStart = Me.HScrollBar1.Value * Bardiv
    End Sub

    Private Sub NumericY_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericY.ValueChanged
        '更改y轴刻度
        If bViewSigal = True Then
            TimeView.Enabled = True
            Timer_psd.Enabled = True
        End If

        If (bViewSigal = True) Or (bViewRun = True) Then
            ' In run mode, every channel gets the new peak value. In review mode, only channels
            ' toggled on through chan_status get it, and all four get it if none is toggled.
            If bViewRun = True Then
                display_Max_V(0) = Convert.ToInt32(NumericY.Value)  '更新峰峰值
                display_Max_V(1) = Convert.ToInt32(NumericY.Value)
                display_Max_V(2) = Convert.ToInt32(NumericY.Value)
                display_Max_V(3) = Convert.ToInt32(NumericY.Value)
            Else
                If chan_status(0) = True Then display_Max_V(0) = Convert.ToInt32(NumericY.Value)
                If chan_status(1) = True Then display_Max_V(1) = Convert.ToInt32(NumericY.Value)
                If chan_status(2) = True Then display_Max_V(2) = Convert.ToInt32(NumericY.Value)
                If chan_status(3) = True Then display_Max_V(3) = Convert.ToInt32(NumericY.Value)
                If chan_status(0) = False And chan_status(1) = False And chan_status(2) = False And chan_status(3) = False Then
                    display_Max_V(0) = Convert.ToInt32(NumericY.Value)
                    display_Max_V(1) = Convert.ToInt32(NumericY.Value)
                    display_Max_V(2) = Convert.ToInt32(NumericY.Value)
                    display_Max_V(3) = Convert.ToInt32(NumericY.Value)
                End If
            End If
        End If
    End Sub

    Private Sub NumericX_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericX.ValueChanged
        '更改X轴刻度，一页时间
        If bViewSigal = True Then
            TimeView.Enabled = True
            Timer_psd.Enabled = True
        End If

        ' The page time changes only when a view mode is active, but the scroll range below is
        ' recomputed every time.
        If (bViewSigal = True) Or (bViewRun = True) Then display_page_time = Convert.ToSingle(NumericX.Value)
        ' Adding LargeChange - 1 makes the last reachable scroll value equal (total - page) \
        ' Bardiv. For example, 5000 samples, a page of 200 and Bardiv 50 give 96, so the last page
        ' starts at sample 4800.
        HScrollBar1.Maximum = ((r_DisplayDataIndex - Me.NumericX.Value) \ Bardiv) - 1 + HScrollBar1.LargeChange
        HScrollBar1.Minimum = 0

        r_dataStart = Me.HScrollBar1.Value * Bardiv

    End Sub

    ''' <summary>
    ''' If acquisition is running, the user must confirm; Cancel keeps the form open. Otherwise, the
    ''' form stops its timers and deletes temporary images, and when an external file was opened it
    ''' also removes that operation's database rows.
    ''' </summary>
    Private Sub frmAcquisition_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim result As MsgBoxResult
        Dim record As Integer
        Dim strSQL As String
        Dim picFilePath1 As String

        ' A fixed temporary image in the startup folder is deleted on both paths, together with
        ' the file named by PicStr.
        picFilePath1 = Application.StartupPath + "\aa.jpg" '由于界面关闭时捕获有问题，故在此得加上扩展名
        If TimeAcquisition.Enabled = True Then
            result = MsgBox("正在采集数据，确定退出吗！", MsgBoxStyle.OkCancel)
            If result = MsgBoxResult.Ok Then
                '关闭定时器，若不关闭windows.timer控件，会随主窗体一直运行
                TimeView.Enabled = False
                TimeView.Dispose()
                TimeAcquisition.Enabled = False
                TimeAcquisition.Dispose()

                bViewSigal = False
                bAcquisitionSignal = False
                bView_data = False
                View_dataPath = Nothing
                Timer_psd.Enabled = False
                r_DisplayDataIndex = 0
                If File.Exists(picFilePath1) Then
                    File.Delete(picFilePath1)
                End If

                If File.Exists(PicStr) Then
                    File.Delete(PicStr)
                End If
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        Else
            TimeView.Enabled = False
            TimeView.Dispose()
            TimeAcquisition.Enabled = False
            TimeAcquisition.Dispose()

            bViewSigal = False
            bAcquisitionSignal = False
            bView_data = False
            View_dataPath = Nothing
            Timer_psd.Enabled = False
            DisplayDataIndex = 0

            If PauseState = True Then
                tspbtnActiveX(tspbtnStop)
            End If

            If File.Exists(picFilePath1) Then
                File.Delete(picFilePath1)
            End If

            If File.Exists(PicStr) Then
                File.Delete(PicStr)
            End If

            ' For each table, a SELECT checks that rows exist before the DELETE runs. A delete
            ' count below 1 is reported to the user. Single quotes are doubled so the IDs stay
            ' inside their SQL string literals.
            If OpenExternalFile Then
                OpenExternalFile = False
                strSQL = ""
                record = 0
                strSQL = "select * from picture where 操作编号='" + Replace(option_ID, "'", "''") + "'"
                instclsPublic = New clsPublic
                oleDbReader = instclsPublic.DataReader(oleDbConnection1, strSQL)
                If oleDbReader.Read Then
                    strSQL = "delete from picture where 操作编号='" + Replace(option_ID, "'", "''") + "'"
                    record = instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSQL)
                    If record < 1 Then
                        MsgBox("删除记录出错！")
                    End If
                End If

                oleDbReader.Close()
                ' DiagnoseReport rows must match both option_ID and PatientID, unlike the other
                ' two tables, which match on option_ID alone.
                strSQL = "select * from DiagnoseReport where 操作编号='" + Replace(option_ID, "'", "''") + "' and 病人编号='" + Replace(PatientID, "'", "''") + "'"
                instclsPublic = New clsPublic
                oleDbReader = instclsPublic.DataReader(oleDbConnection1, strSQL)
                If oleDbReader.Read Then
                    strSQL = "delete from DiagnoseReport where 操作编号='" + Replace(option_ID, "'", "''") + "'  and 病人编号='" + Replace(PatientID, "'", "''") + "'"
                    record = instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSQL)
                    If record < 1 Then
                        MsgBox("删除记录出错！")
                    End If
                End If

                oleDbReader.Close()
                strSQL = "select * from AnalyseData where 操作编号='" + Replace(option_ID, "'", "''") + "'"
                instclsPublic = New clsPublic
                oleDbReader = instclsPublic.DataReader(oleDbConnection1, strSQL)
                If oleDbReader.Read Then
                    strSQL = "delete from AnalyseData where 操作编号='" + Replace(option_ID, "'", "''") + "'"
                    record = instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSQL)
                    If record < 1 Then
                        MsgBox("删除记录出错！")
                    End If
                End If
                oleDbReader.Close()
                ' option_ID is cleared only after all three tables have been handled.
                option_ID = ""
            End If
        End If
        ' These two lines run only when closing goes ahead.
        If Not e.Cancel Then
            OpenEggFilePath = ""
            Me.TimerPlay.Enabled = False
        End If
    End Sub


    Private Sub tspbtnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnSelect.Click
        ' Entering selection mode resets the start and end points and the selected flag, so the
        ' next left press begins a new region; the Cross cursor is what MouseDown checks.
        bSingalSelect = Not bSingalSelect
        If bSingalSelect Then
            PictureBox1.Cursor = Cursors.Cross '指针设置成十字形符号
            InstSingalselect.StartPoint.X = 0
            InstSingalselect.EndPoint.X = 0
            DeleteSingalNumber = 0
            SingalSelected = False
        Else
            PictureBox1.Cursor = Cursors.Arrow
        End If
    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown
        ' Any mouse press re-enables both timers, whichever button is used.
        TimeView.Enabled = True
        Timer_psd.Enabled = True
        If e.Button = MouseButtons.Left Then
            If (PictureBox1.Cursor = Cursors.Cross) And (bSingalSelect = True) And (SingalSelected = False) Then
                InstSingalselect.StartPoint.X = e.X
                InstSingalselect.StartPoint2.X = e.X
                InstSingalselect.bMouseLeftDown = True

                ' Converts the pixel position to a sample index by removing the 50-pixel margin,
                ' dividing by add_x and adding the page start. For example, x = 300, add_x = 5 and
                ' r_dataStart = 600 give 650. Negative results are clamped to 0.
                DeleteSingalStartPosition = CInt((InstSingalselect.StartPoint.X - 50) / add_x + r_dataStart)
                If DeleteSingalStartPosition < 0 Then
                    DeleteSingalStartPosition = 0
                End If
                DeleteSingalStartPositionCopy = DeleteSingalStartPosition
            End If
        ElseIf e.Button = MouseButtons.Right Then  '右键响应
            bInsertPostMark = False
            bReadLine = False
            If SingalSelected = True Then
                ' The context menu is attached only once a region has been selected.
                Me.PictureBox1.ContextMenuStrip = ContextMenuStrip1
            End If
        End If

        If TimeView.Enabled = True Then
            If PictureBox1.Cursor = Cursors.Hand Then '更改运行通道状态
                ' A press under the Hand cursor toggles channel irect's status. Switching it on
                ' loads that channel's peak value into NumericY, which raises
                ' NumericY_ValueChanged if the value differs.
                chan_status(irect) = Not chan_status(irect)
                If chan_status(irect) = True Then
                    NumericY.Value = display_Max_V(irect)
                End If
            End If

            If PictureBox1.Cursor = Cursors.SizeNS Then
                ' A press under the SizeNS cursor starts a baseline drag through ScaleZeroPosMove.
                ScaleZeroPosMove = True
            End If
        End If

        If e.Button = MouseButtons.Left And SingalSelected = True Then
            ' A left press strictly between the selection's start and end toggles whether the
            ' region itself is selected.
            If (e.X > InstSingalselect.StartPoint.X) And (e.X < InstSingalselect.EndPoint.X) Then
                SingalRegionSelected = Not SingalRegionSelected
            End If
        End If

        ' The meal mark splits the record at lInsertIndex; for example, 5000 samples with a mark
        ' at 1800 give 1800 before and 3200 after. Only the prompt wording depends on whether a
        ' mark already exists.
        If (bReadLine = True) And (bInsertPostMark = True) And (lInsertIndex > 0) Then
            If AfterEatDataIndex > 0 Then
                If MessageBox.Show("用餐标记已经存在，确定要修改吗？", "插入用餐标记", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = vbOK Then
                    AfterEatDataIndex = r_DisplayDataIndex - lInsertIndex
                    BeforeEatDataIndex = lInsertIndex
                End If
            Else
                If MessageBox.Show("未发现用餐标记，请确定在此处插入用餐标记吗？", "插入用餐标记", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = vbOK Then
                    BeforeEatDataIndex = lInsertIndex
                    AfterEatDataIndex = r_DisplayDataIndex - lInsertIndex
                End If
            End If
            ' The flags and index are reset whether the user confirms or not, so each mark needs a
            ' fresh read-line and insert request.
            bInsertPostMark = False
            bReadLine = False
            lInsertIndex = 0
        End If
    End Sub
End Class
