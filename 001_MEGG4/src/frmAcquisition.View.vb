Partial Public Class frmAcquisition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lays out one row per selected channel above the 30 px time strip and draws its frame: the
    ''' label strip (chan_rect, line_x wide), the zero-line ruler at x 50 to 70, the zero line and
    ''' the row divider. Sets chan_h, chan_rect, ampY (pixels per µV, display_Max_V peak to peak
    ''' filling a row) and, on first use, each row's zero line at the row's middle.
    ''' </summary>
    Private Sub ZuobiaoXY(ByVal g As Graphics, ByVal chanTotal As Integer)
        Dim i As Integer
        Dim row As Integer = 0
        Dim frame_h As Integer = iWave_high - 30
        If chanTotal <= 0 Then Exit Sub
        chan_h = frame_h / chanTotal

        For i = 0 To 3
            If bChannelSelectedSample(i) = False Then Continue For
            chan_rect(row) = New Rectangle(0, CInt(chan_h * row), line_x, CInt(chan_h))
            If instScaleZeroPos = False Then
                ScaleZeroPos(row) = CInt(chan_h * row + chan_h / 2)
            End If
            ampY(row) = chan_h / display_Max_V(row)

            ' signal_type 2 shades the rows of channels 3 and 4, as the dominant-frequency panel does.
            If signal_type = 2 And (i = 2 Or i = 3) Then
                g.FillRectangle(Brushes.LightGray, New Rectangle(line_x, CInt(chan_h * row), iWave_width - 100, CInt(chan_h)))
            End If
            ' A row whose Y scale is being set (chan_status) shows a filled label strip.
            If chan_status(row) Then
                g.FillRectangle(bSelectBrush, chan_rect(row))
            End If
            g.DrawString("通道" & (i + 1).ToString, font_Chan, Brushes.Black, 2, chan_h * row + 2)
            g.DrawString(display_Max_V(row).ToString & "uV", font_kedu, Brushes.Black, 2, chan_h * (row + 1) - 16)

            g.DrawLine(Pens.Black, 50, CInt(chan_h * row), 50, CInt(chan_h * (row + 1)))
            g.DrawLine(Pens.Black, 50, ScaleZeroPos(row), 70, ScaleZeroPos(row))
            g.DrawLine(pen_zero, 70, ScaleZeroPos(row), iWave_width - 50, ScaleZeroPos(row))
            g.DrawLine(pen_chan, 0, CInt(chan_h * (row + 1)), iWave_width, CInt(chan_h * (row + 1)))
            row += 1
        Next
        For i = row To 3
            chan_rect(i) = Rectangle.Empty
        Next
        instScaleZeroPos = True
        g.DrawLine(Pens.Black, iWave_width - 50, 0, iWave_width - 50, frame_h)
    End Sub
End Class

Partial Public Class frmAcquisition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Creates the pens, fonts, brush and drawing areas, then sets the form up for its mode: a
    ''' recording handed over by the opener (bView_data, with the stream in View_dataPath) is read
    ''' and shown as a stored recording; otherwise the form records (bSampling, or a hardware test).
    ''' iOpenDataType 2 (File > Open of any .egg) is an outside file, as the 打开 button opens one.
    ''' </summary>
    Private Sub frmAcquisition_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        instclsPublic = New clsPublic
        pen_wave(0) = New Pen(Color.Blue, 1)
        pen_wave(1) = New Pen(Color.Green, 1)
        pen_wave(2) = New Pen(Color.Magenta, 1)
        pen_wave(3) = New Pen(Color.Brown, 1)
        pen_line = New Pen(Color.Red, 1)
        pen_dh = New Pen(Color.DarkGreen, 1)
        pen_dh.DashStyle = Drawing2D.DashStyle.Dash
        pen_b = New Pen(Color.LightGray, 1)
        pen_b.DashStyle = Drawing2D.DashStyle.Dot
        pen_circle = New Pen(Color.LightGray, 1)
        pen_circle.DashStyle = Drawing2D.DashStyle.Dot
        pen_chan = New Pen(Color.Gray, 1)
        pen_zero = New Pen(Color.DarkGray, 1)
        pen_zero.DashStyle = Drawing2D.DashStyle.Dash
        font_kedu = New Font("宋体", 9)
        font_realData = New Font("宋体", 9)
        font_Chan = New Font("宋体", 10, FontStyle.Regular)
        bSelectBrush = New SolidBrush(Color.FromArgb(60, Color.DodgerBlue))
        PictureBox1_Resize(Nothing, Nothing)
        frmAcquisition_Resize(Nothing, Nothing)
        Panel2.Visible = DispFrePic

        If bView_data = True Then
            bViewRun = False
            Try
                If instclsPublic.Readfile_data(View_dataPath) Then
                    If iOpenDataType = 2 Then
                        OpenExternalFile = True
                        option_ID = instclsPublic.MakeOptionID
                    End If
                    ShowStoredRecording()
                End If
            Catch ex As Exception
                MessageBox.Show(ex.StackTrace.ToString, "open_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Else
            bViewSigal = False
            ' An opened recording set the channels to its own; a recording takes those of 系统设置.
            Form1.SystemSetup(0, 0, 0, 0, "Read")
            ButtonVisible(False)
            PatientInformation.Text = "| 病人编号：" & p_ID & "  病人姓名：" & p_name
            ' A hardware test (开始诊断) records at once and ends itself after CollectionTime.
            If Stability_Start = True Or Frequency_Start = True Then tspbtnActiveX(tspbtnStart)
        End If
    End Sub

    ''' <summary>
    ''' What an opened recording needs once Readfile_data has filled r_DisplayData: the view
    ''' settings, the filtered signal when the settings ask for it, the view-only menus and
    ''' buttons, play, and the status line.
    ''' </summary>
    Private Sub ShowStoredRecording()
        Dim path As String = Application.StartupPath & "\Data\ReportBackcolor.bmp"
        SetViewMode()
        ViewParameterSet()
        If FIR_PSD_bool = True Then
            instclsFir = New clsFIR
            For i As Integer = 0 To 3
                If bChannelSelectedSample(i) Then instclsFir.GetFilterSingal(i)
            Next
        End If
        If OpenExternalFile Then fLoaddataCreatePatientInfo()
        ButtonVisible(True)
        PatientInformation.Text = "| 病人编号：" & r_ID & "  病人姓名：" & r_name
        EggFilePath.Text = "| 文件路径：" & OpenEggFilePath
        If System.IO.File.Exists(path) Then
            selected_pictb1 = System.IO.File.ReadAllBytes(path)
            selected_pictb2 = selected_pictb1
        End If
        pict1_selected = False
        pict2_selected = False
        pict3_selected = False
        pict4_selected = False
        bFilter = False
    End Sub

    ''' <summary>Marks the form as showing a stored recording and offers play and save as.</summary>
    Private Sub SetViewMode()
        bViewSigal = True
        BtPlay.Enabled = True
        TBSpeed.Enabled = True
        tspbtnSave.Visible = True
        另存为ToolStripMenuItem.Visible = True
        BtPlay.Image = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("MEGG_4.run.gif"))
    End Sub

    ''' <summary>The waveform bitmap follows the picture box; the channel rows are laid out again.</summary>
    Private Sub PictureBox1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Resize
        If PictureBox1.Width <= 0 Or PictureBox1.Height <= 0 Then Exit Sub
        iWave_width = PictureBox1.Width
        iWave_high = PictureBox1.Height
        rect = New Rectangle(0, 0, iWave_width, iWave_high)
        bmp = New Bitmap(iWave_width, iWave_high)
        instScaleZeroPos = False
    End Sub

    ''' <summary>The dominant-frequency bitmap follows its picture box, and a shown recording is redrawn.</summary>
    Private Sub frmAcquisition_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If PictureBox2.Width <= 0 Or PictureBox2.Height <= 0 Then Exit Sub
        psd_w = PictureBox2.Width
        psd_h = PictureBox2.Height
        rect_dsp = New Rectangle(0, 0, psd_w, psd_h)
        gdsp_bmp = New Bitmap(psd_w, psd_h)
        If bmp IsNot Nothing And font_kedu IsNot Nothing And Me.Visible Then drawpic()
    End Sub
End Class
