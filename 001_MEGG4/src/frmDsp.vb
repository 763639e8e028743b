''' <summary>
''' Shows the power spectra of up to four signal channels as a two-by-two grid of plots, each with a
''' before-meal and an after-meal curve. Load runs only when the global bViewSigal is set. It has
''' clsFIR filter every channel, then for each channel that is both selected and analysed it asks
''' clsPublic for the spectrum of samples 0 to BeforeEatDataIndex and of BeforeEatDataIndex to
''' r_DisplayDataIndex, storing them in the fds/fs field pairs. A 100 ms timer then redraws each
''' frame into the off-screen bitmap gbmp through InitPictureBox, which calls DrawXY2021 for the dB
''' axis and DrawLine_wave2021 for the smoothed curves, peak markers and frequency axis, and copies
''' the bitmap to PictureBox1. Those helpers draw on the field g, which only Timer1_Tick creates and
''' disposes, so they can only run inside a tick.
''' </summary>
Public Class frmDsp
#Region "变量定义区"
    ''' <summary>
    ''' Created here and again in Load when bViewSigal is set; the drawing code uses it for
    ''' SetHzRange and FindPeak.
    ''' </summary>
    Dim instclsPublic As New clsPublic
    Dim instclsFir As clsFIR
    ''' <summary>
    ''' Shared drawing surface: Timer1_Tick creates it over gbmp and disposes it at the end of the
    ''' tick, and DrawXY2021 and DrawLine_wave2021 draw on it rather than on a parameter.
    ''' </summary>
    Dim g As Graphics
    Dim z_pen As Pen   '中线
    Dim l_pen As Pen    '格线
    Dim rect As Rectangle
    Dim rect_w As Integer
    Dim rect_h As Integer
    Dim rect_x As Integer
    Dim rect_y As Integer
    ''' <summary>
    ''' Off-screen frame, sized to PictureBox1 in Load and replaced in Resize; each tick draws into
    ''' it and the export menu saves it.
    ''' </summary>
    Dim gbmp As Bitmap
    ''' <summary>
    ''' Set in Load and flipped by tspbtnKedu; when True, InitPictureBox frames each plot with a
    ''' gray rectangle.
    ''' </summary>
    Dim bxy As Boolean = False  '是否绘制格线
    ''' <summary>
    ''' Set only at the end of Load once the spectra exist; until then InitPictureBox draws nothing.
    ''' </summary>
    Dim bfileInput As Boolean = False
    ''' <summary>
    ''' Every GetDspSignal call in Load writes this and min_data, so both end up holding the values
    ''' from the last call made.
    ''' </summary>
    Dim max_data As Single   '采样数据中信号的最大值
    Dim min_data As Single   '采样数据中信号的最小值
    ''' <summary>
    ''' Before-meal spectrum values of channels 1 to 4 (fds, fds2, fds3, fds4) and their after-meal
    ''' counterparts; ds comes from the display-data call in Load.
    ''' </summary>
    Dim ds, fds, fds_after, fds2, fds2_after, fds3, fds3_after, fds4, fds4_after As Single()        '滤波后信号
    ''' <summary>
    ''' Frequency grids matching the arrays above index for index; fs is first written by the
    ''' display-data call and then overwritten by channel 1's before-meal grid when that channel is
    ''' analysed.
    ''' </summary>
    Dim fs, fs_after, fs2, fs2_after, fs3, fs3_after, fs4, fs4_after As Single()        '滤波后信号
    ''' <summary>
    ''' dB toggle flipped by ToolStripButton2; getPSD_period computes nothing while it is False.
    ''' </summary>
    Dim blog As Boolean = False
    ''' <summary>
    ''' Periodogram values per channel, filled by ToolStripButton2_Click through getPSD_period.
    ''' </summary>
    Dim _fds1, _fds2, _fds3, _fds4 As Single()
    Dim _MaxCPM(3) As Single
    Dim fs_max_data(3) As Single
    Dim fs_min_data(3) As Single
    '功率谱：
    Dim M As Integer = 1024 + 1
    ''' <summary>
    ''' M is 1025, so this declares 1026 elements; getPSD_period re-sizes it to M elements through
    ''' its ByRef argument.
    ''' </summary>
    Dim _fs(M) As Single
    ''' <summary>
    ''' Pixel points of one curve, filled by DrawLine_wave2021 and read by SmoothLine.
    ''' </summary>
    Dim _origListPoint As New List(Of PointF)    ' 原变量点
    Dim _interListPoint As New List(Of PointF)   ' 插值点集合
    ''' <summary>
    ''' Output of SmoothLine with one more element than _interListPoint; the extra last entry stays
    ''' at PointF (0,0).
    ''' </summary>
    Dim _interPoints() As PointF                   ' 插值数组


#End Region

#Region "性能优化_20140314"

    ''' <summary>
    ''' Number of plots laid out; InitPictureBox places channel ch at column ch Mod 2 and row ch \
    ''' 2.
    ''' </summary>
    Dim iPictureCount As Integer = 4                                          '多少行显示数
    Dim iPictureSpace As Integer = 20                                         '通道间距
    Dim iPictureEdgeSpace As Integer = 20                                     '绘制区的边缘间距
    Dim iPictureWidth As Integer                                              '绘制区宽度
    Dim iPictureHight As Integer                                              '绘制区高度
#End Region

