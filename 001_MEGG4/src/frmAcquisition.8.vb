' Saves the current recording to a binary .egg file and draws each channel's dominant frequency,
' in cycles per minute, from a power spectrum. Timer_psd_Tick runs on a timer and draws into the
' off-screen bitmap gdsp_bmp. In stored-file view it calls PSD_ZuobiaoXY, which needs at least
' 120*fz samples; in live view it calls PSD_RealTimeZuobiaoXY once more than 1200 samples exist.
' It then copies the bitmap to PictureBox2. PSD_ZuobiaoXY copies a 120*fz window starting at
' psd_start for all four channels. It passes each copy to getPSD_period, which thins the data by
' fz, gets an M-point spectrum and turns the peak bin into a CPM value. The methods share form
' fields such as fz, M, chan_h, psd_start, bViewSigal and bChannelSelectedSample.
Imports AngstDumpsGradeLib.MedFFTLib
Imports AngstDumpsGradeLib.MedARMALib
Imports CrystalDecisions.CrystalReports.Engine
Imports ADODB
Imports Microsoft.Office.Interop

Imports MedFFT.TMedFFT
Imports MedARMA.TMedARMA

Partial Public Class frmAcquisition
    Inherits System.Windows.Forms.Form


    '画通道波形及坐标参数

    '画主频所用

    '保存部分结果
    Private Sub Save_SingalRegionSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        ' In stored-file view this saves the data to a file; otherwise it only starts a new
        ' record, and only when bSave is False.
        If bViewSigal = True Then               '打开存储的文件
            Dim open As New SaveFileDialog
            open.Filter = "egg files (*.egg)|*.egg|All files (*.*)|*.*"
            open.FilterIndex = 1
            open.RestoreDirectory = True
            open.InitialDirectory = System.Windows.Forms.Application.StartupPath & "\FileDat"
            open.FileName = ""
            If open.ShowDialog() = DialogResult.OK Then
                Dim filename As String
                Dim m_stream As System.IO.Stream
                Dim m_writer As System.IO.BinaryWriter
                Try
                    filename = open.FileName
                    ' FileMode.Create overwrites a file that already exists, so the earlier
                    ' contents are lost.
                    m_stream = New System.IO.FileStream(filename, IO.FileMode.Create)
                    m_writer = New System.IO.BinaryWriter(m_stream)
                    ' BinaryWriter writes strings with a length prefix, so a reader must read
                    ' these two header strings with the matching ReadString calls, in the same
                    ' order.
                    m_writer.Write("Solmeno Inc EGEG-4(2010)")    '公司的标示
                    m_writer.Write("Version 1.2.0.1")                '版本号
                    m_writer.Write(r_ID)                             '写保存信息
                    m_writer.Write(r_name)
                    m_writer.Write(r_gender)
                    m_writer.Write(r_age)
                    m_writer.Write(r_bar)
                    m_writer.Write(r_mariage)
                    m_writer.Write(r_high)
                    m_writer.Write(r_mainStatus)
                    m_writer.Write(r_fz)

                    ' All four channel types are written whatever r_channels holds, so the file
                    ' layout never changes size with the channel count.
                    m_writer.Write(r_channels)
                    For i As Integer = 0 To 3   '保存通道类型                    
                        m_writer.Write(r_channel_apm(i))
                    Next
                    m_writer.Write(r_filter_type)   '保存滤波参数
                    m_writer.Write(r_filter_jie)
                    m_writer.Write(r_filter_max)
                    m_writer.Write(r_CDtime)
                    ' A True flag at this position marks the file as a partial save of the
                    ' selected data.
                    Dim bSaveSelect As Boolean = True
                    m_writer.Write(bSaveSelect)
                    ' The index is written twice; the second copy fills the slot that the inline
                    ' comment names r_DisplayDataIndex, so both count fields hold the same value.
                    m_writer.Write(DisplayDataIndex)   '保存展示数据
                    m_writer.Write(DisplayDataIndex)   ' r_DisplayDataIndex
                    ' Write(0) writes a 4-byte Integer zero, the starting position of the display
                    ' ruler.
                    m_writer.Write(0)               '显示区域开始显示地方的标尺
                    ' Samples are stored sample by sample, each followed by its four channel
                    ' values in order 0 to 3. With DisplayDataIndex = 3, twelve values are
                    ' written.
                    For j As Integer = 0 To DisplayDataIndex - 1
                        For i As Integer = 0 To 3
                            m_writer.Write(DisplayData(i, j))
                        Next
                    Next

                    ' A count comes before the event entries, so a reader knows how many to read;
                    ' with a count of 0 no entries follow.
                    m_writer.Write(r_Eventeat_index)    '保存事件索引
                    For k As Integer = 0 To r_Eventeat_index - 1
                        m_writer.Write(r_Event_eat(k))
                    Next

                    ' The FFT filter settings come last, after all sample and event data, so they
                    ' must be read in this order.
                    m_writer.Write(m_nFilterOrder)
                    m_writer.Write(m_nWindowType)
                    m_writer.Write(m_nFilterType)
                    m_writer.Write(m_dblWh)          '将下限低通滤波频率写入到保存的文件中
                    m_writer.Write(m_dblWl)          '将上限低通滤波频率写入到保存的文件中

                    ' Closing the writer also closes the FileStream beneath it.
                    m_writer.Close()
                    MsgBox("文件保存成功！")
                Catch ex As Exception
                        MsgBox("文件保存出错！")
                End Try
            End If


        Else        '读取文件的时候
            If bSave = False Then
                ' Nothing is passed for both arguments, so the handler must not use sender or e.
                tspbtnNew_Click(Nothing, Nothing)
            End If
        End If


    End Sub

    '检测数据传送完毕再打印,也就是判断输入的数据是不是检索完
    Private Sub PrintDocumentAcq_BeginPrint(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocumentAcq.BeginPrint
        ' Runs once at the start of each print job and sets s back to 0 before any pages are
        ' printed.
        s = 0
    End Sub

    '选择画直线的按钮
    Private Sub tspbtnRLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnRLine.Click
        ' Each click flips the line-drawing mode on or off.
        bReadLine = Not bReadLine
    End Sub

    '求周期主频的函数CPM(cycle Per Minite)
    Public Sub getPSD_period(ByVal pdata() As Single, ByVal pLength As Integer, ByVal chan_num As Integer, ByRef ps() As Single, ByRef max_cpm As Single)

        ' When the spectrum panel is hidden, ps and max_cpm are left as the caller passed them.
        If Me.Panel2.Visible = False Then Exit Sub


        Try
            Dim i As Integer = 0
            Dim j As Integer = 0
            ' The input is thinned by keeping every fz-th sample. With fz = 10 and pLength = 1200,
            ' nsam = 120 and x has 121 elements. The loop fills x(0) to x(119), so x(120) stays 0,
            ' and x.Length (121) is passed on.
            Dim nsam As Integer = CInt(pLength / fz)
            Dim x(0 To nsam) As Single '串行化数据
            i = 0
            For j = 0 To pLength - 1 Step fz
                x(i) = pdata(j)
                i = i + 1
            Next
            ' ReDim gives the caller a new M-element array in place of whatever ps held.
            ReDim ps(0 To M - 1)
            ' The ActiveX DSP control fills ps with M spectrum values computed from x.
            Me.AxCqmDsp1.d_psdPeriod(x, x.Length, ps, M, 4)
            Dim freq(0 To M - 1) As Single
            max_cpm = 0
            For j = 0 To M - 1
                ' Each bin's frequency is j/M rounded to three decimals, because CLng rounds and
                ' \1 leaves the integer unchanged. With M = 256 and j = 10, 10/256*1000 = 39.06,
                ' which rounds to 39, giving 0.039.
                freq(j) = (CLng(j / M * 1000) \ 1) / 1000.0
            Next
            ' The value returned is used as a bin index into freq, so it must lie between 0 and
            ' M-1.
            Dim maxvalue As Integer = Me.instclsPublic.GetMax_data(ps, ps.Length)
            ' The peak bin's frequency is scaled by 60/2. Bin 10 of 256 gives 0.039*30 = 1.17.
            max_cpm = freq(maxvalue) * 60 / 2
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "信息提示...", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Exit Sub
        End Try
    End Sub

    '在定时器中画主频
    Private Sub Timer_psd_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_psd.Tick
        Try
            ' A new Graphics is made on the shared bitmap for each tick and disposed before the
            ' bitmap is copied to the screen.
            gdsp = Graphics.FromImage(gdsp_bmp)
            gdsp.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
            gdsp.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
            gdsp.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
            ' The whole drawing area is cleared first, so each tick redraws from scratch.
            gdsp.FillRectangle(Brushes.White, rect_dsp) '回写数据前擦除显示区

            Dim viewNumber As Integer = GetChannelTotal()   '所选择的通道数目
            If Me.Panel2.Visible = True Then
                If bViewSigal = True Then                       '主频画图
                    ' The stored-file spectrum needs a full 120*fz-sample window, which the
                    ' message calls two minutes of data.
                    If r_DisplayDataIndex >= 120 * fz Then
                        PSD_ZuobiaoXY(gdsp, viewNumber)
                    Else

                        ' The timer stops, and btimepsd makes the message appear only once; the
                        ' timer is not restarted here.
                        Me.Timer_psd.Enabled = False
                        If btimepsd = False Then
                            MsgBox("数据量小于2分钟，无法显示主频！")
                            btimepsd = True
                        End If

                    End If
                Else
                    ' The live view draws only after more than 1200 samples have arrived.
                    If DisplayDataIndex > 1200 Then
                        PSD_RealTimeZuobiaoXY(gdsp, viewNumber)      '在实时指标方框中画波形(主频分析实时画图)
                    End If
                End If
            End If
            gdsp.Dispose()
            ' The finished bitmap is copied at (0,0), so nothing half-drawn reaches the screen.
            PictureBox2.CreateGraphics.DrawImage(gdsp_bmp, 0, 0)
        Catch ex As Exception
            ' Any drawing error stops the timer, so later ticks don't repeat the failure.
            Me.Timer_psd.Enabled = False
            MsgBox("实时主频显示出错！")
        End Try
    End Sub

    '即时在已经定标屏幕中画要求得区域的坐标,待分析量（主频）
    Private Sub PSD_ZuobiaoXY(ByVal gg As Graphics, ByVal ChanNum As Integer)

        Dim nCount, b, i, j As Integer
        Dim cmpPSD0(), cmpPSD1(), cmpPSD2(), cmpPSD3() As Single
        Dim pausePtr As Single

        Try

            ' Each selected channel gets an equal horizontal row. For example, psd_h = 330 with a
            ' 17-pixel scrollbar gives frame_h = 283, and two channels split that into rows of
            ' 141.5.
            Dim frame_h As Integer = psd_h - 30 - Me.HScrollBar1.Height
            Dim chan_i As Integer = 0
            chan_h = frame_h / ChanNum
            Dim start_x As Integer = 20

            ' Background shading and separators appear only with two or more channels. b counts
            ' the selected channels so far, so shading lands on the row position of channels 2 and
            ' 3 among the selected ones.
            If ChanNum >= 2 Then '画背景颜色
                If signal_type = 2 Then
                    b = 0
                    For chan_i = 0 To 3
                        If bChannelSelectedSample(chan_i) = True Then
                            If chan_i = 2 Or chan_i = 3 Then
                                gg.FillRectangle(Brushes.LightGray, New Rectangle(start_x, chan_h * b, psd_w, chan_h))
                            End If
                            b = b + 1
                        End If
                    Next
                End If
                For chan_i = 0 To ChanNum - 1
                    gg.DrawLine(pen_chan, start_x, chan_h * (chan_i + 1), psd_w - start_x, chan_h * (chan_i + 1))
                Next
            End If
            ' The analysis window holds a fixed 120*fz samples per channel, whatever the display
            ' length.
            Dim psd_len As Integer = 120 * fz
            Dim psd_data1((psd_len) - 1) As Single
            Dim psd_data2((psd_len) - 1) As Single
            Dim psd_data3((psd_len) - 1) As Single
            Dim psd_data4((psd_len) - 1) As Single
            '从psd_start开始画主频

            j = 0
            nCount = r_DisplayData.GetLength(1) '显示数据的个数
            ' With fewer samples than one window, only the background and separators are drawn.
            If r_DisplayData.GetLength(1) < psd_len Then Exit Sub
            If FIR_PSD_bool = True Then

                ' psd_start is pulled back so the window fits inside the filtered data. With
                ' length 2000, psd_len 1200 and psd_start 900, 2100 > 1999, so psd_start becomes
                ' 800.
                If psd_start + psd_len > pSignal.GetLength(1) - 1 Then psd_start = pSignal.GetLength(1) - psd_len

                ' All four channels are copied, selected or not, because the spectrum step below
                ' runs on every channel.
                For b = 0 To 3     '串行化数据
                    j = 0
                    For i = psd_start To psd_start + psd_len - 1
                        Select Case b
                            Case 0
                                psd_data1(j) = (pSignal(b, i))
                            Case 1
                                psd_data2(j) = (pSignal(b, i))
                            Case 2
                                psd_data3(j) = (pSignal(b, i))
                            Case 3
                                psd_data4(j) = (pSignal(b, i))
                        End Select
                        j = j + 1
                    Next
                Next
            Else    '正常显示

                ' Same clamp as the filtered branch, applied to the raw display data.
                If psd_start + psd_len > r_DisplayData.GetLength(1) - 1 Then psd_start = r_DisplayData.GetLength(1) - psd_len

                For b = 0 To 3     '串行化数据
                    j = 0
                    For i = psd_start To psd_start + psd_len - 1
                        Select Case b
                            Case 0
                                psd_data1(j) = (r_DisplayData(0, i))
                            Case 1
                                psd_data2(j) = (r_DisplayData(1, i))
                            Case 2
                                psd_data3(j) = (r_DisplayData(2, i))
                            Case 3
                                psd_data4(j) = (r_DisplayData(3, i))
                        End Select
                        j = j + 1
                    Next
                Next
            End If

            Dim max_cpm(0 To 3) As Single     '各通道的主频
            ' Spectra, bands and CPM labels are drawn only in stored-file view; in other modes
            ' only the axis and title appear.
            If bViewSigal = True Then
                For chan_i = 0 To 3
                    Select Case chan_i
                        Case 0

                            ' Each call fills its cmpPSD array with M values and its max_cpm slot.
                            ' nCount ends as the length of the last array, which is M.
                            Call getPSD_period(psd_data1, psd_data1.Length, chan_i, cmpPSD0, max_cpm(0))
                            nCount = cmpPSD0.Length
                        Case 1
                            Call getPSD_period(psd_data2, psd_data2.Length, chan_i, cmpPSD1, max_cpm(1))
                            nCount = cmpPSD1.Length
                        Case 2
                            Call getPSD_period(psd_data3, psd_data3.Length, chan_i, cmpPSD2, max_cpm(2))
                            nCount = cmpPSD2.Length
                        Case 3
                            Call getPSD_period(psd_data4, psd_data4.Length, chan_i, cmpPSD3, max_cpm(3))
                            nCount = cmpPSD3.Length
                    End Select
                Next
                Dim maxdata(0 To 3) As Single   '最大值
                Dim maxposition(0 To 3) As Integer '最大值出现的位置
                ' The peak search starts from 0 and uses <=, so when values tie the last bin with
                ' the peak value is kept.
                For chan_i = 0 To 3           '求最大值和位置

                    For j = 0 To nCount - 1
                        Select Case chan_i


                            Case 0
                                If (maxdata(chan_i) <= cmpPSD0(j)) Then
                                    maxdata(chan_i) = cmpPSD0(j)
                                    maxposition(chan_i) = j
                                End If
                            Case 1
                                If (maxdata(chan_i) <= cmpPSD1(j)) Then
                                    maxdata(chan_i) = cmpPSD1(j)
                                    maxposition(chan_i) = j
                                End If
                            Case 2
                                If (maxdata(chan_i) <= cmpPSD2(j)) Then
                                    maxdata(chan_i) = cmpPSD2(j)
                                    maxposition(chan_i) = j
                                End If
                            Case 3
                                If (maxdata(chan_i) <= cmpPSD3(j)) Then
                                    maxdata(chan_i) = cmpPSD3(j)
                                    maxposition(chan_i) = j
                                End If

                        End Select
                    Next
                Next
                ' Scaling maps each channel's peak to the full row height; an all-zero spectrum
                ' leaves factor at 0 and draws a flat line.
                Dim factor(0 To 3) As Single
                For chan_i = 0 To 3         '求放缩因子
                    If (maxdata(chan_i) <> 0) Then
                        factor(chan_i) = (chan_h / maxdata(chan_i))
                    End If
                Next
                ' The band edges are bins. The first bin whose CPM (freq*60/2) reaches the low
                ' limit is the start, and the first that reaches the high limit gives the width,
                ' counted from that start.
                Dim pPsdtime0 As Single = 0 '30-80CPM累计时间
                Dim pPsdtime1 As Single = 0
                Dim pPsdtimeEx As Single = 0 '80-160cpm累计时间
                Dim pPsdtimeEx1 As Single = 0
                Dim tempPeriod As Single

                tempPeriod = pausePtr
                tempPeriod = tempPeriod / nCount * 2

                Dim txtFreq(0 To M) As Single
                For i = 0 To M - 1
                    txtFreq(i) = (CLng(i / M * 1000) \ 1) / 1000.0
                    ' Type 0 uses only the first band limits and type 1 only the second; type 2
                    ' computes both, for use on different channels below.
                    Select Case signal_type

                        Case 0
                            If pPsdtime0 = 0 And (txtFreq(i) * 60 / 2) >= NormalPLow Then
                                pPsdtime0 = i    '从区域开始点记时
                            End If
                            If pPsdtimeEx = 0 And (txtFreq(i) * 60 / 2) >= NormalPHigh Then
                                pPsdtimeEx = i - pPsdtime0 '从区域开始点记时

                            End If
                        Case 1
                            If pPsdtime1 = 0 And (txtFreq(i) * 60 / 2) >= NormalPLow2 Then
                                pPsdtime1 = i    '从区域开始点记时
                            End If
                            If pPsdtimeEx1 = 0 And (txtFreq(i) * 60 / 2) >= NormalPHigh2 Then
                                pPsdtimeEx1 = i - pPsdtime1 '从区域开始点记时
                            End If
                        Case 2
                            If pPsdtime0 = 0 And (txtFreq(i) * 60 / 2) >= NormalPLow Then
                                pPsdtime0 = i    '从区域开始点记时
                            End If
                            If pPsdtimeEx = 0 And (txtFreq(i) * 60 / 2) >= NormalPHigh Then
                                pPsdtimeEx = i - pPsdtime0 '从区域开始点记时
                            End If
                            If pPsdtime1 = 0 And (txtFreq(i) * 60 / 2) >= NormalPLow2 Then
                                pPsdtime1 = i    '从区域开始点记时
                            End If
                            If pPsdtimeEx1 = 0 And (txtFreq(i) * 60 / 2) >= NormalPHigh2 Then
                                pPsdtimeEx1 = i - pPsdtime1 '从区域开始点记时
                            End If

                    End Select
                Next


                ' nowPeriod marks whether a channel's first segment is drawn, so that segment
                ' starts from the row's baseline.
                Dim nowPeriod() As Boolean

                ReDim nowPeriod(0 To 3)


                ' Curves start at x = 20 and step 0.5 pixel per bin. For M = 256, the 255 segments
                ' span 127.5 pixels.
                Dim dx_i As Single = 20
                Dim dx_step As Single = 0.5
                Dim wave_i As Integer = 0


                For chan_i = 0 To 3
                    dx_i = 20
                    ' Unselected channels are skipped without moving wave_i forward, so selected
                    ' channels fill the rows in order.
                    If bChannelSelectedSample(chan_i) = False Then
                        Continue For
                    End If

                    Dim maxDX(0 To 3) As Integer
                    For j = 0 To nCount - 2
                        Select Case chan_i
                            Case 0
                                If nowPeriod(0) = False Then ' 从0点开始画相应的通道
                                    ' The baseline is the bottom of the row at (wave_i+1)*chan_h;
                                    ' larger spectrum values are drawn higher by factor times the
                                    ' value.
                                    gg.DrawLine(pen_wave(0), CInt(dx_i), (wave_i + 1) * chan_h, CInt(dx_i + dx_step), (wave_i + 1) * chan_h - factor(chan_i) * cmpPSD0(j + 1))
                                    nowPeriod(0) = True
                                Else

                                    gg.DrawLine(pen_wave(0), CInt(dx_i), (wave_i + 1) * chan_h - factor(chan_i) * cmpPSD0(j), CInt(dx_i + dx_step), (wave_i + 1) * chan_h - factor(chan_i) * cmpPSD0(j + 1))
                                End If
                                ' maxdata already holds each channel's peak from the earlier
                                ' search, so this test holds only at bins equal to that peak.
                                If (maxdata(chan_i) <= cmpPSD0(j)) Then
                                    maxdata(chan_i) = cmpPSD0(j)
                                    maxposition(chan_i) = j
                                    maxDX(chan_i) = CInt(dx_i)
                                End If
                            Case 1
                                If nowPeriod(1) = False Then ' 从0点开始画相应的通道
                                    gg.DrawLine(pen_wave(1), CInt(dx_i), (wave_i + 1) * chan_h, CInt(dx_i + dx_step), (wave_i + 1) * chan_h - factor(chan_i) * cmpPSD1(j + 1))
                                    nowPeriod(1) = True
                                Else

                                    gg.DrawLine(pen_wave(1), CInt(dx_i), (wave_i + 1) * chan_h - factor(chan_i) * cmpPSD1(j), CInt(dx_i + dx_step), (wave_i + 1) * chan_h - factor(chan_i) * cmpPSD1(j + 1))
                                End If
                                If (maxdata(chan_i) <= cmpPSD1(j)) Then
                                    maxdata(chan_i) = cmpPSD1(j)
                                    maxposition(chan_i) = j
                                    maxDX(chan_i) = CInt(dx_i)
                                End If
                            Case 2
                                If nowPeriod(2) = False Then ' 从0点开始画相应的通道
                                    gg.DrawLine(pen_wave(2), CInt(dx_i), (wave_i + 1) * chan_h, CInt(dx_i + dx_step), (wave_i + 1) * chan_h - factor(chan_i) * cmpPSD2(j + 1))
                                    nowPeriod(2) = True
                                Else

                                    gg.DrawLine(pen_wave(2), CInt(dx_i), (wave_i + 1) * chan_h - factor(chan_i) * cmpPSD2(j), CInt(dx_i + dx_step), (wave_i + 1) * chan_h - factor(chan_i) * cmpPSD2(j + 1))
                                End If
                                If (maxdata(chan_i) <= cmpPSD2(j)) Then
                                    maxdata(chan_i) = cmpPSD2(j)
                                    maxposition(chan_i) = j
                                    maxDX(chan_i) = CInt(dx_i)
                                End If
                            Case 3
                                If nowPeriod(3) = False Then ' 从0点开始画相应的通道
                                    gg.DrawLine(pen_wave(3), CInt(dx_i), (wave_i + 1) * chan_h, CInt(dx_i + dx_step), (wave_i + 1) * chan_h - factor(chan_i) * cmpPSD3(j + 1))
                                    nowPeriod(3) = True
                                Else

                                    gg.DrawLine(pen_wave(3), CInt(dx_i), (wave_i + 1) * chan_h - factor(chan_i) * cmpPSD3(j), CInt(dx_i + dx_step), (wave_i + 1) * chan_h - factor(chan_i) * cmpPSD3(j + 1))
                                End If
                                If (maxdata(chan_i) <= cmpPSD3(j)) Then
                                    maxdata(chan_i) = cmpPSD3(j)
                                    maxposition(chan_i) = j
                                    maxDX(chan_i) = CInt(dx_i)
                                End If
                        End Select

                        dx_i = dx_i + dx_step
                        pausePtr = dx_i

                    Next

                    wave_i = wave_i + 1
                Next

                ' Band bins are turned into pixels with the same 0.5 step as the curves, so the
                ' bands line up with them. A start bin of 40 lands at 20 + 20 = 40 pixels.
                pPsdtime0 = pPsdtime0 * dx_step
                pPsdtimeEx = pPsdtimeEx * dx_step
                pPsdtime1 = pPsdtime1 * dx_step
                pPsdtimeEx1 = pPsdtimeEx1 * dx_step



                Dim xcpm_i As Integer = 0
                Dim chan As Integer = 0
                ' One band rectangle is filled on each selected channel's row. Under type 2,
                ' channels 0 and 1 get the first band and channels 2 and 3 the second.
                For chan = 0 To 3       '在主频显示区域标尺
                    If bChannelSelectedSample(chan) = True Then
                        Select Case signal_type
                            Case 0
                                gg.FillRectangle(bSelectBrush, New Rectangle(CInt(20 + pPsdtime0), CInt(chan_h * xcpm_i), CInt(pPsdtimeEx), CInt(chan_h)))
                            Case 1
                                gg.FillRectangle(bSelectBrush, New Rectangle(CInt(20 + pPsdtime1), CInt(chan_h * xcpm_i), CInt(pPsdtimeEx1), CInt(chan_h)))
                            Case 2
                                If chan <= 1 Then
                                    gg.FillRectangle(bSelectBrush, New Rectangle(CInt(20 + pPsdtime0), CInt(chan_h * xcpm_i), CInt(pPsdtimeEx), CInt(chan_h)))
                                Else
                                    gg.FillRectangle(bSelectBrush, New Rectangle(CInt(20 + pPsdtime1), CInt(chan_h * xcpm_i), CInt(pPsdtimeEx1), CInt(chan_h)))
                                End If
                        End Select
                        xcpm_i = xcpm_i + 1

                    End If
                Next
                xcpm_i = 0

                ' The CPM label goes 50 pixels into each selected channel's row, in the same
                ' packed order as the curves.
                For j = 0 To 3
                    If bChannelSelectedSample(j) = True Then
                        gg.DrawString("CPM=" + max_cpm(j).ToString, font_Chan, Brushes.Black, 50, xcpm_i * chan_h + 50)
                        xcpm_i = xcpm_i + 1

                    End If
                Next
            End If

            '标定坐标
            gg.DrawLine(Pens.Black, start_x, 0, start_x, frame_h) '纵坐标

            ' The title shows whether the spectrum came from the filtered data (pSignal) or the
            ' raw data.
            If FIR_PSD_bool = True Then
                gg.DrawString("实时主频-滤波信号", font_kedu, Brushes.Black, 50, 0)
            Else
                gg.DrawString("实时主频-原始信号", font_kedu, Brushes.Black, 50, 0)
            End If
            ' A full garbage collection runs on every call, which is every timer tick in
            ' stored-file view.
            GC.Collect() '强制对所有代内存进行垃圾回收

        Catch ex As Exception
            ' An error stops the timer and shows the stack trace, so the failing draw is not
            ' repeated on each tick.
            Me.Timer_psd.Enabled = False
            MessageBox.Show("实时主频显示出错,出错！" & vbCr & ex.StackTrace.ToString())
            Exit Sub
        End Try
    End Sub
End Class
