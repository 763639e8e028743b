' Runs a stacked-spectrum analysis of up to four signal channels, split at BeforeEatDataIndex into
' a before-meal and an after-meal segment, then draws, exports and stores the result. Load reads
' the filter and signal parameter files and runs InitPdsfftAnalysisData, fAnalysisRundsp2018 and
' ProErrorInfo2018 in that order. Each later step reads state the earlier one filled: averages,
' the fArray and fNormalP arrays, bdanalysis and the shared myArr and myArr2 tables. Only when
' every analysed segment succeeds does GetMAX_CPM find each channel's peak power and its
' cycles-per-minute inside a chosen band, and the timer start. Shown then turns those peaks into
' after/before ratios and stores them, the timer paints gbmp, and the report button crops gbmp
' into four channel pictures for the picture table.
Imports System.Data.OleDb
Imports System.IO
Public Class frmRundsp

    ''' <summary>
    ''' Both helper instances are replaced with new objects inside InitPdsfftAnalysisData,
    ''' GetMAX_CPM and PictureSaveToDatabase, so nothing held in them lasts past those calls.
    ''' </summary>
    Private instclsPublic As New clsPublic
    Private instclsFir As New clsFIR
    ''' <summary>
    ''' Graphics on gbmp, created and disposed within a single Timer1_Tick pass; it is not valid
    ''' outside that pass.
    ''' </summary>
    Private g As Graphics
    Private z_pen As Pen
    Private l_pen As Pen
    Private rect As Rectangle
    Private rect_w As Integer
    Private rect_h As Integer
    Private rect_x As Integer
    Private rect_y As Integer
    ''' <summary>
    ''' Off-screen chart that every drawing step targets; export and PictureSaveToDatabase save this
    ''' bitmap rather than the PictureBox contents.
    ''' </summary>
    Private gbmp As Bitmap
    ''' <summary>
    ''' Holds the gbmp instance already painted, so Timer1_Tick can tell when Load or Resize has put
    ''' in a new, blank bitmap.
    ''' </summary>
    Private gbmpDrawn As Bitmap
    Private bxy As Boolean = False
    ''' <summary>
    ''' Set only after the analysis passes ProErrorInfo2018; while it is False, Shown computes no
    ''' ratios and stores nothing.
    ''' </summary>
    Private bfileInput As Boolean = False
    ''' <summary>
    ''' Output arguments of every GetDspSignal call, overwritten by each one, so they only hold the
    ''' last call's range.
    ''' </summary>
    Private max_data As Single
    Private min_data As Single
    ''' <summary>
    ''' ds/fs come from the displayed channel; fds..fds4 are the before-meal spectra of channels 1-4
    ''' and Afds..Afds4 the after-meal ones. Each group shares one frequency array (fs or Afs) that
    ''' every call overwrites. GetMAX_CPM converts those frequencies to per-minute values with fs(i)
    ''' * 60.
    ''' </summary>
    Private ds As Single()
    Private fs As Single()
    Private fds As Single()
    Private fds2 As Single()
    Private fds3 As Single()
    Private fds4 As Single()
    Private Ads As Single()
    Private Afs As Single()
    Private Afds As Single()
    Private Afds2 As Single()
    Private Afds3 As Single()
    Private Afds4 As Single()
    ''' <summary>
    ''' Per-channel display flags, gated together with AnalyseChannel and averages throughout the
    ''' analysis; InitAnalysisChannel resets them from signal_type.
    ''' </summary>
    Private btmpdisplay As Boolean() = {True, True, True, True}
    ''' <summary>
    ''' strArray1-4 hold the before-meal results of channels 1-4 and strArray5-8 the after-meal
    ''' ones, as strings made by fCopyArray. Element 0 is left empty, elements 1 to 8 are header
    ''' values read by DrawLineToPicturebox (1 points per row, 2 row count, 4 axis tick count), and
    ''' spectrum samples start at element 9.
    ''' </summary>
    Private strArray1 As String() = New String(10) {} '平滑法分析系统时间心率值,空腹值
    Private strArray2 As String() = New String(10) {}
    Private strArray3 As String() = New String(10) {}
    Private strArray4 As String() = New String(10) {}
    Private strArray5 As String() = New String(10) {}
    Private strArray6 As String() = New String(10) {}
    Private strArray7 As String() = New String(10) {}
    Private strArray8 As String() = New String(10) {}
    Private strArrayResult As String() = New String(10) {} '平滑法分析结论
    Private strArrayResult1 As String() = New String(10) {}
    Private strArrayResult2 As String() = New String(10) {}
    Private strArrayResult3 As String() = New String(10) {}
    ''' <summary>
    ''' Numeric results filled by GetRundspData2018: fArray1-4 for the before-meal segment of each
    ''' channel, and fArray12-42 below for the after-meal segment.
    ''' </summary>
    Private fArray1 As Single()
    Private fArray2 As Single()
    Private fArray3 As Single()
    Private fArray4 As Single()

    Private fArray12 As Single()
    Private fArray22 As Single()
    Private fArray32 As Single()
    Private fArray42 As Single()


    Private fNormalP1 As Single() = New Single(3) {} '0:正常频率下限,1:正常频率上限,2:正常心率范围下限,3:正常心率范围上限
    ''' <summary>
    ''' The same four values for channels 2-4; the *2 group below holds the after-meal values.
    ''' fCopyPSD2018 writes them into columns 0-3 of myArr or myArr2.
    ''' </summary>
    Private fNormalP2 As Single() = New Single(3) {}
    Private fNormalP3 As Single() = New Single(3) {}
    Private fNormalP4 As Single() = New Single(3) {}

    Private fNormalP12 As Single() = New Single(3) {}
    Private fNormalP22 As Single() = New Single(3) {}
    Private fNormalP32 As Single() = New Single(3) {}
    Private fNormalP42 As Single() = New Single(3) {}


    Private fResultFC1 As Single() = New Single(3) {}  '分析结果,第1个峰主频值
    ''' <summary>
    ''' The same for channels 2-4, with the *2 group below for after-meal; fCopyPSD2018 puts these
    ''' into columns 4-7 of myArr or myArr2.
    ''' </summary>
    Private fResultFC2 As Single() = New Single(3) {}
    Private fResultFC3 As Single() = New Single(3) {}
    Private fResultFC4 As Single() = New Single(3) {}

    Private fResultFC12 As Single() = New Single(3) {}
    Private fResultFC22 As Single() = New Single(3) {}
    Private fResultFC32 As Single() = New Single(3) {}
    Private fResultFC42 As Single() = New Single(3) {}

    ''' <summary>
    ''' Status codes from GetRundspData2018: index ch*2 is before-meal and ch*2+1 is after-meal for
    ''' zero-based channel ch. Load sets all to -1 (not run), ProErrorInfo2018 reports 0 as an
    ''' error, and only 1 is copied and drawn.
    ''' </summary>
    Private bdanalysis As Integer() = New Integer(7) {}
    ''' <summary>
    ''' Shared pen coordinates; after a draw pass X ends at the right end of the last row, and the
    ''' axis and tick spacing are measured from that position.
    ''' </summary>
    Private X As Single
    Private X2 As Single
    Private X3 As Single
    Private X4 As Single
    Private Y As Single
    Private Y2 As Single
    Private Y3 As Single
    Private Y4 As Single
    ''' <summary>
    ''' Vertical step in pixels between successive stacked spectrum rows (Load sets 4).
    ''' </summary>
    Dim idir As Single
    Dim iDatafliter As Single
    ''' <summary>
    ''' Scale factors: ampY multiplies each sample into pixels (Load sets 3); ampX is the horizontal
    ''' step per sample point (Load sets 1).
    ''' </summary>
    Private ampY As Single
    Private ampX As Single
    Private xBnum As Single
    Private yBnum As Single
    Private xWidth As Single
    Private yHeight As Single
    ''' <summary>
    ''' Vertical offset of the whole stack; DrawLineToPicturebox may change it, and because it is a
    ''' field the new value carries over to later channels and later redraws.
    ''' </summary>
    Private iMove As Integer = 60
    Dim r_pen As System.Drawing.Pen
    Private instfrmRundspReport As frmRundsp
    Dim tt As Integer = 0
    ''' <summary>
    ''' False when the user chose to keep the stored analysis; Shown then closes the window at once.
    ''' </summary>
    Dim afresh_analyse As Boolean = True
    Dim clsFFT As New MedFFT.MedFFT

    Private pmax_data As Single
    Private pmin_data As Single
    ''' <summary>
    ''' Filled by InitPdsfftAnalysisData: the plain names for the segment from 0 to
    ''' BeforeEatDataIndex, the _after names for the segment from BeforeEatDataIndex to
    ''' r_DisplayDataIndex, per channel.
    ''' </summary>
    Private pds As Single()
    Private pfds As Single()
    Private pfds_after As Single()
    Private pfds2 As Single()
    Private pfds2_after As Single()
    Private pfds3 As Single()
    Private pfds3_after As Single()
    Private pfds4 As Single()
    Private pfds4_after As Single()
    Private pfs As Single()
    Private pfs_after As Single()
    Private pfs2 As Single()
    Private pfs2_after As Single()
    Private pfs3 As Single()
    Private pfs3_after As Single()
    Private pfs4 As Single()
    Private pfs4_after As Single()
    Dim _rectDsp(4) As Rectangle
    ''' <summary>
    ''' Mean absolute amplitude per channel from GetDataAverage; a channel must exceed iAverageMin
    ''' to be analysed, drawn or searched for a peak.
    ''' </summary>
    Private averages(3) As Double

    Public Sub New()
        InitializeComponent()
        ' Shown and Tick are wired here rather than by Handles clauses; Load is still bound
        ' through Handles.
        AddHandler Me.Shown, AddressOf frmRundsp_Shown
        AddHandler Timer1.Tick, AddressOf Timer1_Tick
    End Sub

    ''' <summary>
    ''' When the user kept the stored analysis (afresh_analyse False) there is nothing to draw
    ''' and the window closes. A fresh analysis is stored under option_ID with its power ratios,
    ''' so the periodogram, the result report and the conclusion can read it back.
    ''' </summary>
    Private Sub frmRundsp_Shown(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not afresh_analyse Then
            Me.Close()
            Exit Sub
        End If
        ' Reached with bfileInput False when bViewSigal was off or the analysis failed, in which
        ' case no peaks exist to compare.
        If Not bfileInput Then Exit Sub
        For ch As Integer = 0 To 3
            ' Power ratio rounded to hundredths: `\ 1` turns the percentage into a whole number
            ' before the division by 100. Example: after 2.47, before 1.3 gives 190, so RP is 1.9.
            If BeforeEat_ds(ch) <> 0 Then
                RP(ch) = (AfterEat_ds(ch) / BeforeEat_ds(ch) * 100 \ 1) / 100
            Else
                ' A zero before-meal peak covers channels that were skipped (GetMAX_CPM leaves
                ' them at 0) and avoids a division by zero.
                RP(ch) = 0
            End If
        Next
        instclsPublic.AnalyseDataStorage()
    End Sub

    ''' <summary>
    ''' Draws the four channels' running spectra into gbmp, one quadrant each in channel order
    ''' (the quadrants PictureSaveToDatabase crops: x from 110, y from 60, rect_w \ 2 by
    ''' rect_h \ 2), and copies it onto PictureBox1. A channel whose before-meal analysis did not
    ''' succeed leaves its quadrant empty.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The chart is drawn once into each new gbmp (Load and Resize make one); later ticks only
        ' copy it onto PictureBox1, so its fonts are not made anew ten times a second.
        If gbmp IsNot gbmpDrawn Then
            gbmpDrawn = gbmp
            g = Graphics.FromImage(gbmp)
            g.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
            g.SmoothingMode = Drawing2D.SmoothingMode.HighSpeed
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
            g.FillRectangle(Brushes.White, New Rectangle(0, 0, gbmp.Width, gbmp.Height))
            ' Y4 is read again by DrawLineToPicturebox to place the frequency caption near the
            ' bottom of the picture.
            Y4 = PictureBox1.Height - 10
            For i As Integer = 0 To 3
                ' Only a before-meal status of 1 draws; the after-meal stack is drawn inside the
                ' same call when present.
                If bdanalysis(i * 2) <> 1 Then Continue For
                ' The lowest line's baseline lies 10 px below y_input; it is kept 10 px inside the
                ' quadrant's bottom edge.
                Dim x_input As Integer = 110 + (i Mod 2) * (rect_w \ 2)
                Dim y_input As Integer = 60 + (i \ 2 + 1) * (rect_h \ 2) - 20
                Dim bDrawn As Boolean
                Select Case i
                    Case 0
                        bDrawn = DrawLineToPicturebox(1, strArray1, strArray5, strArrayResult, g, x_input, y_input)
                    Case 1
                        bDrawn = DrawLineToPicturebox(2, strArray2, strArray6, strArrayResult1, g, x_input, y_input)
                    Case 2
                        bDrawn = DrawLineToPicturebox(3, strArray3, strArray7, strArrayResult2, g, x_input, y_input)
                    Case Else
                        bDrawn = DrawLineToPicturebox(4, strArray4, strArray8, strArrayResult3, g, x_input, y_input)
                End Select
                ' On failure DrawLineToPicturebox has already stopped the timer and shown a
                ' message, so the remaining channels are not attempted.
                If Not bDrawn Then Exit For
            Next
            g.Dispose()
        End If
        ' Painted straight onto the control, so anything that repaints PictureBox1 can wipe it;
        ' the next tick copies gbmp again.
        Using pg As Graphics = PictureBox1.CreateGraphics
            pg.DrawImage(gbmp, 0, 0)
        End Using
    End Sub

    ''' <summary>
    ''' Computes spectra for the display channel and, per eligible channel, for the before-meal and
    ''' after-meal segments. It also fills averages, which fAnalysisRundsp2018 and GetMAX_CPM depend
    ''' on, so it must run before them.
    ''' </summary>
    Private Sub InitPdsfftAnalysisData()
        '初试化一个通道的数据
        Dim pData() As Single
        instclsPublic = New clsPublic
        instclsFir = New clsFIR
        ' The FIR parameters are read and the channel filters run before any spectrum is taken
        ' below.
        instclsPublic.ReadFirParameter()
        instclsFir.GetAllChannelFilterSingal()
        Dim iChannel_Display As Integer = 0
        '取分析通道
        Dim index1 As Integer = 0
        ' Picks the first selected channel for display; if none is selected, iChannel_Display
        ' stays 0.
        Do
            If bChannelSelectedSample(index1) Then
                iChannel_Display = index1

                Exit Do
            End If
            index1 += 1
        Loop Until index1 > 3

        Dim iDataCount As Integer = r_DisplayData.GetLength(1)
        ' VB array bounds make this iDataCount + 1 elements, so the last element stays 0.
        Dim DisplayData(iDataCount) As Single

        For i = 0 To iDataCount - 1
            DisplayData(i) = r_DisplayData(iChannel_Display, i)
        Next

        instclsPublic.GetDspSignal(DisplayData, r_DisplayDataIndex, ds, fs, max_data, min_data, 0) '这就获取了归一化数据

        '变量初始化

        Dim iChannel As Integer
        For iChannel = 0 To 3
            ' Averages are computed for all four channels, whatever their selection, because later
            ' gates index every slot.
            averages(iChannel) = GetDataAverage(iChannel)
            Select Case iChannel + 1
                Case 1
                    If bChannelSelectedSample(0) And AnalyseChannel(0) And averages(0) > iAverageMin Then
                        ' pData is reused: it first holds the segment from 0 to
                        ' BeforeEatDataIndex, then the segment from BeforeEatDataIndex to
                        ' r_DisplayDataIndex; the length passed to GetDspSignal is end minus
                        ' start.
                        instclsPublic.getAnalysisSignal(pSignal, 0, BeforeEatDataIndex, pData, iChannel)
                        instclsPublic.GetDspSignal(pData, BeforeEatDataIndex, pfds, pfs, pmax_data, pmin_data, 0) '这就获取了归一化数据
                        instclsPublic.getAnalysisSignal(pSignal, BeforeEatDataIndex, r_DisplayDataIndex, pData, iChannel)
                        instclsPublic.GetDspSignal(pData, r_DisplayDataIndex - BeforeEatDataIndex, pfds_after, pfs_after, pmax_data, pmin_data, 0)
                    End If

                Case 2
                    If bChannelSelectedSample(1) And AnalyseChannel(1) And averages(1) > iAverageMin Then
                        instclsPublic.getAnalysisSignal(pSignal, 0, BeforeEatDataIndex, pData, iChannel)
                        instclsPublic.GetDspSignal(pData, BeforeEatDataIndex, pfds2, pfs2, pmax_data, pmin_data, 0) '这就获取了归一化数据
                        instclsPublic.getAnalysisSignal(pSignal, BeforeEatDataIndex, r_DisplayDataIndex, pData, iChannel)
                        instclsPublic.GetDspSignal(pData, r_DisplayDataIndex - BeforeEatDataIndex, pfds2_after, pfs2_after, pmax_data, pmin_data, 0)
                    End If

                Case 3
                    If bChannelSelectedSample(2) And AnalyseChannel(2) And averages(2) > iAverageMin Then
                        instclsPublic.getAnalysisSignal(pSignal, 0, BeforeEatDataIndex, pData, iChannel)
                        instclsPublic.GetDspSignal(pData, BeforeEatDataIndex, pfds3, pfs3, pmax_data, pmin_data, 0)
                        instclsPublic.getAnalysisSignal(pSignal, BeforeEatDataIndex, r_DisplayDataIndex, pData, iChannel)
                        instclsPublic.GetDspSignal(pData, r_DisplayDataIndex - BeforeEatDataIndex, pfds3_after, pfs3_after, pmax_data, pmin_data, 0)
                    End If

                Case 4
                    If bChannelSelectedSample(3) And AnalyseChannel(3) And averages(3) > iAverageMin Then
                        instclsPublic.getAnalysisSignal(pSignal, 0, BeforeEatDataIndex, pData, iChannel)
                        instclsPublic.GetDspSignal(pData, BeforeEatDataIndex, pfds4, pfs4, pmax_data, pmin_data, 0)
                        instclsPublic.getAnalysisSignal(pSignal, BeforeEatDataIndex, r_DisplayDataIndex, pData, iChannel)
                        instclsPublic.GetDspSignal(pData, r_DisplayDataIndex - BeforeEatDataIndex, pfds4_after, pfs4_after, pmax_data, pmin_data, 0)
                    End If
            End Select
        Next 'iChannel
    End Sub

    ''' <summary>
    ''' Sets up drawing state and reads the parameter files, then runs the analysis pipeline and
    ''' starts the timer only when every analysed segment succeeded.
    ''' </summary>
    Private Sub frmRundsp_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim szInformation As String
        ' Double buffering and user painting reduce flicker when the form redraws while maximised.
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.Opaque, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        WindowState = FormWindowState.Maximized
        Me.DoubleBuffered = True
        ' Example: a 1200 x 870 PictureBox gives rect_w 1000 and rect_h 800, so each channel
        ' quadrant is 500 x 400.
        gbmp = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        rect_w = PictureBox1.Width - 200
        rect_h = PictureBox1.Height - 70
        rect_x = 100
        rect_y = 50

        '初始化分析结果
        For j = 0 To 7
            ' -1 marks every segment as not run, so ProErrorInfo2018 and Timer1_Tick skip segments
            ' that fAnalysisRundsp2018 never reaches.
            bdanalysis(j) = -1
        Next j

        ampY = 3
        ampX = 1
        X = 50
        idir = 4
        xWidth = PictureBox1.Width
        yHeight = PictureBox1.Height

        xBnum = 1
        yBnum = 1
        r_pen = New Pen(Color.Silver, 20)

        ' Warns about channels excluded by AnalyseChannel; the message is empty, and no box
        ' appears, when all four take part.
        szInformation = fShowInformation()
        If szInformation <> "" Then
            MsgBox(szInformation)
        End If

        ' Must precede the analysis because btmpdisplay gates fAnalysisRundsp2018,
        ' ProErrorInfo2018 and GetMAX_CPM.
        InitAnalysisChannel()
        ' When bViewSigal is False nothing is analysed, the timer never starts and bfileInput
        ' stays False.
        If bViewSigal Then
            '不是重采样分析（动态分析）
            Dim objDonotReAnalyse As New clsPublic
            Dim szSearchSQL As String = ""
            Dim t_int As Integer = 0
            ' Single quotes in option_ID are doubled so the value stays inside the SQL string
            ' literal.
            szSearchSQL = "select * from AnalyseData where 操作编号='" & Replace(option_ID, "'", "''") & "'"
            oleDbReader = objDonotReAnalyse.DataReader(oleDbConnection1, szSearchSQL)
            ' A stored analysis for this operation exists; answering No leaves afresh_analyse
            ' False, and Shown closes the window.
            If oleDbReader.Read Then
                If MessageBox.Show("分析数据已存在，是否重新分析！", "信息提示", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
                    afresh_analyse = False
                    Exit Sub
                End If
            End If
            ' The file holds five lines in fixed order: filter type, window type and filter order
            ' as integers, then two Single values for m_dblWl and m_dblWh.
            If IO.File.Exists(Application.StartupPath & "/MedIni/FirParameter") Then
                Dim reader1 As IO.StreamReader = IO.File.OpenText(Application.StartupPath & "/MedIni/FirParameter")
                m_nFilterType = CInt(reader1.ReadLine())
                m_nWindowType = CInt(reader1.ReadLine())
                m_nFilterOrder = CInt(reader1.ReadLine())
                m_dblWl = CSng(reader1.ReadLine())
                m_dblWh = CSng(reader1.ReadLine())
                reader1.Close()
            End If

            ' Sections are read only after their marker line matches; a marker read that does not
            ' match is still consumed, so the lines after it are read in the wrong place.
            If IO.File.Exists(Application.StartupPath & "/MedIni/SignalParameter") Then
                Dim reader As IO.StreamReader = IO.File.OpenText(Application.StartupPath & "/MedIni/SignalParameter")

                If reader.ReadLine = "ChannelNumber" Then
                    ChannelNumber = reader.ReadLine
                End If

                If reader.ReadLine = "ChannelStatue" Then
                    Dim i As Integer
                    Dim bstmp As String
                    For i = 0 To 3
                        bstmp = reader.ReadLine
                        ' Only the exact texts "true" or "True" enable a channel; any other line,
                        ' including an empty one, disables it.
                        If bstmp = "true" Or bstmp = "True" Then
                            bChannelStatue(i) = True
                        Else
                            bChannelStatue(i) = False
                        End If

                    Next

                    If reader.ReadLine = "BeforeEat" Then
                        Dim bRun As String
                        bRun = reader.ReadLine
                        If bRun = "True" Or bRun = "true" Then
                            BeforeEat.brun = True
                        Else
                            BeforeEat.brun = False
                        End If
                        BeforeEat.bacquisition = reader.ReadLine
                    End If
                    If reader.ReadLine = "AfterEat" Then
                        Dim bRun As String
                        bRun = reader.ReadLine
                        If bRun = "True" Or bRun = "true" Then
                            AfterEat.brun = True
                        Else
                            AfterEat.brun = False
                        End If
                        AfterEat.bacquisition = reader.ReadLine
                    End If

                    FIR_PSD_bool = reader.ReadLine
                    ' When the file ends before this line, the amplitude threshold defaults to 30;
                    ' if the file or its ChannelStatue section is missing, iAverageMin keeps its
                    ' earlier value.
                    If Not reader.EndOfStream Then
                        iAverageMin = reader.ReadLine
                    Else
                        iAverageMin = 30
                    End If

                End If
                reader.Close()
            End If

            ' Order matters: spectra and averages first, then the per-segment analysis that sets
            ' bdanalysis, then the copy and check step.
            InitPdsfftAnalysisData()

            fAnalysisRundsp2018()

            Dim bResult As Boolean = False
            Dim szErrInfo As String = ""
            bResult = ProErrorInfo2018(szErrInfo)

            If Not bResult Then
                ' szErrInfo lists zero-based channel indexes with before-meal or after-meal
                ' labels, built by ProErrorInfo2018.
                MsgBox("第" + szErrInfo + "分析出错，请先人工干扰处理后再做分析！")
                Me.Close()

            Else
                ' Fills the BeforeEat and AfterEat peak values that Shown divides once Load has
                ' returned; its return value is not checked.
                GetMAX_CPM()
                Timer1.Interval = 100
                Timer1.Enabled = True
                bfileInput = True
                bAnalysisData = True
                bxy = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' For each channel enabled in both AnalyseChannel and btmpdisplay, checks the before status
    ''' (index i*2) and after status (index i*2+1). A 0 appends a label with the zero-based channel,
    ''' a 1 copies the results into the string arrays and into myArr or myArr2, and -1 is passed
    ''' over silently. Returns True only when no label was added; for example, a failed after-meal
    ''' segment on channel 2 yields "1通道餐后," and False.
    ''' </summary>
    Private Function ProErrorInfo2018(ByRef szErrorInfo As String) As Boolean
        szErrorInfo = ""
        For i = 0 To 3
            '--------------餐前---------------
            If (AnalyseChannel(i) And btmpdisplay(i)) Then
                Dim ii As Integer = i * 2
                If (bdanalysis(ii) = 0) Then
                    szErrorInfo = szErrorInfo & i.ToString & "通道餐前,"
                ElseIf bdanalysis(ii) = 1 Then
                    Select Case i + 1
                        Case 1
                            fCopyArray(fArray1, strArray1)
                            fCopyPSD2018(1, i, fNormalP1, fResultFC1)
                        Case 2
                            fCopyArray(fArray2, strArray2)
                            fCopyPSD2018(1, i, fNormalP2, fResultFC2)
                        Case 3
                            fCopyArray(fArray3, strArray3)
                            fCopyPSD2018(1, i, fNormalP3, fResultFC3)
                        Case 4
                            fCopyArray(fArray4, strArray4)
                            fCopyPSD2018(1, i, fNormalP4, fResultFC4)
                    End Select
                End If
                '--------------餐后---------------
                If (bdanalysis(ii + 1) = 0) Then
                    szErrorInfo = szErrorInfo & i.ToString & "通道餐后,"
                ElseIf bdanalysis(ii + 1) = 1 Then
                    Select Case i + 1
                        Case 1
                            fCopyArray(fArray12, strArray5)
                            fCopyPSD2018(2, i, fNormalP12, fResultFC12)
                        Case 2
                            fCopyArray(fArray22, strArray6)
                            fCopyPSD2018(2, i, fNormalP22, fResultFC22)
                        Case 3
                            fCopyArray(fArray32, strArray7)
                            fCopyPSD2018(2, i, fNormalP32, fResultFC32)
                        Case 4
                            fCopyArray(fArray42, strArray8)
                            fCopyPSD2018(2, i, fNormalP42, fResultFC42)
                    End Select
                End If

            End If
        Next

        If szErrorInfo = "" Then
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' ByRef is needed because ReDim swaps in a new array, which the caller's field would not
    ''' otherwise see. The result has one extra slot: element 0 stays empty and sArray(j) lands in
    ''' element j + 1, which is why DrawLineToPicturebox reads headers from 1 and samples from 9.
    ''' </summary>
    Private Sub fCopyArray(ByVal sArray As Single(), ByRef dArray As String())
        Dim lg As Integer
        lg = sArray.Length
        ReDim dArray(lg)
        Dim j As Integer
        For j = 0 To lg - 1
            dArray(j + 1) = Val(sArray(j).ToString)
        Next
    End Sub

    ''' <summary>
    ''' n = 1 writes the channel's row of myArr and n = 2 its row of myArr2, with fpsd in columns
    ''' 0-3 and fpic in columns 4-7; any other n writes nothing. Errors are shown in a box and not
    ''' passed on.
    ''' </summary>
    Private Sub fCopyPSD2018(ByVal n As Integer, ByVal iChannel As Integer, ByVal fpsd As Single(), ByVal fpic As Single())
        Try
            Select Case n
                Case 1
                    For i = 0 To 3
                        myArr(iChannel, i) = fpsd(i).ToString
                        myArr(iChannel, 4 + i) = fpic(i).ToString
                    Next
                Case 2
                    For i = 0 To 3
                        myArr2(iChannel, i) = fpsd(i).ToString
                        myArr2(iChannel, 4 + i) = fpic(i).ToString
                    Next
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.StackTrace.ToString & Chr(13) & ex.Message.ToString, "fCopyPSD2018_Error")
        End Try
    End Sub

    ''' <summary>
    ''' Runs GetRundspData2018 for each channel that passes all four gates, always on the segment
    ''' from 0 to BeforeEatDataIndex. It also covers BeforeEatDataIndex to AfterEatDataIndex only
    ''' when AfterEatDataIndex exceeds 1200, the same limit GetMAX_CPM uses before it warns that the
    ''' after-meal recording is too short. Channels that fail the gates keep status -1.
    ''' </summary>
    Private Sub fAnalysisRundsp2018()
        Dim iMinPoint As Integer = 1200
        For i = 0 To 3
            If AnalyseChannel(i) And bChannelSelectedSample(i) And btmpdisplay(i) And averages(i) > iAverageMin Then

                Select Case i + 1
                    Case 1
                        If AfterEatDataIndex > iMinPoint Then
                            bdanalysis(0) = instclsPublic.GetRundspData2018(1, fArray1, fNormalP1, fResultFC1, 0, BeforeEatDataIndex)
                            bdanalysis(0) = instclsPublic.GetRundspData2018(1, fArray1, fNormalP1, fResultFC1, 0, BeforeEatDataIndex)
                            bdanalysis(1) = instclsPublic.GetRundspData2018(1, fArray12, fNormalP12, fResultFC12, BeforeEatDataIndex, AfterEatDataIndex)
                        Else
                            bdanalysis(0) = instclsPublic.GetRundspData2018(1, fArray1, fNormalP1, fResultFC1, 0, BeforeEatDataIndex)
                        End If
                    Case 2
                        If AfterEatDataIndex > iMinPoint Then
                            bdanalysis(2) = instclsPublic.GetRundspData2018(2, fArray2, fNormalP2, fResultFC2, 0, BeforeEatDataIndex)
                            bdanalysis(3) = instclsPublic.GetRundspData2018(2, fArray22, fNormalP22, fResultFC22, BeforeEatDataIndex, AfterEatDataIndex)
                        Else
                            bdanalysis(2) = instclsPublic.GetRundspData2018(2, fArray2, fNormalP2, fResultFC2, 0, BeforeEatDataIndex)
                        End If
                    Case 3
                        If AfterEatDataIndex > iMinPoint Then
                            bdanalysis(4) = instclsPublic.GetRundspData2018(3, fArray3, fNormalP3, fResultFC3, 0, BeforeEatDataIndex)
                            bdanalysis(5) = instclsPublic.GetRundspData2018(3, fArray32, fNormalP32, fResultFC32, BeforeEatDataIndex, AfterEatDataIndex)
                        Else
                            bdanalysis(4) = instclsPublic.GetRundspData2018(3, fArray3, fNormalP3, fResultFC3, 0, BeforeEatDataIndex)
                        End If
                    Case 4
                        If AfterEatDataIndex > iMinPoint Then
                            bdanalysis(6) = instclsPublic.GetRundspData2018(4, fArray4, fNormalP4, fResultFC4, 0, BeforeEatDataIndex)
                            bdanalysis(7) = instclsPublic.GetRundspData2018(4, fArray42, fNormalP42, fResultFC42, BeforeEatDataIndex, AfterEatDataIndex)
                        Else
                            bdanalysis(6) = instclsPublic.GetRundspData2018(4, fArray4, fNormalP4, fResultFC4, 0, BeforeEatDataIndex)
                        End If
                End Select

            End If
        Next
    End Sub


    ''' <summary>
    ''' Draws one channel into the quadrant at x_input/y_input: a blue stack for the before-meal
    ''' rows, a red stack for the after-meal rows, a numbered axis, and a translucent band over the
    ''' channel's normal range. Returns False after reporting any failure, which ends Timer1_Tick's
    ''' channel loop.
    ''' </summary>
    Private Function DrawLineToPicturebox(ByVal iChannel As Integer, ByVal strArray() As String, ByVal strArray0() As String, ByVal str() As String, ByVal obj As Graphics, ByVal x_input As Integer, ByVal y_input As Integer) As Boolean
        Dim p_fre1 As Integer
        Dim p_2 As Integer
        Dim p_fb2 As Integer
        Dim fPara3 As Single
        Dim p_fre2 As Single
        Dim fPara5 As Single
        Dim fPara6 As Single
        Dim fPara7 As Single
        Dim fPara8 As Single
        Dim x_cpm2 As Integer
        Dim x_cpm4 As Integer
        Try
            ' When both segments exist, each header value except the row counts takes the larger
            ' of the before and after values, so both stacks share one row width and one axis.
            ' Example: 128 versus 120 points per row gives p_fre1 128.
            If AfterEatDataIndex > 0 And averages(iChannel - 1) > iAverageMin Then
                If CInt(strArray(1)) > CInt(strArray0(1)) Then
                    p_fre1 = CInt(strArray(1))
                Else
                    p_fre1 = CInt(strArray0(1))
                End If
                p_2 = CInt(strArray(2))
                p_fb2 = CInt(strArray0(2))
                If CInt(strArray(3)) > CInt(strArray0(3)) Then
                    fPara3 = CInt(strArray(3))
                Else
                    fPara3 = CInt(strArray0(3))
                End If
                If CInt(strArray(4)) > CInt(strArray0(4)) Then
                    p_fre2 = CInt(strArray(4))
                Else
                    p_fre2 = CInt(strArray0(4))
                End If
                If CInt(strArray(5)) > CInt(strArray0(5)) Then
                    fPara5 = CInt(strArray(5))
                Else
                    fPara5 = CInt(strArray0(5))
                End If
                If CInt(strArray(6)) > CInt(strArray0(6)) Then
                    fPara6 = CInt(strArray(6))
                Else
                    fPara6 = CInt(strArray0(6))
                End If
                If CInt(strArray(7)) > CInt(strArray0(7)) Then
                    fPara7 = CInt(strArray(7))
                Else
                    fPara7 = CInt(strArray0(7))
                End If
                If CInt(strArray(8)) > CInt(strArray0(8)) Then
                    fPara8 = CInt(strArray(8))
                Else
                    fPara8 = CInt(strArray0(8))
                End If
            Else
                p_fre1 = strArray(1)
                p_2 = strArray(2)
                fPara3 = strArray(3)
                p_fre2 = strArray(4)
                fPara5 = strArray(5)
                fPara6 = strArray(6)
                fPara7 = strArray(7)
                fPara8 = strArray(8)
            End If
            Dim ampr As Integer = 1000
            Y = y_input
            Dim ampcount As Single = 1000
            '---------Y坐标------------------
            For j As Integer = 10 To strArray.Length - 2
                If Not instclsPublic.isNumbericValue(strArray(j)) Then
                    strArray(j) = strArray(j - 1)
                End If
                Try
                    If ampcount >= CSng(strArray(j)) * ampY Then
                        ampcount = CSng(strArray(j)) * ampY
                    End If
                Catch ex As Exception
                    strArray(j) = strArray(j - 1)
                End Try
            Next

            Dim p_base As Integer = Y - (60 + ampcount)
            ' Example: iMove 60 and ampcount 36 set iMove to 46; iMove 60 and ampcount 55 set it
            ' to 65.
            If iMove > ampcount Then
                iMove = ampcount + 10
            End If
            '----------------
            Dim x_begin As Integer = x_input
            '--------------
            Dim y_base As Integer
            Dim r_pen As System.Drawing.Pen = New System.Drawing.Pen(Color.FromArgb(0, 0, 255), 1)

            ' Row j's baseline is Y + iMove - idir*j, so each row sits 4 px above the previous
            ' one. Point i of row j is element j*p_fre1 + i + 9, scaled by ampY and drawn upward.
            ' Example: with p_fre1 128, row 2 starts at element 265.
            For j = 0 To p_2 - 1
                X = x_begin

                For i = 0 To p_fre1 - 2
                    obj.DrawLine(r_pen, X, Y + iMove - idir * j - CInt(strArray(j * p_fre1 + i + 9) * ampY), X + ampX, Y + iMove - idir * j - CInt(strArray(j * p_fre1 + i + 9 + 1) * ampY))
                    ' After the loops, y_base is the baseline of the last blue row, and the red
                    ' stack starts one idir step above it.
                    y_base = Y + iMove - idir * j
                    If i = 0 Then
                        If ampr > CInt(strArray(j * p_fre1 + i + 9) * ampY) Then
                            ampr = CInt(strArray(j * p_fre1 + i + 9) * ampY)
                        End If
                    End If
                    X = X + ampX
                Next
            Next

            ' The after-meal rows use the same p_fre1 and x_begin, so each red row lines up
            ' horizontally with the blue rows below it.
            If AfterEatDataIndex > 0 Then
                r_pen = New System.Drawing.Pen(Color.FromArgb(255, 0, 0), 1)
                For j = 0 To p_fb2 - 1
                    X = x_begin
                    For i = 0 To p_fre1 - 2
                        obj.DrawLine(r_pen, X, y_base - idir * (j + 1) - CInt(strArray0(j * p_fre1 + i + 9) * ampY), X + ampX, y_base - idir * (j + 1) - CInt(strArray0(j * p_fre1 + i + 9 + 1) * ampY))
                        X = X + ampX

                    Next
                Next
            End If

            ' Pixel gap between axis ticks. X ends at x_begin + (p_fre1 - 1)*ampX, so with 128
            ' points, ampX 1 and 12 ticks, sor is 126 / 12 = 10.5.
            Dim sor As Single = (X - ampX - x_begin) / p_fre2
            r_pen = New System.Drawing.Pen(Color.Black, 2)
            Dim k As Integer = x_begin
            Dim numd As Integer = 20
            ' The axis line sits numd (20) px above Y, under the lowest blue row.
            obj.DrawLine(r_pen, x_begin, Y - numd, X - ampX, Y - numd)
            r_pen = New System.Drawing.Pen(Color.Green, 1)
            ' Tick p is labelled with the number p and placed at k + p*sor; the x positions of
            ' ticks 2 and 4 are kept to locate the normal band below.
            For p = 0 To p_fre2
                obj.DrawLine(r_pen, k + CInt(p * sor), Y - numd - 3, k + CInt(p * sor), Y - numd)
                obj.DrawString(p.ToString, New Font(Me.Font.FontFamily, 10, Me.Font.Style Xor FontStyle.Bold), Brushes.Black, k + CInt(p * sor), Y - numd + 5)

                If p = 2 Then
                    x_cpm2 = k + CInt(p * sor)
                End If
                If p = 4 Then
                    x_cpm4 = k + CInt(p * sor)
                End If
                ' With exactly 12 ticks, the unit label sits one tick past the last tick.
                If p_fre2 = 12 Then
                    obj.DrawString("CPM", New Font(Me.Font.FontFamily, 10, Me.Font.Style Xor FontStyle.Bold), Brushes.Black, k + CInt(13 * sor), Y - numd + 5)
                End If
            Next

            ' chr is the pixel width of one tenth of a unit between ticks 2 and 4. A frequency f
            ' maps to x_cpm2 + chr*(f - 2)*10. Example with sor 10.5: x_cpm2 is x_begin + 21 and
            ' chr 1.05, so f 2.5 lands near x_begin + 26.
            Dim chr As Single = (x_cpm4 - x_cpm2) / 20
            Dim left_sel As Integer
            Dim light_sel As Integer
            Dim f_left_hz As Single
            Dim f_light_hz As Single
            Dim f_hz As Single
            instclsPublic.SetHzRange(iChannel, f_left_hz, f_light_hz, f_hz)
            left_sel = x_cpm2 + chr * ((f_left_hz - 2) * 10)
            light_sel = x_cpm2 + chr * ((f_light_hz - 2) * 10)
            Dim brush As New SolidBrush(Color.FromArgb(125, Color.Aqua))
            ' The band rises from just above the axis by rect_h \ 2 - 20 px and is drawn with
            ' alpha 125, so the spectrum lines stay visible through it.
            obj.FillRectangle(brush, New Rectangle(left_sel, Y - numd - 3 - rect_h \ 2 + 20, light_sel - left_sel, rect_h \ 2 - 20))
            r_pen = New System.Drawing.Pen(Color.Black, 1)
            ' The caption's y comes from Y4, which Timer1_Tick sets from the PictureBox height
            ' rather than from y_input, so every channel writes it on the same row near the
            ' bottom.
            obj.DrawString("FREQUENCY(cycles/minute)", New Font(Me.Font.FontFamily, 10, Me.Font.Style Xor FontStyle.Bold), Brushes.Black, k + x_begin, Y4 - 35)
            Return True
        Catch ex As Exception
            Timer1.Enabled = False
            Dim strError As String
            strError = "第" + iChannel.ToString + "通道分析出错，请浏览数据手工删除杂波！"
            MessageBox.Show(strError, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Draws one result four times at fixed places: columns at x 130 and 130 + rect_w \ 2, rows at
    ''' Y2 (rect_h \ 2 above Y4) and Y4. Each copy gets its own green axis and ticks. Header values
    ''' convert implicitly and there is no Try, so a bad value throws to the caller.
    ''' </summary>
    Private Sub DrawLineToPicturebox(ByVal strArray() As String, ByVal str() As String, ByVal obj As Graphics)
        Dim p_fre1 As Integer = strArray(1)
        Dim p_fre2 As Integer = strArray(2)
        Dim fPara3 As Single = strArray(3)
        Dim p_fe2 As Single = strArray(4)
        Dim fPara5 As Single = strArray(5)
        Dim fPara6 As Single = strArray(6)
        Dim fPara7 As Single = strArray(7)
        Dim fPara8 As Single = strArray(8)
        Dim p_begin As Integer
        Dim p_end As Integer
        Dim p_base As Integer
        Dim ampr As Integer = 1000
        Dim ampcount As Single
        Y4 = PictureBox1.Height - 10
        Y2 = Y4 - rect_h \ 2
        Y = Y2
        Y3 = Y4
        ampcount = 1000
        '---------Y坐标------------------
        For j As Integer = 10 To strArray.Length - 2
            If ampcount >= CSng(strArray(j)) * ampY Then
                ampcount = CSng(strArray(j)) * ampY
            End If
        Next

        p_base = Y - (60 + ampcount)
        p_begin = 130 + rect_w \ 2
        p_end = 130
        '----------------
        Dim x_left As Integer = p_end
        Dim x_right As Integer = p_begin
        Dim r_pen As System.Drawing.Pen = New System.Drawing.Pen(Color.FromArgb(0, 0, 255), 1)
        For j = 0 To p_fre2 - 1
            X = x_left
            X2 = x_right
            X3 = X
            X4 = X2
            For i = 0 To p_fre1 - 2
                obj.DrawLine(r_pen, X, Y - 90 - idir * j - CInt(strArray(j * p_fre1 + i + 9) * ampY) + iMove, X + ampX, Y - 90 - idir * j - CInt(strArray(j * p_fre1 + i + 9 + 1) * ampY) + iMove)
                obj.DrawLine(r_pen, X2, Y2 - 90 - idir * j - CInt(strArray(j * p_fre1 + i + 9) * ampY) + iMove, X2 + ampX, Y2 - 90 - idir * j - CInt(strArray(j * p_fre1 + i + 9 + 1) * ampY) + iMove)
                obj.DrawLine(r_pen, X3, Y3 - 90 - idir * j - CInt(strArray(j * p_fre1 + i + 9) * ampY) + iMove, X3 + ampX, Y3 - 90 - idir * j - CInt(strArray(j * p_fre1 + i + 9 + 1) * ampY) + iMove)
                obj.DrawLine(r_pen, X4, Y4 - 90 - idir * j - CInt(strArray(j * p_fre1 + i + 9) * ampY) + iMove, X4 + ampX, Y4 - 90 - idir * j - CInt(strArray(j * p_fre1 + i + 9 + 1) * ampY) + iMove)
                If i = 0 Then
                    If ampr > CInt(strArray(j * p_fre1 + i + 9) * ampY) Then
                        ampr = CInt(strArray(j * p_fre1 + i + 9) * ampY)
                    End If
                End If
                X4 = X4 + ampX
                X3 = X3 + ampX
                X2 = X2 + ampX
                X = X + ampX
            Next
        Next

        ' All four copies advance by the same number of points, so the four tick spacings come out
        ' equal; each is measured from its own starting x.
        Dim sor_4 As Single = (X4 - ampX - p_begin) / p_fe2
        Dim sor_3 As Single = (X3 - ampX - p_end) / p_fe2
        Dim sor_2 As Single = (X2 - ampX - x_right) / p_fe2
        Dim sor_1 As Single = (X - ampX - x_left) / p_fe2
        r_pen = New System.Drawing.Pen(Color.Green, 2)
        Dim x_1 As Integer = x_left
        Dim x_2 As Integer = x_right
        Dim x_3 As Integer = p_end
        Dim x_4 As Integer = p_begin
        ' Axis lines sit 50 px above each copy's base Y, and ticks run from 53 to 50 px above it.
        obj.DrawLine(r_pen, x_left, Y - 50, X - ampX, Y - 50)
        obj.DrawLine(r_pen, x_right, Y2 - 50, X2 - ampX, Y2 - 50)
        obj.DrawLine(r_pen, p_end, Y3 - 50, X3 - ampX, Y3 - 50)
        obj.DrawLine(r_pen, p_begin, Y4 - 50, X4 - ampX, Y4 - 50)
        r_pen = New System.Drawing.Pen(Color.Green, 1)
        Dim p As Integer
        For p = 0 To p_fe2
            obj.DrawLine(r_pen, x_1 + CInt(p * sor_1), Y - 53, x_1 + CInt(p * sor_1), Y - 50)
            obj.DrawString(p.ToString, New Font(Me.Font.FontFamily, 10, Me.Font.Style Xor FontStyle.Bold), Brushes.Green, x_1 + CInt(p * sor_1), Y - 45)
            obj.DrawLine(r_pen, x_2 + CInt(p * sor_2), Y2 - 53, x_2 + CInt(p * sor_2), Y2 - 50)
            obj.DrawString(p.ToString, New Font(Me.Font.FontFamily, 10, Me.Font.Style Xor FontStyle.Bold), Brushes.Green, x_2 + CInt(p * sor_2), Y2 - 45)
            obj.DrawLine(r_pen, x_3 + CInt(p * sor_3), Y3 - 53, x_3 + CInt(p * sor_3), Y3 - 50)
            obj.DrawString(p.ToString, New Font(Me.Font.FontFamily, 10, Me.Font.Style Xor FontStyle.Bold), Brushes.Green, x_3 + CInt(p * sor_3), Y3 - 45)
            obj.DrawLine(r_pen, x_4 + CInt(p * sor_4), Y4 - 53, x_4 + CInt(p * sor_4), Y4 - 50)
            obj.DrawString(p.ToString, New Font(Me.Font.FontFamily, 10, Me.Font.Style Xor FontStyle.Bold), Brushes.Green, x_4 + CInt(p * sor_4), Y4 - 45)
        Next
        r_pen = New System.Drawing.Pen(Color.Black, 1)
        obj.DrawString("FREQUENCY(cycles/minute)", New Font(Me.Font.FontFamily, 10, Me.Font.Style Xor FontStyle.Bold), Brushes.Black, x_1 + p_begin, Y4 - 35)

    End Sub

    Private Sub DrawLine_wave(ByVal x_start As Integer, ByVal y_start As Integer, ByVal x_width As Integer, ByVal y_height As Integer, ByVal x_max As Single, ByVal x_min As Single, ByVal y_max As Single, ByVal y_min As Single, ByVal ds As Single(), ByVal f As Single())
    End Sub

    Private Sub DrawXY(ByVal x_start As Integer, ByVal y_start As Integer, ByVal x_width As Integer, ByVal y_height As Integer, ByVal x_max As Single, ByVal x_min As Single, ByVal y_max As Single, ByVal y_min As Single)

        Try

            x_max += 10
            y_max += 10
            If y_min > 0 Then
                y_min = 0
            Else
                y_min = y_min - 10
            End If

            '--------y轴
            Dim x_leng As Single
            x_leng = y_max - y_min
            Dim y_size As Single
            y_size = y_height / x_leng
            Dim yZero As Single
            yZero = y_size * y_max + rect_y
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString(), "DrawXY_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The timer is stopped and disposed first so no tick paints onto a closing form.
    ''' </summary>
    Private Sub tspbtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnClose.Click
        Timer1.Enabled = False
        Timer1.Dispose()
        Me.Close()
    End Sub

    Private Sub 图形导出ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 图形导出ToolStripMenuItem.Click
        Call ToolStripButton1_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Saves the whole gbmp, all four quadrants, to the chosen file; cancelling the dialog saves
    ''' nothing.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Dim sfd As New SaveFileDialog()

        sfd.Filter = "jpg files (*.jpg)|*.jpg|bmp files (*.bmp)|*.bmp|All files (*.*)|*.*"

        sfd.FilterIndex = 1

        sfd.RestoreDirectory = True

        ' Initial display directory

        sfd.InitialDirectory = Application.StartupPath & "\Image"

        '送出文件名变量
        sfd.FileName = ""

        If (sfd.ShowDialog() = DialogResult.OK) Then
            gbmp.Save(sfd.FileName)
        End If
    End Sub

    Private Sub 关闭ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭ToolStripMenuItem.Click
        Call tspbtnClose_Click(Nothing, Nothing)
    End Sub


    ''' <summary>
    ''' The report form opens only after the four channel pictures have been written; the timer is
    ''' stopped so gbmp is no longer copied to the screen.
    ''' </summary>
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        If Not PictureSaveToDatabase() Then
            Exit Sub
        Else
            Timer1.Enabled = False
            Dim instfrmRundspReport As New frmRundspReport()
            instfrmRundspReport.Show()
        End If
    End Sub

    ''' <summary>
    ''' Finds option_ID (from the study table unless an external file is open), saves gbmp as a JPEG
    ''' and crops it into four quadrant images. It then replaces this operation's picture row with
    ''' one holding the four images. Returns False when no study row matches or any step throws; the
    ''' button then opens no report.
    ''' </summary>
    Private Function PictureSaveToDatabase() As Boolean
        Try
            Dim sz_oleDbCmd As String
            If OpenExternalFile = False Then
                sz_oleDbCmd = "select 操作编号,医生,操作者,日期 from study where 数据路径='" & Replace(OpenEggFileName, "'", "''") & "'"
                instclsPublic = New clsPublic
                oleDbReader = instclsPublic.DataReader(oleDbConnection1, sz_oleDbCmd)
                If oleDbReader.Read Then
                    option_ID = oleDbReader.GetValue(0) '操作编号
                    doctor_name = oleDbReader.GetValue(1)
                    option_personnel = oleDbReader.GetValue(2)
                    option_date = oleDbReader.GetValue(3)

                Else
                    MessageBox.Show("没有找到数据库中记录:" & OpenEggFileName, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Function
                End If
            Else
                ' For an external file the names are blanked and option_ID keeps whatever value it
                ' already holds.
                doctor_name = ""
                option_personnel = ""
                option_date = ""
            End If

            Dim filepath As String = Application.StartupPath & "/pic1.jpg"
            Dim filepath2 As String = Application.StartupPath & "/pic2.jpg"
            ' Going through a JPEG file means the crops are taken from the compressed image, not
            ' directly from gbmp.
            gbmp.Save(filepath, System.Drawing.Imaging.ImageFormat.Jpeg)
            '-- get image and resize 

            Dim myImage As System.Drawing.Image = System.Drawing.Bitmap.FromFile(filepath)
            Dim myBmp As System.Drawing.Bitmap = CType(myImage, System.Drawing.Bitmap)
            Dim resultBmp As New System.Drawing.Bitmap(rect_w \ 2, rect_h \ 2, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            '获取第1张边沿坐标

            Dim GR As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(resultBmp)
            ' Crop origins match Timer1_Tick's quadrants: (110, 60), (110 + rect_w \ 2, 60), (110,
            ' 60 + rect_h \ 2) and (110 + rect_w \ 2, 60 + rect_h \ 2). Example: with rect_w 1000
            ' and rect_h 800, four 500 x 400 crops start at (110,60), (610,60), (110,460) and
            ' (610,460).
            GR.DrawImage(myBmp, New Rectangle(0, 0, rect_w \ 2, rect_h \ 2), 100 + 10, 60, rect_w \ 2, rect_h \ 2, System.Drawing.GraphicsUnit.Pixel)

            resultBmp.Save(filepath2, System.Drawing.Imaging.ImageFormat.Jpeg)

            Dim fs As FileStream
            Dim s_name_pic As String = "1"
            Dim img1 As Byte()
            ' Each crop is written to pic2.jpg and read back as bytes before the next crop
            ' overwrites that same file.
            fs = New FileStream(filepath2, FileMode.Open, FileAccess.Read)
            ReDim img1(fs.Length)
            fs.Read(img1, 0, fs.Length)
            fs.Close()
            fs = Nothing

            resultBmp = New System.Drawing.Bitmap(rect_w \ 2, rect_h \ 2, System.Drawing.Imaging.PixelFormat.Format32bppArgb)

            Dim GR2 As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(resultBmp)

            GR2.DrawImage(myBmp, New Rectangle(0, 0, rect_w \ 2, rect_h \ 2), 100 + rect_w \ 2 + 10, 60, rect_w \ 2, rect_h \ 2, System.Drawing.GraphicsUnit.Pixel)
            resultBmp.Save(filepath2, System.Drawing.Imaging.ImageFormat.Jpeg)
            s_name_pic += "1"
            Dim img2 As Byte()
            fs = New FileStream(filepath2, FileMode.Open, FileAccess.Read)
            ReDim img2(fs.Length)
            fs.Read(img2, 0, fs.Length)
            fs.Close()
            fs = Nothing

            resultBmp = New System.Drawing.Bitmap(rect_w \ 2, rect_h \ 2, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Dim GR3 As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(resultBmp)
            GR3.DrawImage(myBmp, New Rectangle(0, 0, rect_w \ 2, rect_h \ 2), 100 + 10, 50 + rect_h \ 2 + 10, rect_w \ 2, rect_h \ 2, System.Drawing.GraphicsUnit.Pixel)
            resultBmp.Save(filepath2, System.Drawing.Imaging.ImageFormat.Jpeg)
            s_name_pic += "1"
            Dim img3 As Byte()
            fs = New FileStream(filepath2, FileMode.Open, FileAccess.Read)
            ReDim img3(fs.Length)
            fs.Read(img3, 0, fs.Length)
            fs.Close()
            fs = Nothing

            resultBmp = New System.Drawing.Bitmap(rect_w \ 2, rect_h \ 2, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
            Dim GR4 As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(resultBmp)
            GR4.DrawImage(myBmp, New Rectangle(0, 0, rect_w \ 2, rect_h \ 2), 100 + rect_w \ 2 + 10, 50 + rect_h \ 2 + 10, rect_w \ 2, rect_h \ 2, System.Drawing.GraphicsUnit.Pixel)
            resultBmp.Save(filepath2, System.Drawing.Imaging.ImageFormat.Jpeg)
            s_name_pic += "1"
            Dim img4 As Byte()
            fs = New FileStream(filepath2, FileMode.Open, FileAccess.Read)
            ReDim img4(fs.Length)
            fs.Read(img4, 0, fs.Length)
            fs.Close()
            fs = Nothing


            ' Any earlier picture row for this option_ID is deleted first, so the insert leaves a
            ' single row for it; a failed delete only shows a message and the insert still runs.
            sz_oleDbCmd = "select * from picture where 操作编号='" & Replace(option_ID, "'", "''") & "'"
            instclsPublic = New clsPublic
            oleDbReader = instclsPublic.DataReader(oleDbConnection1, sz_oleDbCmd)
            If oleDbReader.Read Then
                Dim iNum As Integer

                sz_oleDbCmd = "delete from picture where 操作编号='" & Replace(oleDbReader.GetValue(0).ToString(), "'", "''") & "'"
                iNum = instclsPublic.DataExecuteNonQuery(oleDbConnection1, sz_oleDbCmd)
                If iNum < 1 Then
                    MsgBox("删除记录出错！")
                End If
            End If


            Dim Ocmd As New OleDbCommand
            Ocmd.Connection = oleDbConnection1
            Ocmd.CommandType = CommandType.Text

            ' OLE DB binds these placeholders by position, so the order of the Add calls must
            ' match the column order in the INSERT; a null option_ID is stored as an empty string.
            Ocmd.CommandText = "insert into picture (操作编号,通道1分析图,通道2分析图,通道3分析图,通道4分析图) values (@id,@img1,@img2,@img3,@img4)"
            Ocmd.Parameters.Add("@id", OleDbType.VarWChar).Value = If(option_ID, "")
            Ocmd.Parameters.Add("@img1", OleDbType.Binary).Value = img1
            Ocmd.Parameters.Add("@img2", OleDbType.Binary).Value = img2
            Ocmd.Parameters.Add("@img3", OleDbType.Binary).Value = img3
            Ocmd.Parameters.Add("@img4", OleDbType.Binary).Value = img4
            Ocmd.ExecuteNonQuery()
            Ocmd = Nothing
            System.Threading.Thread.Sleep(600)
            ' myImage and myBmp are the same object; disposing it releases the lock Image.FromFile
            ' keeps on pic1.jpg, which the Delete below requires.
            myBmp.Dispose()
            resultBmp.Dispose()
            myImage.Dispose()

            System.IO.File.Delete(filepath)
            System.IO.File.Delete(filepath2)
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message & " " & ex.StackTrace.ToString, "图片保存至数据库出错！", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try

    End Function

    Dim cnn As OleDbConnection
    ''' <summary>
    ''' Opens a Jet connection to Data\GI.mdb in cnn; on failure it shows the message and End
    ''' terminates the whole application.
    ''' </summary>
    Private Sub dbinit()
        Try
            cnn = New OleDbConnection("provider=microsoft.jet.oledb.4.0;data source=" & Application.StartupPath & "\Data" & "\GI.mdb")
            cnn.Open()
        Catch myError As OleDbException
            MsgBox(myError.Message)
            End
        End Try
    End Sub

    Private Sub dbrelease()
        cnn.Close()
        cnn = Nothing
    End Sub

    ''' <summary>
    ''' A new blank bitmap makes the next tick redraw at the new size; rect_x and rect_y are left
    ''' unchanged.
    ''' </summary>
    Private Sub frmRundsp_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        gbmp = New Bitmap(PictureBox1.Width, PictureBox1.Height)
        rect_w = PictureBox1.Width - 200
        rect_h = PictureBox1.Height - 70
    End Sub

    Private Sub frmRundsp_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
    End Sub

    ''' <summary>
    ''' signal_type 0 leaves the flags as they stand (all True at start); 1 clears all four, so
    ''' nothing is analysed or drawn and GetMAX_CPM returns at once; 2 keeps only channels 1 and 2.
    ''' </summary>
    Private Sub InitAnalysisChannel()
        Select Case signal_type
            Case 0
            Case 1
                btmpdisplay(0) = False
                btmpdisplay(1) = False
                btmpdisplay(2) = False
                btmpdisplay(3) = False

            Case 2
                btmpdisplay(0) = True
                btmpdisplay(1) = True
                btmpdisplay(2) = False
                btmpdisplay(3) = False

        End Select
    End Sub

    ''' <summary>
    ''' Mean of absolute values over the first r_DisplayDataIndex samples, rounded to two decimals.
    ''' Example: 10, -30, 20 give 20. With r_DisplayDataIndex 0 the result is NaN, which fails every
    ''' "&gt; iAverageMin" test, so the channel is skipped.
    ''' </summary>
    Private Function GetDataAverage(ByVal i As Integer)
        Dim average As Double
        Dim average_sum As Double = 0
        Dim j As Integer
        For j = 0 To r_DisplayDataIndex - 1
            average_sum += Math.Abs(r_DisplayData(i, j))
        Next
        average = Math.Round(average_sum / r_DisplayDataIndex, 2)
        Return average
    End Function

    ''' <summary>
    ''' Re-filters the signals, recomputes before-meal and after-meal spectra, and picks a frequency
    ''' band per channel from the myArr and myArr2 values. It then keeps the highest spectral power
    ''' inside that band and its frequency in cycles per minute. BeforeEat_ds/BeforeEat_cpm and
    ''' AfterEat_ds/AfterEat_cpm hold the results that Shown turns into ratios. Returns True only
    ''' for signal_type 1, and False when a myArr cell is blank or when control reaches the end.
    ''' </summary>
    Public Function GetMAX_CPM() As Boolean

        Dim fd(,) As Single
        Dim fd_after(,) As Single

        Dim fdf(,) As Single
        Dim fdf2(,) As Single

        Dim iMinPoint As Integer = 1200
        If signal_type = 1 Then Return True
        If bViewSigal Then
            If IO.File.Exists(Application.StartupPath & "/MedIni/FirParameter") Then
                Dim reader1 As IO.StreamReader = IO.File.OpenText(Application.StartupPath & "/MedIni/FirParameter")
                m_nFilterType = CInt(reader1.ReadLine())
                m_nWindowType = CInt(reader1.ReadLine())
                m_nFilterOrder = CInt(reader1.ReadLine())
                m_dblWl = CSng(reader1.ReadLine())
                m_dblWh = CSng(reader1.ReadLine())

                reader1.Close()
            End If

            instclsPublic = New clsPublic
            instclsFir = New clsFIR

            For ct As Integer = 0 To 3
                ' Filtering uses bChannelSelectedSample, while the later loops also require
                ' AnalyseChannel and btmpdisplay.
                If Not bChannelSelectedSample(ct) Or averages(ct) < iAverageMin Then Continue For
                instclsFir.GetFilterSingal(ct)
            Next

            For ct As Integer = 0 To 3
                If Not AnalyseChannel(ct) Or Not btmpdisplay(ct) Or averages(ct) < iAverageMin Then Continue For
                Dim tmp_pSignal As Single()
                ' One element longer than a pSignal row; the last element stays 0.
                ReDim tmp_pSignal(pSignal.GetLength(1))

                For ii = 0 To pSignal.GetLength(1) - 1
                    tmp_pSignal(ii) = pSignal(ct, ii)
                Next

                Select Case ct + 1
                    Case 1
                        ' Every channel writes into the same fs, so the peak search below uses the
                        ' frequency axis from the last channel computed.
                        instclsPublic.GetDspSignal(tmp_pSignal, BeforeEatDataIndex, fds, fs, max_data, min_data, 0) '这就获取了归一化数据
                    Case 2
                        instclsPublic.GetDspSignal(tmp_pSignal, BeforeEatDataIndex, fds2, fs, max_data, min_data, 0) '这就获取了归一化数据
                    Case 3
                        instclsPublic.GetDspSignal(tmp_pSignal, BeforeEatDataIndex, fds3, fs, max_data, min_data, 0) '这就获取了归一化数据
                    Case 4
                        instclsPublic.GetDspSignal(tmp_pSignal, BeforeEatDataIndex, fds4, fs, max_data, min_data, 0) '这就获取了归一化数据
                End Select
            Next

            ReDim fd(3, 7)
            ReDim fd_after(3, 7)

            For ct As Integer = 0 To 3
                If Not AnalyseChannel(ct) Or Not bChannelSelectedSample(ct) Or Not btmpdisplay(ct) Or averages(ct) < iAverageMin Then Continue For
                For i = 0 To 7
                    ' Cells beginning with "." get a leading "0" before conversion, e.g. ".75"
                    ' becomes "0.75".
                    If myArr(ct, i).Substring(0, 1) <> "." Then
                        If Trim(myArr(ct, i)) <> "" Then
                            fd(ct, i) = CSng(myArr(ct, i))
                        Else
                            Dim tmp_error As String = ""
                            tmp_error = "第" + ct.ToString + "通道分析出错，请先人工干扰处理后再做分析！"
                            MsgBox(tmp_error, MsgBoxStyle.Information)
                            Return False
                        End If

                    Else
                        Dim ts As String = "0" & myArr(ct, i)
                        fd(ct, i) = CSng(ts)
                    End If

                    ' After-meal values are parsed only when the after-meal segment exceeds 1200
                    ' points, matching fAnalysisRundsp2018; otherwise fd_after stays 0.
                    If AfterEatDataIndex > iMinPoint Then
                        If myArr2(ct, i).Substring(0, 1) <> "." Then
                            If Trim(myArr2(ct, i)) <> "" Then
                                fd_after(ct, i) = CSng(myArr2(ct, i))
                            Else
                                Dim tmp_error As String = ""
                                tmp_error = "第" + ct.ToString + "通道分析出错，请先人工干扰处理后再做分析！"
                                MsgBox(tmp_error, MsgBoxStyle.Information)
                                Return False
                            End If
                        Else
                            Dim ts As String = "0" & myArr2(ct, i)
                            fd_after(ct, i) = CSng(ts)
                        End If
                    End If
                Next

            Next

            Dim BeforeEat_f As Integer()
            ReDim BeforeEat_f(3)
            Dim AfterEat_f As Integer()
            ReDim AfterEat_f(3)
            Dim BeforeEat_cmax As Single
            Dim AfterEat_cmax As Single
            BeforeEat_cmax = 0
            AfterEat_cmax = 0

            For ct As Integer = 0 To 3
                If Not AnalyseChannel(ct) Or Not btmpdisplay(ct) Or averages(ct) < iAverageMin Then Continue For
                ' Band code: 1 when column 0 is at least 50; otherwise 2-4 from whichever of
                ' columns 1-3 is largest, with ties keeping the earlier column. Example: {30, 10,
                ' 45, 5} gives 3. When all are 0 the code stays 0, no Case matches, and the band
                ' is 0 to 0.
                If fd(ct, 0) >= 50 Then
                    BeforeEat_f(ct) = 1
                Else
                    BeforeEat_cmax = 0
                    For ic = 1 To 3
                        If BeforeEat_cmax < fd(ct, ic) Then
                            BeforeEat_cmax = fd(ct, ic)
                            BeforeEat_f(ct) = ic + 1
                        End If
                    Next
                End If
                If AfterEatDataIndex > iMinPoint Then
                    If fd_after(ct, 0) >= 50 Then
                        AfterEat_f(ct) = 1
                    Else
                        AfterEat_cmax = 0
                        For ic = 1 To 3
                            If AfterEat_cmax < fd_after(ct, ic) Then
                                AfterEat_cmax = fd_after(ct, ic)
                                AfterEat_f(ct) = ic + 1
                            End If
                        Next
                    End If
                End If
            Next

            ReDim fdf(3, 1)
            ReDim fdf2(3, 1)

            ' Codes map to per-minute ranges: 1 NormalPLow-NormalPHigh, 2 0.5-NormalPLow, 3
            ' NormalPHigh to 12, 4 0.5 to 12. When animal_type is not 1, the upper limit 12
            ' becomes 9.
            If animal_type = 1 Then
                For ct As Integer = 0 To 3
                    If Not AnalyseChannel(ct) Or Not btmpdisplay(ct) Or averages(ct) < iAverageMin Then Continue For
                    Select Case BeforeEat_f(ct)

                        Case 1
                            fdf(ct, 0) = NormalPLow
                            fdf(ct, 1) = NormalPHigh
                        Case 2
                            fdf(ct, 0) = 0.5
                            fdf(ct, 1) = NormalPLow
                        Case 3
                            fdf(ct, 0) = NormalPHigh
                            fdf(ct, 1) = 12
                        Case 4
                            fdf(ct, 0) = 0.5
                            fdf(ct, 1) = 12
                    End Select

                    Select Case AfterEat_f(ct)

                        Case 1
                            fdf2(ct, 0) = NormalPLow
                            fdf2(ct, 1) = NormalPHigh
                        Case 2
                            fdf2(ct, 0) = 0.5
                            fdf2(ct, 1) = NormalPLow
                        Case 3
                            fdf2(ct, 0) = NormalPHigh
                            fdf2(ct, 1) = 12
                        Case 4
                            fdf2(ct, 0) = 0.5
                            fdf2(ct, 1) = 12
                    End Select
                Next
            Else
                For ct As Integer = 0 To 3
                    If Not AnalyseChannel(ct) Or Not btmpdisplay(ct) Or averages(ct) < iAverageMin Then Continue For
                    Select Case BeforeEat_f(ct)

                        Case 1
                            fdf(ct, 0) = NormalPLow
                            fdf(ct, 1) = NormalPHigh
                        Case 2
                            fdf(ct, 0) = 0.5
                            fdf(ct, 1) = NormalPLow
                        Case 3
                            fdf(ct, 0) = NormalPHigh
                            fdf(ct, 1) = 9
                        Case 4
                            fdf(ct, 0) = 0.5
                            fdf(ct, 1) = 9
                    End Select

                    Select Case AfterEat_f(ct)

                        Case 1
                            fdf2(ct, 0) = NormalPLow
                            fdf2(ct, 1) = NormalPHigh
                        Case 2
                            fdf2(ct, 0) = 0.5
                            fdf2(ct, 1) = NormalPLow
                        Case 3
                            fdf2(ct, 0) = NormalPHigh
                            fdf2(ct, 1) = 9
                        Case 4
                            fdf2(ct, 0) = 0.5
                            fdf2(ct, 1) = 9
                    End Select
                Next
            End If


            If AfterEatDataIndex > iMinPoint Then
                For ct As Integer = 0 To 3
                    If Not AnalyseChannel(ct) Or Not btmpdisplay(ct) Or averages(ct) < iAverageMin Then Continue For
                    Dim tmp_pSignal As Single()
                    ReDim tmp_pSignal(pSignal.GetLength(1))

                    For ii = 0 To pSignal.GetLength(1) - 1
                        tmp_pSignal(ii) = pSignal(ct, ii)
                    Next
                    Select Case ct + 1
                        Case 1
                            ' The after-meal spectra cover BeforeEatDataIndex to AfterEatDataIndex
                            ' and all share Afs, the frequency array left by the last call.
                            instclsPublic.GetDspSignal(tmp_pSignal, AfterEatDataIndex, Afds, Afs, max_data, min_data, BeforeEatDataIndex) '这就获取了归一化数据
                        Case 2
                            instclsPublic.GetDspSignal(tmp_pSignal, AfterEatDataIndex, Afds2, Afs, max_data, min_data, BeforeEatDataIndex) '这就获取了归一化数据
                        Case 3
                            instclsPublic.GetDspSignal(tmp_pSignal, AfterEatDataIndex, Afds3, Afs, max_data, min_data, BeforeEatDataIndex) '这就获取了归一化数据
                        Case 4
                            instclsPublic.GetDspSignal(tmp_pSignal, AfterEatDataIndex, Afds4, Afs, max_data, min_data, BeforeEatDataIndex) '这就获取了归一化数据
                    End Select
                Next
            Else
                MessageBox.Show("餐后小于5分钟无法分析，请延长胃电图餐后记录时间")
            End If
            ' Zeroed first so skipped channels report 0, which Shown turns into a ratio of 0.
            BeforeEat_cpm(0) = 0
            BeforeEat_cpm(1) = 0
            BeforeEat_cpm(2) = 0
            BeforeEat_cpm(3) = 0

            BeforeEat_ds(0) = 0
            BeforeEat_ds(1) = 0
            BeforeEat_ds(2) = 0
            BeforeEat_ds(3) = 0

            AfterEat_cpm(0) = 0
            AfterEat_cpm(1) = 0
            AfterEat_cpm(2) = 0
            AfterEat_cpm(3) = 0

            AfterEat_ds(0) = 0
            AfterEat_ds(1) = 0
            AfterEat_ds(2) = 0
            AfterEat_ds(3) = 0

            Dim demi1 As Integer
            demi1 = fs.Length

            ' For each frequency bin, fs(i)*60 gives cycles per minute (e.g. 0.05 gives 3). Inside
            ' the channel's band the highest power and its frequency are kept; strict "<" keeps
            ' the first of equal maxima.
            For i As Integer = 0 To demi1 - 1
                If fs(i) * 60 >= fdf(0, 0) And fs(i) * 60 <= fdf(0, 1) And AnalyseChannel(0) And btmpdisplay(0) And averages(0) > iAverageMin Then
                    If BeforeEat_ds(0) < fds(i) Then
                        BeforeEat_ds(0) = fds(i)
                        BeforeEat_cpm(0) = fs(i) * 60
                    End If
                End If

                If fs(i) * 60 >= fdf(1, 0) And fs(i) * 60 <= fdf(1, 1) And AnalyseChannel(1) And btmpdisplay(1) And averages(1) > iAverageMin Then
                    If BeforeEat_ds(1) < fds2(i) Then
                        BeforeEat_ds(1) = fds2(i)
                        BeforeEat_cpm(1) = fs(i) * 60
                    End If
                End If


                If fs(i) * 60 >= fdf(2, 0) And fs(i) * 60 <= fdf(2, 1) And AnalyseChannel(2) And btmpdisplay(2) And averages(2) > iAverageMin Then
                    If BeforeEat_ds(2) < fds3(i) Then
                        BeforeEat_ds(2) = fds3(i)
                        BeforeEat_cpm(2) = fs(i) * 60
                    End If
                End If


                If fs(i) * 60 >= fdf(3, 0) And fs(i) * 60 <= fdf(3, 1) And AnalyseChannel(3) And btmpdisplay(3) And averages(3) > iAverageMin Then
                    If BeforeEat_ds(3) < fds4(i) Then
                        BeforeEat_ds(3) = fds4(i)
                        BeforeEat_cpm(3) = fs(i) * 60
                    End If
                End If
            Next
            If AnalyseChannel(0) And btmpdisplay(0) And averages(0) > iAverageMin Then
                ' Rounded to hundredths through CLng, which rounds to the nearest whole number:
                ' 2.456 gives 245.6, then 246, then 2.46.
                BeforeEat_ds(0) = (CLng(BeforeEat_ds(0) * 100) \ 1) / 100
                BeforeEat_cpm(0) = (CLng(BeforeEat_cpm(0) * 100) \ 1) / 100
            End If

            If AnalyseChannel(1) And btmpdisplay(1) And averages(1) > iAverageMin Then
                BeforeEat_ds(1) = (CLng(BeforeEat_ds(1) * 100) \ 1) / 100
                BeforeEat_cpm(1) = (CLng(BeforeEat_cpm(1) * 100) \ 1) / 100
            End If

            If AnalyseChannel(2) And btmpdisplay(2) And averages(2) > iAverageMin Then
                BeforeEat_ds(2) = (CLng(BeforeEat_ds(2) * 100) \ 1) / 100
                BeforeEat_cpm(2) = (CLng(BeforeEat_cpm(2) * 100) \ 1) / 100
            End If

            If AnalyseChannel(3) And btmpdisplay(3) And averages(3) > iAverageMin Then
                BeforeEat_ds(3) = (CLng(BeforeEat_ds(3) * 100) \ 1) / 100
                BeforeEat_cpm(3) = (CLng(BeforeEat_cpm(3) * 100) \ 1) / 100
            End If


            If AfterEatDataIndex > iMinPoint Then
                Dim aftdata As Integer
                ' With no after-meal spectrum computed, Afs is Nothing and the search is skipped,
                ' so after-meal values stay 0.
                If Not Afs Is Nothing Then
                    aftdata = Afs.Length
                Else
                    aftdata = 0
                End If

                For i As Integer = 0 To aftdata - 1
                    If Afs(i) * 60 >= fdf2(0, 0) And Afs(i) * 60 <= fdf2(0, 1) Then
                        If AnalyseChannel(0) And btmpdisplay(0) And averages(0) > iAverageMin Then
                            If AfterEat_ds(0) < Afds(i) Then
                                AfterEat_ds(0) = Afds(i)
                                AfterEat_cpm(0) = Afs(i) * 60
                            End If
                        End If
                    End If

                    If Afs(i) * 60 >= fdf2(1, 0) And Afs(i) * 60 <= fdf2(1, 1) And AnalyseChannel(1) And btmpdisplay(1) And averages(1) > iAverageMin Then
                        If AfterEat_ds(1) < Afds2(i) Then
                            AfterEat_ds(1) = Afds2(i)
                            AfterEat_cpm(1) = Afs(i) * 60
                        End If
                    End If

                    If Afs(i) * 60 >= fdf2(2, 0) And Afs(i) * 60 <= fdf2(2, 1) And AnalyseChannel(2) And btmpdisplay(2) And averages(2) > iAverageMin Then
                        If AfterEat_ds(2) < Afds3(i) Then
                            AfterEat_ds(2) = Afds3(i)
                            AfterEat_cpm(2) = Afs(i) * 60
                        End If
                    End If

                    If Afs(i) * 60 >= fdf2(3, 0) And Afs(i) * 60 <= fdf2(3, 1) And AnalyseChannel(3) And btmpdisplay(3) And averages(3) > iAverageMin Then
                        If AfterEat_ds(3) < Afds4(i) Then
                            AfterEat_ds(3) = Afds4(i)
                            AfterEat_cpm(3) = Afs(i) * 60
                        End If
                    End If
                Next
            End If

            If AnalyseChannel(0) And btmpdisplay(0) And averages(0) > iAverageMin Then
                AfterEat_ds(0) = (CLng(AfterEat_ds(0) * 100) \ 1) / 100
                AfterEat_cpm(0) = (CLng(AfterEat_cpm(0) * 100) \ 1) / 100
            End If

            If AnalyseChannel(1) And btmpdisplay(1) And averages(1) > iAverageMin Then
                AfterEat_ds(1) = (CLng(AfterEat_ds(1) * 100) \ 1) / 100
                AfterEat_cpm(1) = (CLng(AfterEat_cpm(1) * 100) \ 1) / 100
            End If

            If AnalyseChannel(2) And btmpdisplay(2) And averages(2) > iAverageMin Then
                AfterEat_ds(2) = (CLng(AfterEat_ds(2) * 100) \ 1) / 100
                AfterEat_cpm(2) = (CLng(AfterEat_cpm(2) * 100) \ 1) / 100
            End If

            If AnalyseChannel(3) And btmpdisplay(3) And averages(3) > iAverageMin Then
                AfterEat_ds(3) = (CLng(AfterEat_ds(3) * 100) \ 1) / 100
                AfterEat_cpm(3) = (CLng(AfterEat_cpm(3) * 100) \ 1) / 100
            End If

        End If

    End Function


    Private Sub 报告ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 报告ToolStripMenuItem.Click
        Call ToolStripButton4_Click(Nothing, Nothing)
    End Sub

    Private Sub 关于迈达ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于迈达ToolStripMenuItem.Click
        Dim frmAbout As New About()
        frmAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' Lists the one-based numbers of channels excluded by AnalyseChannel, each preceded by a
    ''' comma. Example: channels 2 and 4 give ",2,4" inside the sentence; when all four take part it
    ''' returns an empty string.
    ''' </summary>
    Private Function fShowInformation() As String
        Dim strInfo As String = ""
        For j = 0 To 3
            If (AnalyseChannel(j) = False) Then
                strInfo += "," + (j + 1).ToString
            End If
        Next
        If strInfo = "" Then
            Return strInfo
        End If

        strInfo = "当前胃电图第" + strInfo + "通道未参与分析（详见信号参数设置）。"
        Return strInfo
    End Function
End Class