#Region "基本绘图命令，如网格，坐标等等"
    ''' <summary>
    ''' Left margin inside each plot kept for the dB labels; curves and the frequency axis start
    ''' this far right of the plot edge.
    ''' </summary>
    Dim _xx_left As Integer = 25
    Dim maxdata As Single = 10000
    Dim maxdata_x As Single
    Dim maxdata_y As Single = 10000
    Private Sub frmDsp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '双缓冲
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.Opaque, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.WindowState = FormWindowState.Maximized
        Me.DoubleBuffered = True
        ' Sized from PictureBox1 at load time; frmDsp_Resize replaces it when the picture box
        ' changes size.
        gbmp = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        rect_w = PictureBox1.Width - 200
        rect_h = PictureBox1.Height - 150
        rect_x = 100
        rect_y = 50


        ' Upper end of the frequency axis; the drawing code parses it with CSng and CInt, so it
        ' has to stay numeric.
        tspCmbHz.Text = "12"


        ' Without bViewSigal, bfileInput stays False and the timer never starts, so the picture
        ' stays blank.
        If bViewSigal Then
            instclsPublic = New clsPublic
            instclsFir = New clsFIR
            instclsPublic.ReadFirParameter()

            ' The filter parameters are loaded before every channel is filtered here; the
            ' per-channel spectra below are taken afterwards.
            instclsFir.GetAllChannelFilterSingal()
            Dim channel_Selector As Integer = 0


            ' Picks the first selected channel; if none is selected, channel 0 is used.
            For ll As Integer = 0 To 3
                If bChannelSelectedSample(ll) Then
                    channel_Selector = ll
                    Exit For
                End If
            Next ll

            Dim length As Integer
            length = r_DisplayData.GetLength(1)
            ' Declared with length + 1 elements, so the last one stays 0 after the copy below.
            Dim data(length) As Single

            For ll As Integer = 0 To length - 1

                data(ll) = r_DisplayData(channel_Selector, ll)
            Next ll

            ' Spectrum of the chosen display channel into ds and fs; fs is overwritten further
            ' down if channel 1 is analysed.
            instclsPublic.GetDspSignal(data, r_DisplayDataIndex, ds, fs, max_data, min_data)

            Dim ana_data As Single()

            ' Each selected and analysed channel gets two spectra: samples 0 to
            ' BeforeEatDataIndex, and the rest up to r_DisplayDataIndex, e.g. indices 3000 and
            ' 7000 give a 4000-sample after part. ana_data is reused for both calls.
            For ch As Integer = 0 To 3
                Select Case ch
                    Case 0
                        If bChannelSelectedSample(0) And AnalyseChannel(0) Then
                            instclsPublic.getAnalysisSignal(pSignal, 0, BeforeEatDataIndex, ana_data, ch)
                            instclsPublic.GetDspSignal(ana_data, BeforeEatDataIndex, fds, fs, max_data, min_data)
                            '滤波后信号
                            instclsPublic.getAnalysisSignal(pSignal, BeforeEatDataIndex, r_DisplayDataIndex, ana_data, 0)
                            instclsPublic.GetDspSignal(ana_data, r_DisplayDataIndex - BeforeEatDataIndex, fds_after, fs_after, max_data, min_data)
                        End If
                    Case 1
                        If bChannelSelectedSample(1) And AnalyseChannel(1) Then
                            instclsPublic.getAnalysisSignal(pSignal, 0, BeforeEatDataIndex, ana_data, 1)
                            instclsPublic.GetDspSignal(ana_data, BeforeEatDataIndex, fds2, fs2, max_data, min_data)
                            '滤波后信号：
                            instclsPublic.getAnalysisSignal(pSignal, BeforeEatDataIndex, r_DisplayDataIndex, ana_data, 1)
                            instclsPublic.GetDspSignal(ana_data, r_DisplayDataIndex - BeforeEatDataIndex, fds2_after, fs2_after, max_data, min_data)
                        End If
                    Case 2
                        If bChannelSelectedSample(2) And AnalyseChannel(2) Then
                            instclsPublic.getAnalysisSignal(pSignal, 0, BeforeEatDataIndex, ana_data, 2)
                            instclsPublic.GetDspSignal(ana_data, BeforeEatDataIndex, fds3, fs3, max_data, min_data)
                            instclsPublic.getAnalysisSignal(pSignal, BeforeEatDataIndex, r_DisplayDataIndex, ana_data, 2)
                            instclsPublic.GetDspSignal(ana_data, r_DisplayDataIndex - BeforeEatDataIndex, fds3_after, fs3_after, max_data, min_data)
                        End If
                    Case 3
                        If bChannelSelectedSample(3) And AnalyseChannel(3) Then
                            instclsPublic.getAnalysisSignal(pSignal, 0, BeforeEatDataIndex, ana_data, 3)

                            instclsPublic.GetDspSignal(ana_data, BeforeEatDataIndex, fds4, fs4, max_data, min_data)
                            instclsPublic.getAnalysisSignal(pSignal, BeforeEatDataIndex, r_DisplayDataIndex, ana_data, 3)
                            instclsPublic.GetDspSignal(ana_data, r_DisplayDataIndex - BeforeEatDataIndex, fds4_after, fs4_after, max_data, min_data)

                        End If
                End Select
            Next ch

            ' Redrawing starts only after all spectra exist; bfileInput then lets InitPictureBox
            ' draw, and bxy turns on the plot frames.
            Timer1.Interval = 100
            Timer1.Enabled = True
            bfileInput = True
            bxy = True

        End If
    End Sub

    Private Sub tspbtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnNew.Click
    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' g must be set before InitPictureBox because the drawing helpers use this field; the same
        ' object is also passed in as gg.
        g = Graphics.FromImage(gbmp)
        g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
        g.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
        g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
        ' Clearing the whole bitmap each tick removes the previous frame before the plots are
        ' drawn again.
        g.FillRectangle(Brushes.Silver, New Rectangle(0, 0, PictureBox1.Width, PictureBox1.Height))
        InitPictureBox(g, 0, 0, PictureBox1.Width, PictureBox1.Height)
        ' Draws straight onto the picture box surface, so the image lasts until the control
        ' repaints or the next tick.
        PictureBox1.CreateGraphics.DrawImage(gbmp, 0, 0)
        ' From here g is disposed, so a drawing helper called outside a tick would use a disposed
        ' object.
        g.Dispose()
        GC.Collect()

    End Sub
    ''' <summary>
    ''' Lays out the four channel spectra two by two inside (x, y, w, h): channel 1 top left, 2 top
    ''' right, 3 bottom left, 4 bottom right, iPictureEdgeSpace from the edges and iPictureSpace
    ''' apart. Each plot gets its axes (DrawXY2021) and its before and after curves
    ''' (DrawLine_wave2021), scaled to that channel's largest and smallest dB value. Channels not
    ''' both selected and analysed leave their place empty.
    ''' </summary>
    Private Sub InitPictureBox(ByVal gg As Graphics, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer)
        If Not bfileInput Then Exit Sub
        ' Two columns and two rows share the space left after both edges and one gap; e.g. w =
        ' 1000 gives (1000 - 40 - 20) \ 2 = 470 pixels per plot.
        iPictureWidth = (w - iPictureEdgeSpace * 2 - iPictureSpace) \ 2
        iPictureHight = (h - iPictureEdgeSpace * 2 - iPictureSpace) \ 2
        ' Stops when the window is too small to hold the left margin or any height.
        If iPictureWidth <= _xx_left Or iPictureHight <= 0 Then Exit Sub
        For ch As Integer = 0 To iPictureCount - 1
            If Not (bChannelSelectedSample(ch) And AnalyseChannel(ch)) Then Continue For
            Dim f, f_after, fds_b, fds_a As Single()
            Select Case ch
                Case 0
                    f = fs : f_after = fs_after : fds_b = fds : fds_a = fds_after
                Case 1
                    f = fs2 : f_after = fs2_after : fds_b = fds2 : fds_a = fds2_after
                Case 2
                    f = fs3 : f_after = fs3_after : fds_b = fds3 : fds_a = fds3_after
                Case Else
                    f = fs4 : f_after = fs4_after : fds_b = fds4 : fds_a = fds4_after
            End Select
            ' A channel with no before-meal spectrum or no grid is skipped.
            If fds_b Is Nothing Or f Is Nothing Then Continue For
            ' Without an after-meal part its spectrum is missing; DrawLine_wave2021 draws the
            ' after curve only past 1200 after-meal samples, so the before curve stands in.
            If fds_a Is Nothing Or f_after Is Nothing Then
                fds_a = fds_b
            End If
            ' The frequencies passed are those of the chosen range (half the spectrum spans 30
            ' cpm), so the curve spans the plot; both spectra share that grid. The dB scale
            ' follows the values shown.
            Dim nShown As Integer = Math.Min(Math.Min(fds_b.Length, fds_a.Length) \ 2, CInt(Math.Floor(fds_b.Length / 2 / 30 * CSng(tspCmbHz.Text))) + 1)
            Dim fShown(nShown - 1) As Single
            ' f has to hold at least nShown values, or Array.Copy throws.
            Array.Copy(f, fShown, nShown)
            ' Largest and smallest value over the shown bins of both curves, so both fit one
            ' scale.
            Dim y_max As Single = Single.MinValue
            Dim y_min As Single = Single.MaxValue
            For i As Integer = 0 To nShown - 1
                y_max = Math.Max(y_max, Math.Max(fds_b(i), fds_a(i)))
                y_min = Math.Min(y_min, Math.Min(fds_b(i), fds_a(i)))
            Next
            ' Column from ch Mod 2 and row from ch \ 2: channel index 3 lands at column 1, row 1.
            Dim px As Integer = x + iPictureEdgeSpace + (ch Mod 2) * (iPictureWidth + iPictureSpace)
            Dim py As Integer = y + iPictureEdgeSpace + (ch \ 2) * (iPictureHight + iPictureSpace)
            If bxy Then gg.DrawRectangle(Pens.Gray, px, py, iPictureWidth, iPictureHight)
            DrawXY2021(px, py, iPictureWidth, iPictureHight, y_max, y_min)
            ' fShown is passed as both grids, so the before and after curves use the same
            ' frequency spacing.
            DrawLine_wave2021(ch, px, py, iPictureWidth, iPictureHight, y_max, y_min, fShown, fShown, fds_b, fds_a)
        Next ch
    End Sub
    Private Sub DrawXY2021(ByVal x_start As Integer, ByVal y_start As Integer, ByVal x_width As Integer, ByVal y_height As Integer, ByVal y_max As Single, ByVal y_min As Single)
        Try
            ' Adds 10 dB of headroom above; the bottom goes to 0 when every value is positive,
            ' otherwise 10 below the minimum. DrawLine_wave2021 pads the same way, and both must
            ' match for the curves to sit on this scale.
            y_max += 10
            If y_min > 0 Then
                y_min = 0
            Else
                y_min -= 10
            End If

            Dim y_dist, prorata, Pro_y As Single

            y_dist = y_max - y_min
            ' Pixels per dB, then Pro_y, the pixel row of 0 dB; e.g. y_max 30 and y_min -20 pad to
            ' 40 and -30, so a 350-pixel plot gets 5 pixels per dB and 0 dB sits 200 pixels below
            ' y_start.
            prorata = y_height / y_dist
            Pro_y = prorata * y_max + y_start
            '纵坐标
            x_start = x_start + _xx_left
            ' The shift past _xx_left leaves room for the labels drawn left of the axis.
            g.DrawString("dB", New Font("Times New Roman", 10, FontStyle.Bold), Brushes.Black, x_start, y_start)
            '纵坐标
            g.DrawLine(Pens.Black, x_start, y_start, x_start, y_start + y_height)

            '格线 上
            For i As Integer = 0 To CInt(y_max)
                ' Ticks every 1 dB above zero, long and labelled at each multiple of 5, stopping
                ' at 50 dB whatever y_max is.
                If i > 50 Then
                    Exit For
                End If
                If i Mod 5 = 0 Then '画大标尺
                    g.DrawLine(Pens.Black, x_start - 8, CInt(Pro_y - i * prorata), x_start, CInt(Pro_y - i * prorata))
                    g.DrawString(i.ToString, New Font("Times New Roman", 10, FontStyle.Regular), Brushes.Black, x_start - 25, CInt(Pro_y - i * prorata) - 5)
                Else        '画短标尺
                    g.DrawLine(Pens.Black, x_start - 5, CInt(Pro_y - i * prorata), x_start, CInt(Pro_y - i * prorata))
                End If
            Next i


            '格线 下
            For i As Integer = 0 To CInt(y_min) Step -1
                ' Below zero the same pattern goes down to y_min; 0 is not labelled again here
                ' because the upper loop already did.
                If i Mod 5 = 0 Then
                    g.DrawLine(Pens.Black, x_start - 8, CInt(Pro_y - i * prorata), x_start, CInt(Pro_y - i * prorata))
                    If i <> 0 Then
                        g.DrawString(i.ToString, New Font("Times New Roman", 10, FontStyle.Regular), Brushes.Black, x_start - 30, CInt(Pro_y - i * prorata) - 5)
                    End If
                Else
                    g.DrawLine(Pens.Black, x_start - 5, CInt(Pro_y - i * prorata), x_start, CInt(Pro_y - i * prorata))


                End If
            Next i


        Catch ex As Exception
            ' A drawing error is reported in a message box instead of ending the tick.
            MessageBox.Show(ex.Message.ToString + vbCr + ex.StackTrace.ToString, "DrawXY_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    'y_max,y_min是这个通道上的幅度最大值和最小值,绘图区用于多个通道画。
    Private Sub DrawLine_wave2021(ByVal ichan As Integer, ByVal x_start As Integer, ByVal y_start As Integer, ByVal x_width As Integer, ByVal y_height As Integer, ByVal y_max As Single, ByVal y_min As Single, _
                                 ByVal f As Single(), ByVal f_after As Single(), ByVal fds_b As Single(), ByVal fds_a As Single())

        ' Repeats the guard from InitPictureBox.
        If AnalyseChannel(ichan) = False Or bChannelSelectedSample(ichan) = False Then Exit Sub

        Dim text As String = ""
        Dim np As Integer
        ' Same padding and scale as DrawXY2021, so the curve lines up with the dB ticks.
        y_max += 10
        If y_min > 0 Then
            y_min = 0
        Else
            y_min = y_min - 10
        End If

        Dim y_dist, prorata, Pro_y As Single
        y_dist = y_max - y_min
        prorata = y_height / y_dist  '幅度与像素的 比例
        Pro_y = prorata * y_max + y_start   '0所在的y坐标

        np = fds_b.Length
        ' Horizontal step per bin: the width past the margin split over the number of shown
        ' frequencies.
        Dim prorata_x As Single = (x_width - _xx_left) / f.Length

        Dim x1 As Single
        Dim y1 As Integer
        x1 = x_start + _xx_left
        Dim i As Integer = 1

        Dim _height As Single
        Dim _base, _step As Single

        ' Highest bin index kept: half the spectrum spans 30 axis units, so with np = 2050 and a
        ' range of 12 bins up to 2050 / 2 / 30 * 12 = 410 are kept.
        Dim lMaxCPM As Single = (np / 2 / 30) * CSng(tspCmbHz.Text)

        Dim _ichan As Integer = ichan + 1
        ' Fills _base, _height and _step for the 1-based channel number; _base and _height are
        ' then passed to FindPeak.
        instclsPublic.SetHzRange(_ichan, _base, _height, _step)

        ' Pass 0 builds and draws the before-meal curve and pass 1 the after-meal curve; the point
        ' lists are shared, so each pass clears them first.
        For j As Integer = 0 To 1
            _interListPoint.Clear()
            _origListPoint.Clear()
            Dim tmp_x As Single = x_start + _xx_left
            ' Bins past lMaxCPM add no point and do not move tmp_x, so the curve stops at the
            ' chosen range.
            For i = 0 To np \ 2 - 2
                If i <= lMaxCPM Then
                    If j = 0 Then
                        _origListPoint.Add(New PointF(tmp_x, Pro_y - fds_b(i) * prorata))
                    ElseIf j = 1 Then
                        _origListPoint.Add(New PointF(tmp_x, Pro_y - fds_a(i) * prorata))
                    End If
                    tmp_x = tmp_x + prorata_x
                End If

            Next i

            ' x1 ends one step past the last point; its distance from the margin is the pixel
            ' width that the peak markers and axis labels below are scaled to.
            x1 = tmp_x
            Try
                If _origListPoint.Count > 1 Then

                    ' Turns the raw points into _interPoints; SmoothLine reads the third point, so
                    ' it needs at least three.
                    SmoothLine()

                    Dim iHzText As Integer = CInt(tspCmbHz.Text)

                    Dim x As Single
                    Dim peak_max, peak_min As Single
                    Dim x_single As Single = x1 - (x_start + _xx_left)
                    Dim hz_peak As Single = 0
                    Dim cpm_peak As Single = 0

                    If j = 0 And bChannelSelectedSample(ichan) And AnalyseChannel(ichan) Then
                        instclsPublic.FindPeak(fds_b, f, _base, _height, peak_max, peak_min, x)
                        ' Stops nine short of the end, so the last eight segments are not drawn;
                        ' they include the empty final entry of _interPoints and most of the
                        ' closing block that SmoothLine blends with the first point.
                        For i = 0 To _interPoints.Length - 10
                            g.DrawLine(New Pen(Color.Black, 2), _interPoints(i).X, _interPoints(i).Y, _interPoints(i + 1).X, _interPoints(i + 1).Y)
                        Next

                        ' Maps the peak frequency onto the axis, where x_single pixels span the
                        ' range in tspCmbHz: a peak at 3 with a range of 12 over 400 pixels lands
                        ' 100 pixels in. The 2.5 centres the 5-pixel circle.
                        hz_peak = x_start + _xx_left + ((x_single * BeforeEat_cpm(ichan)) / iHzText) - 2.5
                        ' Vertical position of the stored peak value on the same dB scale.
                        cpm_peak = Pro_y - prorata * BeforeEat_ds(ichan) - 2.5
                        g.DrawEllipse(Pens.Red, New RectangleF(hz_peak, cpm_peak, 5, 5))

                        g.DrawString("[" + ConvertTof(BeforeEat_cpm(ichan), 2).ToString + "," + ConvertTof(BeforeEat_ds(ichan), 2).ToString + "]", New Font("Times New Roman", 10, FontStyle.Regular), Brushes.Black, hz_peak + 10, cpm_peak)

                        ' Legend swatch and label for the before-meal curve at the top left of the
                        ' plot; the after-meal ones sit 15 pixels lower.
                        g.FillRectangle(Brushes.Black, New Rectangle(x_start + _xx_left + 10, y_start + 25, 20, 5))
                        g.DrawString("通道" & ichan + 1 & "餐前", New Font("Times New Roman", 10, FontStyle.Regular), Brushes.Black, x_start + _xx_left + 10 + 25, y_start + 20)
                    ElseIf j = 1 And bChannelSelectedSample(ichan) And AnalyseChannel(ichan) And AfterEatDataIndex > 1200 Then
                        ' The after-meal curve is drawn only when more than 1200 after-meal
                        ' samples exist; otherwise pass 1 draws nothing.
                        instclsPublic.FindPeak(fds_a, f_after, _base, _height, peak_max, peak_min, x)
                        For i = 0 To _interPoints.Length - 10
                            g.DrawLine(New Pen(Color.DarkGray, 2), _interPoints(i).X, _interPoints(i).Y, _interPoints(i + 1).X, _interPoints(i + 1).Y)
                        Next

                        hz_peak = x_start + _xx_left + ((x_single * AfterEat_cpm(ichan)) / iHzText) - 2.5
                        cpm_peak = Pro_y - prorata * AfterEat_ds(ichan) - 2.5
                        g.DrawEllipse(Pens.Red, New RectangleF(hz_peak, cpm_peak, 5, 5))

                        g.DrawString("[" + ConvertTof(AfterEat_cpm(ichan), 2).ToString + "," + ConvertTof(AfterEat_ds(ichan), 2).ToString + "]", New Font("Times New Roman", 10, FontStyle.Regular), Brushes.DarkGray, hz_peak + 10, cpm_peak)

                        g.FillRectangle(Brushes.DarkGray, New Rectangle(x_start + _xx_left + 10, y_start + 40, 20, 5))
                        g.DrawString("通道" & ichan + 1 & "餐后", New Font("Times New Roman", 10, FontStyle.Regular), Brushes.DarkGray, x_start + _xx_left + 10 + 25, y_start + 35)



                    End If
                End If

            Catch ex As Exception
                ' Stopping the timer first keeps further ticks from drawing while the message box
                ' is open; the form then closes.
                Me.Timer1.Enabled = False
                MessageBox.Show("第" + text + "通道功率谱分析异常：建议屏蔽该通道后再分析" + vbCr + ex.Message.ToString)
                Me.Close()
            End Try
        Next j

        '下面画时间轴上面的标尺数字 
        Dim a As Single
        ' a is the pixel width of the drawn range and b the pixels per axis unit; labels run from
        ' 0 to the value in tspCmbHz.
        a = x1 - (x_start + _xx_left)
        x1 = x_start + _xx_left
        Dim y As Integer
        y = CInt(tspCmbHz.Text)
        Dim b As Single
        b = a / y

        For i = 0 To y
            g.DrawLine(Pens.Black, x1, Pro_y, x1, Pro_y + 8)
            g.DrawString(CStr(i), New Font("Times New Roman", 10, FontStyle.Regular), Brushes.Black, x1 - 5, CInt(Pro_y + 10))
            ' The last label gets no minor ticks after it.
            If i = y Then
                Exit For
            End If
            '+-4Hz 水平虚线
            Dim tmp_b As Single = b / 10
            ' Nine minor ticks split each unit into tenths.
            For j = 0 To 9
                If j > 0 Then
                    g.DrawLine(Pens.Black, x1 + tmp_b * j, Pro_y, x1 + tmp_b * j, Pro_y + 4)
                End If
                Dim y_hz As Single = i + j / 10
                ' Where a tenth equals NormalPLow or NormalPHigh rounded to one decimal, a light
                ' gray line runs the full plot height; e.g. NormalPLow 2.04 rounds to 2.0 and
                ' matches at i = 2, j = 0.
                If y_hz = ConvertTof(NormalPLow, 1) Or y_hz = ConvertTof(NormalPHigh, 1) Then '标识+-4Hz别
                    Dim spaceMS As Integer = PictureBox1.Height - iPictureEdgeSpace * 2
                    Dim PictureMS As Integer = (spaceMS - iPictureSpace) / 2

                    g.DrawLine(New Pen(Color.LightGray, 1), x1 + tmp_b * j, ConvertTof(y_start, 2), x1 + tmp_b * j, ConvertTof(y_start + y_height, 2))
                End If
            Next

            x1 += b
        Next i
        '画x轴
        g.DrawLine(Pens.Black, x_start + _xx_left, Pro_y, x_start + x_width, Pro_y)

    End Sub
#End Region

#Region "功率谱绘图相关程序"

    ''' <summary>
    ''' Replaces each gap between neighbouring points of _origListPoint with 11 points of a cubic
    ''' curve through both ends and stores them in _interPoints; it reads _origListPoint(2), so it
    ''' needs at least three points.
    ''' </summary>
    Private Sub SmoothLine()

        '根据原始点集合插值生成平滑线条  
        '具体的算法，在这里把它看成黑匣子，没有看明白，反正是有用  

        _interListPoint.Clear()

        ' Eleven samples per segment, with t running from 0 to 0.5 in steps of du = 0.05.
        Dim np As Integer = 10    '点之间插值个数  
        Dim a, b, c, d As Single
        Dim b_dist As Double
        Dim x, y As Single
        Dim du As Single = 0.5F / np

        ' The first segment's x runs linearly from point 0 to point 1 in ten steps; only its y is
        ' blended, with the last point standing in as the neighbour before point 0.
        b_dist = (_origListPoint(1).X - _origListPoint(0).X) / 10


        For i = 0 To np
            Dim t As Single = i * du
            Dim tt As Single = t * t
            Dim ttt As Single = tt * t
            Dim f As Single
            ' The four weights always sum to 1; at t = 0 they are (0, 1, 0, 0) and at t = 0.5 they
            ' are (0, 0, 1, 0), so each segment starts on its second point and ends on its third.
            a = CSng(4.0 * tt - t - 4.0 * ttt)
            b = CSng(1.0 - 10.0 * tt + 12.0 * ttt)
            c = CSng(t + 8.0 * tt - 12.0 * ttt)
            f = CSng(4.0 * ttt - 2.0 * tt)
            y = a * _origListPoint(_origListPoint.Count - 1).Y + b * _origListPoint(0).Y + c * _origListPoint(1).Y + f * _origListPoint(2).Y
            x = _origListPoint(0).X + b_dist * i
            _interListPoint.Add(New PointF(x, y))

        Next

        ' Windows j to j + 3 cover the segments from point 1 up to point Count - 2; each join
        ' repeats a point because one segment's t = 0.5 sample equals the next one's t = 0.
        For j = 0 To _origListPoint.Count - 4
            For i = 0 To np
                Dim t As Single = i * du
                Dim tt As Single = t * t
                Dim ttt As Single = tt * t
                Dim f As Single
                a = CSng(4.0 * tt - t - 4.0 * ttt)
                b = CSng(1.0 - 10.0 * tt + 12.0 * ttt)
                c = CSng(t + 8.0 * tt - 12.0 * ttt)
                f = CSng(4.0 * ttt - 2.0 * tt)
                x = CSng((((a * _origListPoint(j).X + b * _origListPoint(j + 1).X) + c * _origListPoint(j + 2).X) + f * _origListPoint(j + 3).X))
                y = CSng((((a * _origListPoint(j).Y + b * _origListPoint(j + 1).Y) + c * _origListPoint(j + 2).Y) + f * _origListPoint(j + 3).Y))

                _interListPoint.Add(New PointF(x, y))
            Next
        Next
        For i As Integer = 0 To np
            Dim t As Single = i * du
            Dim tt As Single = t * t
            Dim ttt As Single = tt * t
            Dim f As Single
            a = CSng(4.0 * tt - t - 4.0 * ttt)
            b = CSng(1.0 - 10.0 * tt + 12.0 * ttt)
            c = CSng(t + 8.0 * tt - 12.0 * ttt)
            f = CSng(4.0 * ttt - 2.0 * tt)

            ' The last segment, from point Count - 2 to Count - 1, blends in point 0 as its
            ' following neighbour for both x and y.
            x = a * _origListPoint(_origListPoint.Count - 3).X + b * _origListPoint(_origListPoint.Count - 2).X + c * _origListPoint(_origListPoint.Count - 1).X + f * _origListPoint(0).X
            y = a * _origListPoint(_origListPoint.Count - 3).Y + b * _origListPoint(_origListPoint.Count - 2).Y + c * _origListPoint(_origListPoint.Count - 1).Y + f * _origListPoint(0).Y
            _interListPoint.Add(New PointF(x, y))
        Next

        ' ReDim takes the upper bound, so the array has one more element than the list and its
        ' last entry stays empty.
        ReDim _interPoints(_interListPoint.Count)

        For i As Integer = 0 To _interListPoint.Count - 1
            _interPoints(i) = _interListPoint.Item(i)
        Next i


    End Sub
    ''' <summary>
    ''' Rounds d to n decimals through CInt, which rounds halves to even: ConvertTof(3.14159, 2)
    ''' gives CInt(314.159) = 314, then 3.14. An n of 0 or less returns 0, and d * 10^n beyond the
    ''' Integer range throws an OverflowException.
    ''' </summary>
    Private Function ConvertTof(ByVal d As Single, ByVal n As Integer) As Single
        If n <= 0 Then Return 0F
        Dim f As Single = (CInt(d * (10 ^ n)) / (10 ^ n))
        Return f
    End Function
#End Region


    Private Sub frmDsp_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stops redrawing before clearing the global bDspSignal flag.
        Timer1.Enabled = False
        Timer1.Dispose()
        bDspSignal = False

    End Sub

    Private Sub frmDsp_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        rect_w = PictureBox1.Width - 200
        rect_h = PictureBox1.Height - 150
        ' Widths up to 200 or heights up to 150 keep the old bitmap, which also avoids making a
        ' zero-sized one when minimized.
        If rect_w <= 0 Or rect_h <= 0 Then
            Exit Sub
        End If
        ' The next tick draws into the new size.
        gbmp = New Bitmap(PictureBox1.Width, PictureBox1.Height)

    End Sub


    Private Sub tspbtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnClose.Click
        Me.Close()
    End Sub


    Private Sub tspbtnKedu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnKedu.Click
        ' Only affects the frame rectangles drawn on the next tick.
        bxy = Not (bxy)
    End Sub

    Private Sub 图形导出ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 图形导出ToolStripMenuItem.Click
        '将图形保存为jpg,bmp,或者是其他格式
        '弹出文件对话框，选择路径

        Dim vSaveFileDialog As New SaveFileDialog
        '设置文件类型    
        vSaveFileDialog.Filter = "jpg files (*.jpg)|*.jpg|bmp files (*.bmp)|*.bmp|All files (*.*)|*.*"
        '设置默认文件类型显示顺序    
        vSaveFileDialog.FilterIndex = 1
        '保存对话框是否记忆上次打开的目录    
        vSaveFileDialog.RestoreDirectory = True
        ' 设置默认文件路径  '应用程序启动路径\Image
        vSaveFileDialog.InitialDirectory = System.Windows.Forms.Application.StartupPath + "\Image"
        '设置文件名    
        vSaveFileDialog.FileName = ""
        '按下确定选择的按钮    
        If vSaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Saves the bitmap the last tick drew, so the file matches the screen as of that tick.
            gbmp.Save(vSaveFileDialog.FileName)
        End If
    End Sub

    Private Sub 关闭ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Flipped first, because getPSD_period computes nothing unless blog is True.
        blog = Not (blog)
        Try
            If blog Then '将功率谱按dB显示，横坐标保持不变。


                If bChannelSelectedSample(0) And AnalyseChannel(0) Then
                    ' Each selected and analysed channel gets a periodogram of its first
                    ' r_DisplayDataIndex samples in its _fds array, its peak in _MaxCPM, and the
                    ' shared frequency grid in _fs.
                    getPSD_period(pSignal, r_DisplayDataIndex, _fds1, _MaxCPM(0), _fs, 0)
                    Dim iLength As Integer = _fds1.Length
                    For j As Integer = 0 To iLength - 1
                        fs_max_data(0) = Math.Max(max_data, _fds1(j))
                        fs_min_data(0) = Math.Min(max_data, _fds1(j))

                    Next j
                End If
                If bChannelSelectedSample(1) And AnalyseChannel(1) Then
                    getPSD_period(pSignal, r_DisplayDataIndex, _fds2, _MaxCPM(1), _fs, 1)
                    Dim iLength As Integer = _fds2.Length
                    For j As Integer = 0 To iLength - 1
                        fs_max_data(1) = Math.Max(max_data, _fds2(j))
                        fs_min_data(1) = Math.Min(max_data, _fds2(j))
                    Next j
                End If
                If bChannelSelectedSample(2) And AnalyseChannel(2) Then
                    getPSD_period(pSignal, r_DisplayDataIndex, _fds3, _MaxCPM(2), _fs, 2)
                    Dim iLength As Integer = _fds3.Length
                    For j As Integer = 0 To iLength - 1
                        fs_max_data(2) = Math.Max(max_data, _fds3(j))
                        fs_min_data(2) = Math.Min(max_data, _fds3(j))
                    Next j
                End If
                If bChannelSelectedSample(3) And AnalyseChannel(3) Then
                    getPSD_period(pSignal, r_DisplayDataIndex, _fds4, _MaxCPM(3), _fs, 3)
                    Dim iLength As Integer = _fds4.Length
                    For j As Integer = 0 To iLength - 1
                        fs_max_data(3) = Math.Max(max_data, _fds4(j))
                        fs_min_data(3) = Math.Min(max_data, _fds4(j))
                    Next j
                End If

            Else
                '不执行任何处理，因为还是用comobox

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "单位转换_Error", MessageBoxButtons.OK)
        End Try
    End Sub

    ''' <summary>
    ''' Periodogram of one channel row of pdata: every fz-th sample below pLength goes into x,
    ''' AxCqmDsp1.d_psdPeriod fills ps, tmp_fs gets M evenly spaced fractions from 0, and max_cpm is
    ''' the fraction at GetMax_data's index times 60 / 2.
    ''' </summary>
    Private Sub getPSD_period(ByVal pdata As Single(,), ByVal pLength As Integer, ByRef ps As Single(), ByRef max_cpm As Single, ByRef tmp_fs As Single(), ByVal iChannel As Integer)
        '直接周期图法求功率谱：

        If blog = False Then     '只有在转换到dB复选框上打勾。才计算。
            Exit Sub
        End If

        Try
            Dim d As Single
            Dim x() As Single
            Dim max_fs As Integer
            Dim c As Integer = 0

            ' Number of samples kept; e.g. pLength 1000 and fz 4 give d = 250 and an x of 251
            ' elements, of which indices 0 to 249 are filled.
            d = pLength / fz

            ReDim x(CInt(d))   '参与分析的信号数组
            If d <= 0 Then
                MsgBox("分析数据长度不能为0")
                Exit Sub
            End If


            For i As Integer = 0 To pLength - 1 Step fz
                x(c) = pdata(iChannel, i)
                c = c + 1
            Next

            ' ps gets M + 1 elements while tmp_fs gets M, which is why the peak index is clamped
            ' below.
            ReDim ps(M)
            AxCqmDsp1.d_psdPeriod(x, x.Length, ps, M, 4)
            ReDim tmp_fs(M - 1)
            max_cpm = 0

            For i = 0 To M - 1
                ' i / M rounded to three decimals; e.g. i = 512 with M = 1025 gives 499.51, which
                ' becomes 500 and then 0.5.
                tmp_fs(i) = (CLng(i / M * 1000) \ 1) / 1000
            Next

            max_fs = instclsPublic.GetMax_data(ps, ps.Length)
            If max_fs >= tmp_fs.Length Then
                max_fs = tmp_fs.Length - 1
            End If
            ' E.g. a peak at fraction 0.1 gives 0.1 * 60 / 2 = 3.
            max_cpm = tmp_fs(max_fs) * 60 / 2
        Catch ex As Exception

            MessageBox.Show(ex.ToString, "信息提示...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub 打开ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打开ToolStripMenuItem.Click

        ' The Open menu item routes to the toolbar New handler.
        tspbtnNew_Click(Nothing, Nothing)

    End Sub

    Private Sub 功率单位转换ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 功率单位转换ToolStripMenuItem.Click
        ' The menu item shares the toolbar dB toggle.
        ToolStripButton2_Click(Nothing, Nothing)
    End Sub

    Private Sub 关于迈达ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于迈达ToolStripMenuItem.Click
        Dim f As New About
        f.ShowDialog()

    End Sub

    ''' <summary>
    ''' Sums bins 0 to 50 of each channel's before and after spectra. A channel whose spectra are
    ''' missing (not selected or not analysed) gives 0; filled arrays hold at least 51 values.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim m_alfa, m_beta As Single()
        ReDim m_alfa(3)
        ReDim m_beta(3)

        For j As Integer = 0 To 3
            m_alfa(j) = 0
            m_beta(j) = 0
            If j = 0 AndAlso fds IsNot Nothing AndAlso fds_after IsNot Nothing Then
                For i As Integer = 0 To 50
                    m_alfa(j) += fds(i)   '后置食前
                    m_beta(j) += fds_after(i)
                Next i
            End If
            If j = 1 AndAlso fds2 IsNot Nothing AndAlso fds2_after IsNot Nothing Then
                For i As Integer = 0 To 50
                    m_alfa(j) += fds2(i)
                    m_beta(j) += fds2_after(i)
                Next i
            End If
            If j = 2 AndAlso fds3 IsNot Nothing AndAlso fds3_after IsNot Nothing Then
                For i As Integer = 0 To 50
                    m_alfa(j) += fds3(i)
                    m_beta(j) += fds3_after(i)
                Next i
            End If
            If j = 3 AndAlso fds4 IsNot Nothing AndAlso fds4_after IsNot Nothing Then
                For i As Integer = 0 To 50
                    m_alfa(j) += fds4(i)
                    m_beta(j) += fds4_after(i)
                Next i
            End If

        Next j
        Dim str As String = ""
        ' The message lists before|after sums for channels 1 to 4, separated by commas, e.g.
        ' 12.5|9.8,0|0,0|0,0|0 when only channel 1 has spectra.
        str = m_alfa(0).ToString + "|" + m_beta(0).ToString + "," + m_alfa(1).ToString + "|" + m_beta(1).ToString + "," + m_alfa(2).ToString + "|" + m_beta(2).ToString + "," + m_alfa(3).ToString + "|" + m_beta(3).ToString
        MessageBox.Show(str.ToString, "信息提示...", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

End Class
