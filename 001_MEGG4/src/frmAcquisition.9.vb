' Turns the latest multichannel samples into power spectra, draws them as stacked per-channel
' strips and labels each strip with a peak rate in cycles per minute. It also holds helpers for
' the blank chart, menu visibility and export to an Excel workbook. The real-time plot and initPSD
' share the form's chan_h, psd_h, psd_w and pens, and each recomputes chan_h before drawing, so
' whichever ran last sets the strip height. Spectra come from getPSD_period, whose spectrum array
' and per-channel value are read back from the variables passed to it. PSD_CountFrequency runs it
' over the whole record into Module1.CountFrequency, and the export reads the separate
' r_DisplayData buffers through Excel automation.
Imports Microsoft.Office.Interop
Imports System.Drawing.Drawing2D

Partial Public Class frmAcquisition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' RealTime PeakFrequency
    ''' </summary>
    Private Sub PSD_RealTimeZuobiaoXY(ByVal gg As Graphics, ByVal ChanNum As Integer)  '''Automatic analysis
        ' Draws one frame of the real-time spectrum view. Each selected channel gets a strip,
        ' stacked in channel order, and unselected channels take no space. The spectrum, peak
        ' highlight and CPM label appear only once more than 1200 samples exist; otherwise only
        ' the separators, axis and title are drawn.
        Dim count As Integer
        Dim m_freq As Integer
        Dim freq, freq_x As Single
        Dim freq_c(), freq_d(), freq_e(), freq_f() As Single
        Try
            'Compute Peak Frequency 
            'find the maximum of the spectrum

            Dim graph_h, chan_index, okaybutton_index, m_index As Integer
            Dim scale_h(), line_w, pos_x1 As Single
            Dim max_v() As Single
            Dim max_in() As Integer
            Dim y() As Single
            Dim psd_C_normal() As Single
            Dim m_freq_CPM() As Single
            Dim psd_f() As Single
            Dim dsp_f_w As Single
            Dim nn As Integer
            Dim freq_N() As Single
            Dim rectan As Rectangle
            'Draw the top line here 
            graph_h = psd_h - 30 - Me.HScrollBar1.Height
            chan_index = 0
            chan_h = graph_h / ChanNum
            ' okaybutton_index is the 20-pixel left margin where the vertical axis sits and the
            ' separator lines start.
            okaybutton_index = 20
            ' Separators and shading appear only for two or more channels; a single channel fills
            ' the whole height without dividers.
            If ChanNum >= 2 Then
                If Module1.signal_type = 2 Then
                    ' nn counts the selected channels seen so far, so a shaded rectangle lands on
                    ' the row the channel actually occupies. With channels 0 and 2 selected,
                    ' channel 2 is shaded in row 1, not row 2.
                    nn = 0
                    For chan_index = 0 To 3
                        If Module1.bChannelSelectedSample(chan_index) Then
                            ' In signal type 2, channels 2 and 3 are shaded light gray, matching
                            ' the different frequency band they search below.
                            If chan_index = 2 Or chan_index = 3 Then
                                gg.FillRectangle(Brushes.LightGray, New Rectangle(okaybutton_index, chan_h * nn, psd_w, chan_h))
                            End If
                            nn = nn + 1
                        End If
                    Next chan_index
                End If
                For chan_index = 0 To ChanNum - 1
                    gg.DrawLine(pen_chan, okaybutton_index, chan_h * (chan_index + 1), psd_w - okaybutton_index, chan_h * (chan_index + 1)) ' Draw the middle Line here
                Next
            End If

            ' The window is the most recent 120*fz samples, so DisplayDataIndex must be at least
            ' that large or the copy's start index goes negative.
            If DisplayDataIndex > 1200 Then
                count = 120 * fz
                Dim DATA1(count - 1) As Single
                Dim DATA2(count - 1) As Single
                Dim DATA3(count - 1) As Single
                Dim DATA4(count - 1) As Single
                m_index = 0
                For chan_index = 0 To 3
                    m_index = 0
                    ' A channel whose selection flag is zero is skipped here and in every later
                    ' loop, leaving its DATA array, spectrum and results unset.
                    If Module1.bChannelSelectedSample(chan_index) = 0 Then Continue For
                    For nn = DisplayDataIndex - count To DisplayDataIndex - 1
                        Select Case (chan_index)
                            Case 0
                                DATA1(m_index) = DisplayData(chan_index, nn)
                            Case 1
                                DATA2(m_index) = DisplayData(chan_index, nn)
                            Case 2
                                DATA3(m_index) = DisplayData(chan_index, nn)
                            Case 3
                                DATA4(m_index) = DisplayData(chan_index, nn)
                        End Select

                        m_index = m_index + 1
                    Next
                Next chan_index
                ' freq_N holds one slot per channel for getPSD_period's per-channel value, which
                ' the label shows while stability or frequency analysis is running.
                ReDim freq_N(3)
                For chan_index = 0 To 3
                    If Module1.bChannelSelectedSample(chan_index) = 0 Then Continue For
                    Select Case (chan_index)
                        Case 0
                            getPSD_period(DATA1, DATA1.Length, chan_index, freq_c, freq_N(0))
                            ' nn is overwritten for each selected channel, so it ends as the
                            ' spectrum length of the highest-numbered selected channel and serves
                            ' as the bin count for every channel afterwards.
                            nn = freq_c.Length
                        Case 1
                            getPSD_period(DATA2, DATA2.Length, chan_index, freq_d, freq_N(1))
                            nn = freq_d.Length
                        Case 2
                            getPSD_period(DATA3, DATA3.Length, chan_index, freq_e, freq_N(2))
                            nn = freq_e.Length
                        Case 3
                            getPSD_period(DATA4, DATA4.Length, chan_index, freq_f, freq_N(3))
                            nn = freq_f.Length
                    End Select

                Next
                ReDim max_v(3)
                ReDim max_in(3)
                ' max_v starts at zero and the <= test lets later equal values win, so max_in
                ' points to the last bin holding the peak value.
                For chan_index = 0 To 3
                    If Module1.bChannelSelectedSample(chan_index) = 0 Then Continue For
                    For m_index = 0 To nn - 1
                        Select Case (chan_index)
                            Case 0
                                If max_v(chan_index) <= freq_c(m_index) Then
                                    max_v(chan_index) = freq_c(m_index)
                                    max_in(chan_index) = m_index
                                End If
                            Case 1
                                If max_v(chan_index) <= freq_d(m_index) Then
                                    max_v(chan_index) = freq_d(m_index)
                                    max_in(chan_index) = m_index
                                End If
                            Case 2
                                If max_v(chan_index) <= freq_e(m_index) Then
                                    max_v(chan_index) = freq_e(m_index)
                                    max_in(chan_index) = m_index
                                End If
                            Case 3
                                If max_v(chan_index) <= freq_f(m_index) Then
                                    max_v(chan_index) = freq_f(m_index)
                                    max_in(chan_index) = m_index
                                End If
                        End Select
                    Next
                Next chan_index ' For the number of channels
                ReDim scale_h(3)
                For chan_index = 0 To 3
                    If Module1.bChannelSelectedSample(chan_index) = 0 Then Continue For
                    ' scale_h maps the channel's largest spectral value to the full strip height.
                    ' A channel whose spectrum is all zero keeps scale 0 and draws as a flat line
                    ' on the strip's bottom edge.
                    If max_v(chan_index) <> 0 Then scale_h(chan_index) = chan_h / max_v(chan_index)
                Next
                pos_x1 = 20
                ' MAIN_FREQ Get
                ReDim psd_f(M)
                For chan_index = 0 To M - 1
                    psd_f(chan_index) = (CLng((chan_index / M * 1000.0)) \ 1) / 1000.0
                Next
                ReDim m_freq_CPM(3) : m_freq_CPM(0) = 0.0 : m_freq_CPM(1) = 0.0 : m_freq_CPM(2) = 0.0 : m_freq_CPM(3) = 0.0
                ' m_freq is the row of the current channel among the selected ones and advances
                ' once per selected channel. It places the strip's baseline at (m_freq + 1) *
                ' chan_h.
                m_freq = 0 ' Main Freq lies Channel No.
                For chan_index = 0 To 3  ' Average PSD
                    If Module1.bChannelSelectedSample(chan_index) = 0 Then Continue For
                    pos_x1 = 20
                    ' Each bin advances the pen half a pixel from x = 20, so 512 bins span 256
                    ' pixels.
                    dsp_f_w = 0.5
                    ' ptmain_freq and psd_C_normal are recreated for every channel, so the in-band
                    ' peak search restarts from zero each time. ptmain_freq keeps the x position
                    ' of that peak for the highlight box.
                    Dim ptmain_freq(3) As Integer  'Computing FrequencyMax
                    ReDim psd_c_normal(3) : psd_C_normal(0) = 0.0 : psd_C_normal(1) = 0.0 : psd_C_normal(2) = 0.0 : psd_C_normal(3) = 0.0

                    ' The loop stops at nn - 2 because each segment joins bin m_index to bin
                    ' m_index + 1.
                    For m_index = 0 To nn - 2
                        Select Case (chan_index)
                            Case 0
                                gg.DrawLine(pen_wave(0), CInt(pos_x1), (m_freq + 1) * chan_h - scale_h(chan_index) * freq_c(m_index), CInt(pos_x1 + dsp_f_w), (m_freq + 1) * chan_h - scale_h(chan_index) * freq_c(m_index + 1))
                                If Module1.signal_type = 0 Or Module1.signal_type = 2 Then
                                    ' psd_f * 60 / 2 converts a bin to cycles per minute; e.g.
                                    ' psd_f 0.1 gives 3.0, inside the 1–5 band used for channels 0
                                    ' and 1 in signal types 0 and 2. Within the band the largest
                                    ' value wins, with ties going to the later bin.
                                    If psd_f(m_index) * 60 / 2 >= 1.0 And psd_f(m_index) * 60 / 2 <= 5.0 Then
                                        If psd_C_normal(chan_index) <= freq_c(m_index) Then
                                            psd_C_normal(chan_index) = freq_c(m_index)
                                            m_freq_CPM(chan_index) = psd_f(m_index) * 60 / 2
                                            ptmain_freq(chan_index) = pos_x1
                                        End If
                                    End If
                                ElseIf Module1.signal_type = 1 Then
                                    ' Signal type 1 searches the 8–13 band instead. If no bin
                                    ' falls in the band, m_freq_CPM and ptmain_freq stay 0.
                                    If psd_f(m_index) * 60 / 2 >= 8.0 And psd_f(m_index) * 60 / 2 <= 13.0 Then
                                        If psd_C_normal(chan_index) <= freq_c(m_index) Then
                                            psd_C_normal(chan_index) = freq_c(m_index)
                                            m_freq_CPM(chan_index) = psd_f(m_index) * 60 / 2
                                            ptmain_freq(chan_index) = pos_x1
                                        End If
                                    End If
                                End If
                            Case 1
                                gg.DrawLine(pen_wave(1), CInt(pos_x1), (m_freq + 1) * chan_h - scale_h(chan_index) * freq_d(m_index), CInt(pos_x1 + dsp_f_w), (m_freq + 1) * chan_h - scale_h(chan_index) * freq_d(m_index + 1))
                                If Module1.signal_type = 0 Or Module1.signal_type = 2 Then
                                    If psd_f(m_index) * 60 / 2 >= 1.0 And psd_f(m_index) * 60 / 2 <= 5.0 Then
                                        If psd_C_normal(chan_index) <= freq_d(m_index) Then
                                            psd_C_normal(chan_index) = freq_d(m_index)
                                            m_freq_CPM(chan_index) = psd_f(m_index) * 60 / 2
                                            ptmain_freq(chan_index) = pos_x1
                                        End If
                                    End If
                                ElseIf Module1.signal_type = 1 Then
                                    If psd_f(m_index) * 60 / 2 >= 8.0 And psd_f(m_index) * 60 / 2 <= 13.0 Then
                                        If psd_C_normal(chan_index) <= freq_d(m_index) Then
                                            psd_C_normal(chan_index) = freq_d(m_index)
                                            m_freq_CPM(chan_index) = psd_f(m_index) * 60 / 2
                                            ptmain_freq(chan_index) = pos_x1
                                        End If
                                    End If
                                End If
                            ' Channels 2 and 3 use the 1–5 band only for signal type 0, and the
                            ' 8–13 band for both types 1 and 2.
                            Case 2  'Left Colon
                                gg.DrawLine(pen_wave(2), CInt(pos_x1), (m_freq + 1) * chan_h - scale_h(chan_index) * freq_e(m_index), CInt(pos_x1 + dsp_f_w), (m_freq + 1) * chan_h - scale_h(chan_index) * freq_e(m_index + 1))
                                If Module1.signal_type = 0 Then
                                    If psd_f(m_index) * 60 / 2 >= 1.0 And psd_f(m_index) * 60 / 2 <= 5.0 Then
                                        If psd_C_normal(chan_index) <= freq_e(m_index) Then
                                            psd_C_normal(chan_index) = freq_e(m_index)
                                            m_freq_CPM(chan_index) = psd_f(m_index) * 60 / 2
                                            ptmain_freq(chan_index) = pos_x1
                                        End If
                                    End If
                                ElseIf Module1.signal_type = 1 Or Module1.signal_type = 2 Then
                                    If psd_f(m_index) * 60 / 2 >= 8.0 And psd_f(m_index) * 60 / 2 <= 13.0 Then
                                        If psd_C_normal(chan_index) <= freq_e(m_index) Then
                                            psd_C_normal(chan_index) = freq_e(m_index)
                                            m_freq_CPM(chan_index) = psd_f(m_index) * 60 / 2
                                            ptmain_freq(chan_index) = pos_x1
                                        End If
                                    End If
                                End If
                            Case 3
                                gg.DrawLine(pen_wave(3), CInt(pos_x1), (m_freq + 1) * chan_h - scale_h(chan_index) * freq_f(m_index), CInt(pos_x1 + dsp_f_w), (m_freq + 1) * chan_h - scale_h(chan_index) * freq_f(m_index + 1))
                                If Module1.signal_type = 0 Then
                                    If psd_f(m_index) * 60 / 2 >= 1.0 And psd_f(m_index) * 60 / 2 <= 5.0 Then
                                        If psd_C_normal(chan_index) <= freq_f(m_index) Then
                                            psd_C_normal(chan_index) = freq_f(m_index)
                                            m_freq_CPM(chan_index) = psd_f(m_index) * 60 / 2
                                            ptmain_freq(chan_index) = pos_x1
                                        End If
                                    End If
                                ElseIf Module1.signal_type = 1 Or Module1.signal_type = 2 Then
                                    If psd_f(m_index) * 60 / 2 >= 8.0 And psd_f(m_index) * 60 / 2 <= 13.0 Then
                                        If psd_C_normal(chan_index) <= freq_f(m_index) Then
                                            psd_C_normal(chan_index) = freq_f(m_index)
                                            m_freq_CPM(chan_index) = psd_f(m_index) * 60 / 2
                                            ptmain_freq(chan_index) = pos_x1
                                        End If
                                    End If
                                End If
                        End Select
                        pos_x1 = pos_x1 + dsp_f_w
                        freq = pos_x1

                    Next
                    'Mark the Channel Color PeakFrequency
                    If Module1.Stability_Start = 0 And Module1.Frequency_Start = 0 Then
                        Select Case signal_type
                            Case 0
                                If m_freq_CPM(chan_index) > (NormalPLow) And m_freq_CPM(chan_index) < (NormalPHigh) Then
                                    rectan = New Rectangle(ptmain_freq(chan_index) - 10, chan_h * m_freq, 20, chan_h)
                                    gg.FillRectangle(bSelectBrush, rectan)
                                End If
                            Case 1
                                If m_freq_CPM(chan_index) > (NormalPLow2) And m_freq_CPM(chan_index) < (NormalPHigh2) Then
                                    rectan = New Rectangle(ptmain_freq(chan_index) - 10, chan_h * m_freq, 20, chan_h)
                                    gg.FillRectangle(bSelectBrush, rectan)
                                End If
                            Case 2
                                ' In signal type 2, channels 0 and 1 are checked against
                                ' NormalPLow/NormalPHigh and channels 2 and 3 against the second
                                ' pair, mirroring the band split above.
                                If chan_index <= 1 Then
                                    If m_freq_CPM(chan_index) > (NormalPLow) And m_freq_CPM(chan_index) < (NormalPHigh) Then
                                        rectan = New Rectangle(ptmain_freq(chan_index) - 10, chan_h * m_freq, 20, chan_h)
                                        gg.FillRectangle(bSelectBrush, rectan)
                                    End If
                                Else
                                    If m_freq_CPM(chan_index) > (NormalPLow2) And m_freq_CPM(chan_index) < (NormalPHigh2) Then
                                        rectan = New Rectangle(ptmain_freq(chan_index) - 10, chan_h * m_freq, 20, chan_h)
                                        gg.FillRectangle(bSelectBrush, rectan)
                                    End If
                                End If
                        End Select
                    End If

                    m_freq = m_freq + 1
                Next

                freq_x = freq
                freq_x = freq_x / nn * 2
                ' Labels restart at row 0, so each CPM text sits 50 pixels below the top of its
                ' own strip.
                m_freq = 0
                For chan_index = 0 To 3
                    If Module1.bChannelSelectedSample(chan_index) = 0 Then Continue For
                    ' While stability or frequency analysis is running, the label shows the freq_N
                    ' value from getPSD_period instead of the in-band peak CPM.
                    If Module1.Stability_Start = 0 And Module1.Frequency_Start = 0 Then
                        gg.DrawString(("CPM=" + m_freq_CPM(chan_index).ToString), font_Chan, Brushes.Black, 50, m_freq * chan_h + 50)
                    Else
                        gg.DrawString(("CPM=" + freq_N(chan_index).ToString), font_Chan, Brushes.Black, 50, m_freq * chan_h + 50)
                    End If
                    m_freq = m_freq + 1
                Next chan_index

            End If
            ' The vertical axis and title are drawn on every frame, including frames that have no
            ' spectra yet.
            gg.DrawLine(Pens.Black, okaybutton_index, 0, okaybutton_index, graph_h)

            gg.DrawString("实时主频-原始信号", font_kedu, Brushes.Black, 50, 0)

            ' A full garbage collection is forced after every frame, and its cost is added to each
            ' redraw.
            GC.Collect()
        Catch ex As Exception
            ' Any exception is shown in a dialog with its stack trace, and whatever was already
            ' drawn stays on the frame.
            MessageBox.Show(ex.Message + vbCr + ex.StackTrace.ToString, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    ''' <summary>
    ''' Runs getPSD_period over the whole recorded buffer, not the 120*fz window, for all four
    ''' channels regardless of selection. Returns True when every call completes, and False after
    ''' showing the error message.
    ''' </summary>
    Private Function PSD_CountFrequency() As Boolean
        Dim freq_N, psd_v_normal As Single
        Dim freq_NN(), freq_NNN(), freq_NNNN(), freq_NNNNN() As Single
        Dim DATA1(), DATA2(), DATA3(), DATA4() As Single
        Dim i, chan, dataLen As Integer

        Try
            'Call data and find the maximum of the spectrum
            dataLen = Module1.DisplayDataIndex
            ' When DisplayDataIndex is 0, the arrays are created empty (upper bound -1) before
            ' being passed on.
            ReDim DATA1(dataLen - 1)
            ReDim DATA2(dataLen - 1)
            ReDim DATA3(dataLen - 1)
            ReDim DATA4(dataLen - 1)
            i = 0
            For chan = 0 To 3
                i = 0
                For n = 0 To Module1.DisplayDataIndex - 1
                    Select Case chan
                        Case 0
                            DATA1(i) = DisplayData(0, n)
                        Case 1
                            DATA2(i) = DisplayData(1, n)
                        Case 2
                            DATA3(i) = DisplayData(2, n)
                        Case 3
                            DATA4(i) = DisplayData(3, n)

                    End Select
                    i = i + 1
                Next
            Next
            For chan = 0 To 3
                Select Case chan
                    Case 0
                        ' Only the per-channel value is kept, written straight into
                        ' Module1.CountFrequency; the spectrum arrays are not used afterwards.
                        getPSD_period(DATA1, DATA1.Length, chan, freq_NN, Module1.CountFrequency(0))

                    Case 1
                        getPSD_period(DATA2, DATA2.Length, chan, freq_NNN, Module1.CountFrequency(1))
                    Case 2
                        getPSD_period(DATA3, DATA3.Length, chan, freq_NNNN, Module1.CountFrequency(2))
                    Case 3
                        getPSD_period(DATA4, DATA4.Length, chan, freq_NNNNN, Module1.CountFrequency(3))
                End Select
            Next
            PSD_CountFrequency = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            PSD_CountFrequency = False
        End Try
    End Function
    ''' <summary>
    ''' Prepares the blank chart by clearing gdsp_bmp and drawing the strip separators, axis and
    ''' title into it. It then paints the bitmap onto PictureBox2.
    ''' </summary>
    Private Sub initPSD(ByVal ChanNum As Integer)
        gdsp = Graphics.FromImage(gdsp_bmp)
        gdsp.PixelOffsetMode = PixelOffsetMode.Half
        gdsp.SmoothingMode = SmoothingMode.HighSpeed
        gdsp.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
        gdsp.FillRectangle(Brushes.White, rect_dsp)

        Dim index, okaybutton_index As Integer
        Dim h_ax As Integer
        'Draw the top line here 
        h_ax = psd_h - 30
        index = 0
        chan_h = h_ax / ChanNum
        'Draw the Chart here
        okaybutton_index = 20
        If Not (ChanNum < 2) Then
            For index = 0 To ChanNum - 1
                gdsp.DrawLine(pen_chan, okaybutton_index, chan_h * (index + 1), psd_w - okaybutton_index, chan_h * (index + 1)) '画中间水平线,PSD传过来数   
            Next
        End If
        gdsp.DrawLine(Pens.Black, okaybutton_index, 0, okaybutton_index, h_ax)
        gdsp.DrawString("实时主频", font_kedu, Brushes.Black, 50, 0)
        ' gdsp is disposed here, so it must be recreated from gdsp_bmp before any further drawing
        ' into the bitmap.
        gdsp.Dispose()
        ' Drawing through CreateGraphics is not retained, so a later repaint of PictureBox2 can
        ' erase it unless the bitmap is drawn again.
        Me.PictureBox2.CreateGraphics.DrawImage(gdsp_bmp, 0, 0)

    End Sub

    ''' <summary>
    ''' The first four items and tspMenuReport are always hidden, and every other listed item
    ''' follows state. 保存ToolStripMenuItem1 and 另存为ToolStripMenuItem change Enabled rather than
    ''' Visible, so they stay shown but greyed out when state is False.
    ''' </summary>
    Private Sub ButtonVisible(ByVal state As Boolean)
        打印ToolStripMenuItem.Visible = False
        打印浏览ToolStripMenuItem.Visible = False
        页面设置ToolStripMenuItem.Visible = False
        tspMenuReport.Visible = False
        结果ToolStripMenuItem.Visible = state
        打印ToolStripMenuItem1.Visible = state
        数据导出ToolStripMenuItem.Visible = state
        裁剪ToolStripMenuItem.Visible = state
        滤波ToolStripMenuItem.Visible = state
        tspMenuInsertFoodmark.Visible = state
        tspMenuDeleteData.Visible = state
        分析ToolStripMenuItem.Visible = state
        打开ToolStripMenuItem.Visible = state
        保存ToolStripMenuItem1.Enabled = state
        另存为ToolStripMenuItem.Enabled = state
        报告设置ToolStripMenuItem1.Visible = state
        ToolStripSeparator3.Visible = state
        tspbtnSelect.Visible = state
        tspbtnFirSet.Visible = state
        ToolStripButton1.Visible = state
        tspbtnDsp.Visible = state
        tspbtnRundsp.Visible = state
        tspbtnRLine.Visible = state
        tspbtnOpen.Visible = state
        tsb1.Visible = state
        tsb2.Visible = state
        tsbReportPicture.Visible = state
        tsbReportPrint.Visible = state
        tsbShowConclusion.Visible = state
        tsbShowResult.Visible = state
    End Sub

    ''' <summary>
    ''' Forwards to the pause button handler with Nothing for sender and event args, so that handler
    ''' must not depend on either.
    ''' </summary>
    Private Sub 暂停ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 暂停ToolStripMenuItem.Click
        Call tspbtnPause_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Exports the r_DisplayData buffers, not the live DisplayData, to an Excel workbook through
    ''' COM automation. Cancelling the dialog leaves everything untouched.
    ''' </summary>
    Private Sub 原始信号导出至文本ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 原始信号导出至文本ToolStripMenuItem.Click
        Dim saveFileDialog1 As New SaveFileDialog
        Dim frm As frmHardProgressbar
        Dim oExcel As Excel.Application
        Dim oBook As Excel.Workbook
        Dim oSheet As Excel.Worksheet
        saveFileDialog1.Filter = "xls files (*.xls)|*.xls|Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True
        saveFileDialog1.InitialDirectory = Application.StartupPath
        saveFileDialog1.FileName = ""
        If saveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' A hidden Excel instance builds the workbook. Cell A1 holds the sample count, and
            ' samples start on row 2 with channels 0–3 in columns A, C, E and G.
            oExcel = New Excel.Application
            oExcel.Visible = False
            oBook = oExcel.Workbooks.Add
            oSheet = oBook.Sheets(1)
            oSheet.PageSetup.Orientation = 1
            oSheet.Cells(1, 1) = Module1.r_DisplayDataIndex
            frm = New frmHardProgressbar
            ' The progress percent is n over count - 1; e.g. 1001 samples at n = 500 shows 50%.
            ' The bar's Maximum is the count, while the last Value set is count - 1.
            frm.ProgressBar1.Maximum = Module1.r_DisplayDataIndex
            frm.Show()
            ' Each cell is written by its own COM call, so export time grows with four calls per
            ' sample.
            For n = 0 To Module1.r_DisplayDataIndex - 1
                oSheet.Cells(n + 2, 1) = Module1.r_DisplayData(0, n)
                oSheet.Cells(n + 2, 3) = Module1.r_DisplayData(1, n)
                oSheet.Cells(n + 2, 5) = Module1.r_DisplayData(2, n)
                oSheet.Cells(n + 2, 7) = Module1.r_DisplayData(3, n)
                frm.ProgressBar1.Value = n
                frm.Text = "数据正在导出，请稍等..." + (CLng(n / (Module1.r_DisplayDataIndex - 1) * 100.0) \ 1).ToString + "%"
            Next
            frm.Close()
            ' The workbook is saved with exclusive access, then closed, and the hidden instance
            ' quits.
            Try
                '另存为 
                oBook.SaveAs(saveFileDialog1.FileName, , , , , , Excel.XlSaveAsAccessMode.xlExclusive)
                '关闭book
                oBook.Close()
                oExcel.Quit()
                Try
                    ' A second, visible Excel instance reopens the saved file for the user. A
                    ' failure there only shows the message, and the file remains saved.
                    oExcel = New Excel.Application
                    oExcel.Visible = True
                    oBook = oExcel.Workbooks.Open(saveFileDialog1.FileName)
                    oSheet = oBook.Sheets(1)
                Catch ex As Exception
                    MsgBox(ex.Message.ToString)

                End Try
            Catch ne As Exception
                ' If saving fails the error is shown and the workbook is closed without reopening.
                MsgBox(ne.Message.ToString)
                oBook.Close()
                oExcel.Quit()
            End Try

        Else

        End If
    End Sub


End Class
