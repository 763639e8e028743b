' Handles mouse interaction with the signal plot, the toolbar and menu commands for filtering,
' spectrum analysis and reporting, and the start, pause, stop and open actions that run
' acquisition. On the plot, MouseMove and MouseUp share one set of flags. InstSingalselect,
' bSingalSelect and SingalSelected together control a range selection that is turned into sample
' positions. ScaleZeroPosMove and irect control dragging of a channel's zero-potential ruler.
' Start, Pause, Stop and Open all pass through tspbtnActiveX, which switches the TimeAcquisition,
' TimeView and Timer_psd timers and the button states. Stop saves the recording and adds a study
' row only after enough samples have been collected.
Imports System.IO

Partial Public Class frmAcquisition
    Inherits System.Windows.Forms.Form
    '********************************************************************
    '类名：frmAcquisition.vb
    '描述：显示实时信号
    '********************************************************************
#Region "定义变量"
    '定义变量


#End Region

#Region "控件"
#End Region

#Region "鼠标响应事件"
    ''' <summary>
    ''' Runs on every mouse move over the plot. The handler goes through several checks in turn, and
    ''' each one may set the cursor, so a later match overrides an earlier one.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseMove
        Dim i As Integer
        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' The selection follows the mouse only while the left button is held, selection mode
            ' is on, the cross cursor shows and the range has not been closed by MouseUp. Once
            ' SingalSelected is true, later moves no longer change the range.
            If InstSingalselect.bMouseLeftDown = True And bSingalSelect = True And PictureBox1.Cursor = Cursors.Cross And SingalSelected = False Then
                InstSingalselect.EndPoint.X = e.X
                ' StartPoint2 is the fixed anchor of the drag. Dragging right keeps the anchor as
                ' the start and moves the end. Dragging left pins the end to the anchor and moves
                ' the start, so the start always stays left of the end.
                If InstSingalselect.EndPoint.X > InstSingalselect.StartPoint2.X Then
                    InstSingalselect.StartPoint.X = InstSingalselect.StartPoint2.X
                    DeleteSingalStartPosition = DeleteSingalStartPositionCopy
                    ' Turns a pixel into a sample index by removing the 50-pixel left margin,
                    ' dividing by the pixels per sample and adding the first shown sample. For
                    ' example, X = 250, add_x = 2 and r_dataStart = 1000 give (250 - 50) / 2 +
                    ' 1000 = 1100.
                    DeleteSingalEndPosition = (InstSingalselect.EndPoint.X - 50) / add_x + r_dataStart
                    DeleteSingalNumber = DeleteSingalEndPosition - DeleteSingalStartPosition ''横坐标是经过倍乘过的
                Else
                    InstSingalselect.EndPoint.X = InstSingalselect.StartPoint2.X
                    InstSingalselect.StartPoint.X = e.X
                    ' In a leftward drag, the anchor's sample position becomes the end of the
                    ' range, and the new start is computed from the mouse X with the same
                    ' pixel-to-sample formula.
                    DeleteSingalEndPosition = DeleteSingalStartPositionCopy
                    DeleteSingalStartPosition = (InstSingalselect.StartPoint.X - 50) / add_x + r_dataStart
                    DeleteSingalNumber = DeleteSingalEndPosition - DeleteSingalStartPosition
                End If
            End If
        End If
        '控制零电位标尺上下移动：
        If ScaleZeroPosMove = True Then
            ' The ruler of channel irect moves only while the pointer stays inside that channel's
            ' rectangle. Outside it, the ruler keeps its last position and the cursor reverts to
            ' an arrow.
            If e.Y > chan_rect(irect).Y And e.Y < chan_rect(irect).Y + chan_rect(irect).Height Then
                PictureBox1.Cursor = Cursors.SizeNS
                ScaleZeroPos(irect) = e.Y
            Else
                PictureBox1.Cursor = Cursors.Arrow
            End If
        End If
        '跟随鼠标移动读线标志
        If bViewSigal Then
            ' The read line follows the mouse only between the left label strip, whose width is
            ' chan_rect(0).Width, and a 50-pixel margin on the right.
            If e.X >= chan_rect(0).Width And e.X <= PictureBox1.Width - 50 Then
                Read_Line.X = e.X
            End If
        End If


        '控制通道的鼠标形状处理
        If TimeView.Enabled Then
            If ScaleZeroPosMove = False Then
                ' Picks the first of the four channel bands that contains the pointer's Y. If none
                ' matches, irect keeps its previous value, so the label-strip test below uses the
                ' last channel hovered.
                For i = 0 To 3
                    '显示信号鼠标
                    If e.Y >= chan_rect(i).Y And e.Y <= chan_rect(i).Y + chan_rect(i).Height Then
                        irect = i
                        Exit For
                    Else
                        PictureBox1.Cursor = Cursors.Arrow
                    End If

                Next
                ' Shows a hand cursor over the left label strip of the chosen channel.
                If e.X >= 0 And e.X <= chan_rect(irect).Width Then
                    PictureBox1.Cursor = Cursors.Hand
                Else
                    PictureBox1.Cursor = Cursors.Arrow
                End If

            End If
            '标尺零电位鼠标
            For i = 0 To 3
                ' A 5-pixel band (±2) around each channel's zero line, between X 51 and 69, shows
                ' the resize cursor. This test comes after the hand-cursor test, so it wins over
                ' it.
                If e.Y >= ScaleZeroPos(i) - 2 And e.Y <= ScaleZeroPos(i) + 2 And e.X > 50 And e.X < 70 Then
                    PictureBox1.Cursor = Cursors.SizeNS
                End If
            Next
        End If

        '选择类型的鼠标
        If bSingalSelect And e.X > 50 And e.X < PictureBox1.Width - 50 Then
            ' In selection mode, the cross cursor takes precedence inside the plot area. The range
            ' drag above checks for this cursor, so it is what allows a selection to start.
            PictureBox1.Cursor = Cursors.Cross
        End If

    End Sub
    ''' <summary>
    ''' Ends whichever drag is under way. A selection is only marked complete when it has a positive
    ''' width.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            '左下角的框选动作完结
            If PictureBox1.Cursor = Cursors.Cross And bSingalSelect And InstSingalselect.bMouseLeftDown = True Then
                ' Clears the left-button flag, so further MouseMove calls stop extending the
                ' selection.
                InstSingalselect.bMouseLeftDown = False
            End If
        End If
        '零电位标尺偏移完结
        If ScaleZeroPosMove = True Then
            ' Releases the zero ruler. It stays at the last Y that was set during MouseMove.
            ScaleZeroPosMove = False
        End If
        ''选中区域显示
        If bSingalSelect And InstSingalselect.StartPoint.X > 0 And InstSingalselect.StartPoint.X < InstSingalselect.EndPoint.X And InstSingalselect.EndPoint.X > 0 Then
            SingalSelected = True
            Exit Sub
        End If

    End Sub

#End Region

#Region "功能栏按钮事件"
    ''工具栏的弹出式菜单包含的子菜单
    '   （参数设置、滤波、裁剪、功率谱分析周期图、功率谱分析运行图）
#Region "工具栏的弹出式菜单包含的子菜单"

    ''' <summary>
    ''' 工具栏中，弹出子菜单项
    ''' </summary>
    Private Sub tspbtnFIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnFIR.Click
        '功能：实现滤波的功能
        '调用关系：clsFir.vb
        '返回值：无
        'CreatedTime ：2009-09-10

        Dim InstIniFile As StreamReader
        Try
            ' Mid with the length as the start position returns the last character of r_version.
            ' The stored filter settings are read only when that character is not "a"; otherwise
            ' the settings already held in memory are used.
            If Mid(r_version, r_version.Length) <> "a" Then
                If System.IO.File.Exists(Application.StartupPath & "\MedIni\FirParameter") Then
                    InstIniFile = System.IO.File.OpenText(Application.StartupPath & "\MedIni\FirParameter")
                    ' The parameter file is read line by line in a fixed order: filter type,
                    ' window type, order, low cutoff, high cutoff. Each line is converted
                    ' implicitly to the type of its field, so a non-numeric line raises an
                    ' exception, which is shown by the Catch.
                    m_nFilterType = InstIniFile.ReadLine()
                    m_nWindowType = InstIniFile.ReadLine
                    m_nFilterOrder = InstIniFile.ReadLine()
                    m_dblWl = InstIniFile.ReadLine()
                    m_dblWh = InstIniFile.ReadLine()
                    InstIniFile.Close()
                End If
            End If

            instclsFir = New clsFIR

            ' Filters only the channels that are selected for sampling, each in place through
            ' GetFilterSingal.
            For i = 0 To 3
                If bChannelSelectedSample(i) = False Then
                Else
                    instclsFir.GetFilterSingal(i)
                End If
            Next
            ' bFilter flips on every click, so the filter state alternates between on and off with
            ' repeated use.
            bFilter = Not bFilter


            ' Restarts drawing and the dominant-frequency timer when a signal is on screen, so the
            ' filtered data is shown.
            If bViewSigal = True Then
                TimeView.Enabled = True
                Timer_psd.Enabled = True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "滤波_警告", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub
    ''' <summary>
    ''' Opens the electrode-position dialog modally. A new instance is created on each click.
    ''' </summary>
    Private Sub tspbtnPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnPoint.Click

        instfrmElectrodePoint = New frmElectrodePoint
        instfrmElectrodePoint.ShowDialog()
    End Sub

    ''' <summary>
    ''' Shows or hides the dominant-frequency panel; its timer runs only while the panel shows.
    ''' </summary>
    Private Sub tspbtnMaindsp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnMaindsp.Click
        Panel2.Visible = Not Panel2.Visible
        Timer_psd.Enabled = Panel2.Visible
    End Sub

    ''' <summary>
    ''' The analysis form opens only if AnalyseDataRead succeeds. Both timers are stopped first so
    ''' the plot does not redraw while the modal dialog is open. They are not restarted here when it
    ''' closes.
    ''' </summary>
    Private Sub tspbtnDsp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnDsp.Click
        '功能：实现频谱分析的功能
        '返回值：无
        'CreatedTime ：2009-09-10
        If instclsPublic.AnalyseDataRead() Then
            TimeView.Enabled = False
            Timer_psd.Enabled = False
            instfrmDsp = New frmDsp
            instfrmDsp.ShowDialog()
        End If

    End Sub

    ''' <summary>
    ''' Stops drawing and the dominant-frequency timer without any check, then shows the run-chart
    ''' analysis modally.
    ''' </summary>
    Private Sub tspbtnRundsp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnRundsp.Click
        TimeView.Enabled = False
        Timer_psd.Enabled = False
        '功能：实现功率图分析的功能
        '返回值：无
        'CreatedTime ：2009-09-10
        Dim InstFrmRundsp As New frmRundsp  '实例化窗体-放在某个时间内完成
        InstFrmRundsp.ShowDialog()

    End Sub
#End Region


    ''' <summary>
    ''' Delegates to the shared dispatcher, which selects its branch by the button's Name.
    ''' </summary>
    Private Sub tspbtnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnStart.Click
        tspbtnActiveX(tspbtnStart)
    End Sub

    Private Sub tspbtnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnStop.Click
        '功能：展示停止按钮的功能
        '返回值：无
        'CreatedTime ：2009-09-10
        If MessageBox.Show("确定要停止当前采集吗？", "询问", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            tspbtnActiveX(tspbtnStop)
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Works on the file opened through Open. When FindPatient returns true, a copy of that file is
    ''' kept under FileDat\TEMP with the same file name.
    ''' </summary>
    Private Sub fLoaddataCreatePatientInfo()
        '功能：填加打开病人信息
        '返回值：无
        'ModifiedTime：2010-1-5
        'ModifiedContent:1.增加添加打开的文件拷贝到TEMP中保存
        AppendPatient = FindPatient()
        If AppendPatient = True Then
            Dim opeggfilepath() As String
            Dim dirInfo As DirectoryInfo
            Dim newfilename As String
            ' Forward slashes are normalised first, so the last split element is the file name.
            ' For example, "C:/data/a.egg" becomes "C:\data\a.egg" and gives "a.egg".
            opeggfilepath = Split(OpenEggFilePath.Replace("/", "\"), "\")
            If Not Directory.Exists(Application.StartupPath & "\FileDat\TEMP") Then
                dirInfo = Directory.CreateDirectory(Application.StartupPath & "\FileDat\TEMP")
                ' The folder is checked again after creation, and the user is told to create it by
                ' hand if it is still missing.
                If dirInfo.Exists = False Then
                    MsgBox("创建文件夹失败，请手动创建文件夹，在程序根目录下FileDat文件夹下创建文件名为TEMP的文件夹")
                End If
            End If
            If System.IO.File.Exists(OpenEggFilePath) Then
                newfilename = Application.StartupPath & "\FileDat\TEMP\" & opeggfilepath(opeggfilepath.Length - 1)
                ' An existing copy is overwritten. Otherwise a plain copy is made.
                If System.IO.File.Exists(newfilename) Then
                    System.IO.File.Copy(OpenEggFilePath, newfilename, True)
                Else
                    System.IO.File.Copy(OpenEggFilePath, newfilename)
                End If
                ' Checks that the copy exists, so the user can import the file again if it was not
                ' stored.
                If System.IO.File.Exists(newfilename) = False Then
                    MsgBox("导入文件存储失败，请重新导入")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Central dispatcher for the Open, Start, Pause and Stop buttons, matched by control Name. Any
    ''' other button falls through the Select Case and does nothing.
    ''' </summary>
    Private Sub tspbtnActiveX(ByVal ActiveXname As ToolStripButton)
        Dim ActiveXName1 As String
        ActiveXName1 = ActiveXname.Name
        Select Case ActiveXName1
            Case tspbtnOpen.Name
                '''''''''''''''打开'''''''''''
                '功能：实现文件加载的功能
                '调用关系：LOAD_FILE_DATA
                '返回值：无
                'CreatedTime ：2009-09-10
                Dim r As Integer, j As Integer
                Dim InstInitF1 As StreamReader
                Dim gain_value() As String, j_Value() As String  '标尺比例的值
                Dim FileStream As FileStream
                Dim BinaryReader As BinaryReader
                Dim backcolor() As Byte
                Dim path As String
                Try
                    ' A new clsPublic is created before loading, so the load does not reuse state
                    ' from an earlier instance.
                    instclsPublic = New clsPublic
                    bViewRun = False '　A相位滚动，BC相位不受影响
                    ' The rest of the Open branch runs only when LOAD_FILE_DATA reports that a
                    ' file was loaded.
                    OpenExternalFile = instclsPublic.LOAD_FILE_DATA()

                    If OpenExternalFile = True Then
                        SetViewMode()
                        ViewParameterSet()
                        ' When FIR_PSD_bool is set, the loaded data is filtered right away,
                        ' channel by channel, for the selected channels only.
                        If FIR_PSD_bool = True Then
                            instclsPublic = New clsPublic
                            instclsFir = New clsFIR
                            For i = 0 To 3
                                If bChannelSelectedSample(i) = False Then
                                Else
                                    instclsFir.GetFilterSingal(i)
                                End If
                            Next
                        End If
                        ' The study number is taken before the study row is added, as File > Open does.
                        option_ID = instclsPublic.MakeOptionID
                        fLoaddataCreatePatientInfo()
                        tspbtnSave.Enabled = True
                        ButtonVisible(True)
                        PatientInformation.Text = "| 病人编号：" & r_ID & "  病人姓名：" & r_name
                        EggFilePath.Text = "| 文件路径：" & OpenEggFilePath
                        '此处添加报告背景
                        path = Application.StartupPath & "\Data\ReportBackcolor.bmp"
                        ' The background file is read only after the save button and status labels
                        ' are updated. If it is missing, the catch below runs, and the report
                        ' images and the bFilter reset are skipped.
                        FileStream = New FileStream(path, FileMode.Open, FileAccess.Read)
                        BinaryReader = New BinaryReader(FileStream)    '创建二进制读取器
                        ' Reads the whole background image into one byte array. Both report
                        ' picture slots then refer to that same array.
                        backcolor = BinaryReader.ReadBytes(FileStream.Length)
                        BinaryReader.Close()
                        FileStream.Close()
                        selected_pictb1 = backcolor
                        selected_pictb2 = backcolor


                        ' No report picture counts as selected after a new file is opened.
                        pict1_selected = False
                        pict2_selected = False
                        pict3_selected = False
                        pict4_selected = False

                        ' Clears the filter flag after loading, so the next Filter click turns
                        ' filtering on from a known state.
                        If bFilter = True Then '避免滤波二次
                            bFilter = False
                        End If
                    End If

                Catch ex As Exception
                    MessageBox.Show(ex.StackTrace.ToString, "open_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            Case tspbtnStart.Name
                '开始采集
                lastDataTime = Date.Now '记录采集开始的时刻
                ' Resuming after a pause only re-enables the acquisition timer and the buttons.
                ' The buffers and indexes are kept, so the recording continues where it stopped.
                If PauseState = True Then '暂停状态时，再按开始按钮
                    TimeAcquisition.Enabled = True
                    bViewRun = True
                    tspbtnStart.Enabled = False
                    tspbtnOpen.Enabled = False
                    tspbtnStop.Enabled = True
                    tspbtnPause.Enabled = True
                    tspbtnNew.Enabled = False
                    PauseState = False
                    开始ToolStripMenuItem.Enabled = False
                    暂停ToolStripMenuItem.Enabled = True
                    停止ToolStripMenuItem.Enabled = True
                    EggFilePath.Text = "| 开始采集"
                Else
                    ' Without a device link, a connection attempt is made, the failure message is
                    ' shown and the handler returns. Acquisition is not started from this click.
                    If LinkDeviceOK = False Then
                        Linkdevice_FT245R()
                        MsgBox("设备连接失败，请连接多通道胃电图检测仪")
                        Exit Sub
                    End If


                    ' A fresh start resets the cache counters and zeroes tmpData, SaveData and
                    ' DisplayData up to UBound - 1 of each of the four channel rows, along with
                    ' their indexes.
                    dataCacheLength = 0
                    readDataCacheLength = 0

                    For i = 0 To 3
                        For j = 0 To UBound(tmpData, 2) - 1
                            tmpData(i, j) = 0
                        Next
                    Next
                    tmpCount = 0
                    DisplayDataIndex = 0
                    For i = 0 To 3
                        For j = 0 To UBound(SaveData, 2) - 1
                            SaveData(i, j) = 0
                        Next
                    Next
                    SaveDataIndex = 0
                    For i = 0 To 3
                        For j = 0 To UBound(DisplayData, 2) - 1
                            DisplayData(i, j) = 0
                        Next
                    Next
                    DisplayDataIndex = 0
                    ' Tells the acquisition code that the next data is the first of this
                    ' recording.
                    bFirstGetData = True  '首次采集数据
                    CD_time = Date.Now.ToLongTimeString '按下采集时间


                    ' With bViewSigal false, MouseMove does not move the read line during
                    ' acquisition.
                    bViewSigal = False '调试用

                    ' The device is polled every 100 ms; TimeView moves the samples to DisplayData
                    ' and draws them.
                    TimeAcquisition.Enabled = True
                    TimeAcquisition.Interval = 100
                    TimeView.Enabled = True
                    bViewRun = True
                    tspbtnStart.Enabled = False
                    tspbtnOpen.Enabled = False
                    tspbtnNew.Enabled = False
                    tspbtnStop.Enabled = True
                    tspbtnPause.Enabled = True
                    tspbtnClose.Enabled = False
                    EggFilePath.Text = "| 开始采集"
                    开始ToolStripMenuItem.Enabled = False
                    暂停ToolStripMenuItem.Enabled = True
                    停止ToolStripMenuItem.Enabled = True
                    ' Hides the analysis buttons while recording.
                    ButtonVisible(False)

                    '数值控件设置
                    NumericX.Maximum = fz * 60 * 60  '一个小时
                    NumericX.Value = display_page_time
                    NumericX.Increment = fz * 10
                    NumericX.Minimum = fz * 10
                    NumericY.Increment = 100
                    NumericY.Maximum = 2000
                    NumericY.Value = display_Max_V(0)
                    NumericY.Minimum = 100
                    '记录开始采集的时间，并将该时间保存到文件标题中
                    time_start = Date.Now
                    ' A new recording starts in its before-meal part, and the Stop branch uses
                    ' this flag to split the sample counts.
                    BeforeCollectionEnd = False
                    OptionID = instclsPublic.MakeOptionID
                    ' The autosave name combines patient ID, patient name and the new operation ID
                    ' in FileDat, with the .egg extension.
                    OpenEggFilePath = Application.StartupPath & "\FileDat\" & p_ID & "-" & p_name & "-" & OptionID & ".egg" '采集后自动保存文件，文件的名字用时间来命名
                    Timer_psd.Enabled = True
                End If
            Case tspbtnPause.Name
                '暂停采集
                '功能：展示暂停按钮的功能
                '返回值：无
                'CreatedTime ：2009-09-10
                PauseState = True
                TimeAcquisition.Enabled = False
                tspbtnOpen.Enabled = False
                tspbtnPause.Enabled = False
                tspbtnStart.Enabled = True
                tspbtnStop.Enabled = True
                EggFilePath.Text = "| 暂停采集"
                开始ToolStripMenuItem.Enabled = True
                暂停ToolStripMenuItem.Enabled = False
                停止ToolStripMenuItem.Enabled = True
            Case tspbtnStop.Name
                '停止采集
                '功能：展示停止按钮的功能
                '返回值：无
                'CreatedTime ：2009-09-10
                TimeAcquisition.Enabled = False
                Timer_psd.Enabled = False
                tspbtnStart.Enabled = True
                tspbtnOpen.Enabled = True
                tspbtnNew.Enabled = False
                tspbtnPause.Enabled = False
                tspbtnStop.Enabled = False
                PauseState = False
                tspbtnClose.Enabled = True
                开始ToolStripMenuItem.Enabled = True
                暂停ToolStripMenuItem.Enabled = False
                停止ToolStripMenuItem.Enabled = False

                ' Recordings of 1200 samples or fewer are neither saved nor recorded in the
                ' database. At fz = 10 that is two minutes.
                If DisplayDataIndex > 1200 Then '数据量太小，至少显示1秒，强制采集时间大于6s
                    ' The meal counts are brought up to date as the autosave does, so the samples
                    ' since the last autosave belong to the before- or after-meal part.
                    If BeforeCollectionEnd = False Then
                        ' If the meal split was never reached, the whole recording is before-meal.
                        ' Otherwise the after-meal count is the remainder; for example, 5000 total
                        ' with 3000 before the meal gives 2000 after.
                        BeforeEatDataIndex = DisplayDataIndex
                    Else
                        AfterEatDataIndex = DisplayDataIndex - BeforeEatDataIndex
                    End If
                    instclsPublic = New clsPublic
                    ' The success message appears only when SaveEggFileData reports success. The
                    ' database step below runs either way.
                    If instclsPublic.SaveEggFileData(DisplayDataIndex, OpenEggFilePath) Then
                        MessageBox.Show("采集完成！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If

                    bSave = False
                    Dim SelectCmd As String = ""
                    OpenEggFileName = instclsPublic.GetEggFilePath(OpenEggFilePath) '获取EGG文件名
                    ' Single quotes in the IDs are doubled for the SQL literal. A study row is
                    ' added only when none exists yet for this operation and patient, so stopping
                    ' twice does not create a duplicate.
                    SelectCmd = "select * from study where 操作编号='" & Replace(OptionID, "'", "''") & "' and 病人编号='" & Replace(p_ID, "'", "''") & "'"
                    oleDbReader = instclsPublic.DataReader(oleDbConnection1, SelectCmd)
                    If oleDbReader.Read() = False Then
                        instclsPublic.CollectionRecord()
                    End If
                    oleDbReader.Close()
                End If
                ' The cache counters are reset on every stop, including short recordings that were
                ' not saved.
                dataCacheLength = 0
                readDataCacheLength = 0
        End Select

    End Sub

    ''' <summary>
    ''' Cycles display_mode through 1, 2 and 3 and updates the tooltip to match.
    ''' </summary>
    Private Sub tspbtnMode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnMode.Click
        '功能：判断信号的显示模式
        '输入参数1：全局变量display_mode
        '返回值：无
        'CreatedTime ：2009-09-10
        display_mode += 1

        ' Wraps from 3 to 1. For example, mode 3 becomes 4 and then 1; a starting value of 0
        ' becomes 1.
        If display_mode = 4 Then '翻页模式
            display_mode = 1
        End If
        Select Case display_mode
            Case 1
                tspbtnMode.ToolTipText = "翻页模式"
            Case 2
                tspbtnMode.ToolTipText = "左向右滚动模式"
            Case 3
                tspbtnMode.ToolTipText = "右向左滚动模式"
        End Select
    End Sub

    ''' <summary>
    ''' Works out the report statistics into fAnalysisWave and f_correlation, then opens the report
    ''' form, which reads them. It does nothing unless a signal is on screen.
    ''' </summary>
    Private Sub tspMReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMReport.Click
        '功能：信号的分析并生成报告
        '调用关系：Standard_deviation C_coefficient
        '返回值：无
        'CreatedTime ：2009-09-10
        If bViewSigal = False Then
            Exit Sub
        End If
        instclsPublic = New clsPublic
        Dim Singal_number(3) As Integer '各个信号的采集的个数
        Dim i As Integer, j As Integer, z As Integer
        Dim Singal_A_pj As Single, Singal_Hz_pj As Single
        Dim Singal_A() As Single, Singal_B() As Single
        Dim n As Integer, m As Integer
        Dim k As Integer
        Dim p As Integer
        Dim h As Integer '' 离散程度
        Try
            ' All four channels use the same length, the column count of r_DisplayData.
            Singal_number(0) = r_DisplayData.GetLength(1)
            Singal_number(1) = r_DisplayData.GetLength(1)
            Singal_number(2) = r_DisplayData.GetLength(1)
            Singal_number(3) = r_DisplayData.GetLength(1)

            '''相关系数分析
            For i = 0 To 2
                ' ReDim to n gives n + 1 elements, so each buffer has one spare trailing element
                ' beyond the samples that are copied.
                ReDim Singal_A(Singal_number(i))
                ReDim Singal_B(Singal_number(i + 1))
                For j = 0 To Singal_number(i + 1) - 1
                    Singal_A(j) = r_DisplayData(i, j)
                    Singal_B(j) = r_DisplayData(i + 1, j)
                Next
                ' Correlates adjacent channel pairs 0-1, 1-2 and 2-3 into f_correlation(0) to
                ' f_correlation(2).
                f_correlation(i) = instclsPublic.C_coefficient(Singal_A, Singal_number(0), Singal_B, Singal_number(i + 1)) '计算相关系数
            Next

            '幅值的标准差
            fAnalysisWave(0).f_CVV = instclsPublic.Standard_deviation(fAnalysisWave(0).f_A, fAnalysisWave(0).f_A.Length)
            ' Each channel's amplitude spread, f_CVV, comes from its own f_A array. The frequency
            ' spread, f_CVT, is computed below from f_Hz in the same way.
            fAnalysisWave(1).f_CVV = instclsPublic.Standard_deviation(fAnalysisWave(1).f_A, fAnalysisWave(1).f_A.Length)
            fAnalysisWave(2).f_CVV = instclsPublic.Standard_deviation(fAnalysisWave(2).f_A, fAnalysisWave(2).f_A.Length)
            fAnalysisWave(3).f_CVV = instclsPublic.Standard_deviation(fAnalysisWave(3).f_A, fAnalysisWave(3).f_A.Length)

            '频率的标准差
            fAnalysisWave(0).f_CVT = instclsPublic.Standard_deviation(fAnalysisWave(0).f_Hz, fAnalysisWave(0).f_Hz.Length)
            fAnalysisWave(1).f_CVT = instclsPublic.Standard_deviation(fAnalysisWave(1).f_Hz, fAnalysisWave(1).f_Hz.Length)
            fAnalysisWave(2).f_CVT = instclsPublic.Standard_deviation(fAnalysisWave(2).f_Hz, fAnalysisWave(2).f_Hz.Length)
            fAnalysisWave(3).f_CVT = instclsPublic.Standard_deviation(fAnalysisWave(3).f_Hz, fAnalysisWave(3).f_Hz.Length)
            '''均值分析

            Singal_A_pj = 0
            Singal_Hz_pj = 0
            ' Per-channel mean amplitude and mean frequency. The running sums are reset after each
            ' channel so channels do not mix. Because the sums are Single, an empty array gives 0
            ' / 0 = NaN rather than an exception.
            For i = 0 To 3
                For j = 0 To fAnalysisWave(i).f_A.Length - 1
                    Singal_A_pj = Singal_A_pj + fAnalysisWave(i).f_A(j)  '都在上面限定了数据获取的时间间隔相等的情况下进行的处理
                Next
                fAnalysisWave(i).f_VerA = Singal_A_pj / fAnalysisWave(i).f_A.Length

                For j = 0 To fAnalysisWave(i).f_Hz.Length - 1
                    Singal_Hz_pj = Singal_Hz_pj + fAnalysisWave(i).f_Hz(j)  '都在上面限定了数据获取的时间间隔相等的情况下进行的处理
                Next
                fAnalysisWave(i).f_VerHz = Singal_Hz_pj / fAnalysisWave(i).f_Hz.Length

                Singal_A_pj = 0
                Singal_Hz_pj = 0
            Next
            '''计算AVV
            Singal_A_pj = 0

            For i = 0 To 3
                For j = 0 To fAnalysisWave(i).f_EA.Length - 1
                    Singal_A_pj = Singal_A_pj + fAnalysisWave(i).f_EA(j)  '都在上面限定了数据获取的时间间隔相等的情况下进行的处理
                Next
                ' f_EVerA is the mean of f_EA, computed in the same way as the amplitude mean.
                fAnalysisWave(i).f_EVerA = Singal_A_pj / fAnalysisWave(i).f_EA.Length
                Singal_A_pj = 0
            Next

            '' 计算pr值
            For i = 0 To 3
                ' Relative drop from f_VerA to f_EVerA. For example, VerA = 200 and EVerA = 150
                ' give (200 - 150) / 200 = 0.25.
                fAnalysisWave(i).f_PR = (fAnalysisWave(i).f_VerA - fAnalysisWave(i).f_EVerA) / fAnalysisWave(i).f_VerA  ''求PR值
            Next

            For i = 0 To 3  ''计算慢速，正常、快速信号
                '''慢速、正常、快速信号的占空比
                For j = 0 To fAnalysisWave(i).f_Hz.Length - 1
                    ' Each frequency point falls into exactly one class: slow for [0, NormalPLow),
                    ' normal for [NormalPLow, NormalPHigh], and quick otherwise, which includes
                    ' negative values.
                    If fAnalysisWave(i).f_Hz(j) >= 0 And fAnalysisWave(i).f_Hz(j) < NormalPLow Then
                        fAnalysisWave(i).f_SlowP += 1  ''经过处理，数据点已经是相等的了
                    ElseIf fAnalysisWave(i).f_Hz(j) >= NormalPLow And fAnalysisWave(i).f_Hz(j) <= NormalPHigh Then
                        fAnalysisWave(i).f_NormalP += 1
                    Else
                        fAnalysisWave(i).f_QuickP += 1
                    End If
                Next
                ' Turns the counts into fractions of all points. For example, 3 slow points out of
                ' 12 give 0.25.
                fAnalysisWave(i).f_SlowP = fAnalysisWave(i).f_SlowP / fAnalysisWave(i).f_Hz.Length
                fAnalysisWave(i).f_NormalP = fAnalysisWave(i).f_NormalP / fAnalysisWave(i).f_Hz.Length
                fAnalysisWave(i).f_QuickP = fAnalysisWave(i).f_QuickP / fAnalysisWave(i).f_Hz.Length
            Next
            '离散系数频率分析
            Singal_Hz_pj = 0 '频率的离散系数
            For i = 0 To 3
                For j = 0 To fAnalysisWave(i).f_Hz.Length - 1
                    ' Sums the squared deviations from the channel's mean frequency. f_DFIC is the
                    ' square root of their mean; for example, frequencies {2, 4} have mean 3 and
                    ' give sqrt((1 + 1) / 2) = 1.
                    Singal_Hz_pj = Singal_Hz_pj + Math.Pow(fAnalysisWave(i).f_VerHz - fAnalysisWave(i).f_Hz(j), 2)
                Next
                fAnalysisWave(i).f_DFIC = Math.Sqrt(Singal_Hz_pj / fAnalysisWave(i).f_Hz.Length)
                Singal_Hz_pj = 0
            Next

            '显示报告窗体
            instfrmReport = New frmReport
            ' The report is shown modally and only after every statistic above has been set,
            ' because the report form reads them from fAnalysisWave.
            instfrmReport.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#Region "菜单栏事件"

    ''' <summary>
    ''' Each menu item forwards to the matching toolbar handler with Nothing arguments, so menu and
    ''' toolbar behave the same.
    ''' </summary>
    Private Sub 打开ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打开ToolStripMenuItem.Click
        tspbtnOpen_Click(Nothing, Nothing)
    End Sub

    Private Sub 开始ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 开始ToolStripMenuItem.Click
        tspbtnStart_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Pause from the toolbar goes through the same dispatcher branch.
    ''' </summary>
    Private Sub tspbtnPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnPause.Click
        tspbtnActiveX(tspbtnPause)
    End Sub

    Private Sub 停止ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 停止ToolStripMenuItem.Click
        tspbtnStop_Click(Nothing, Nothing)
    End Sub

    Private Sub 参数设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 参数设置ToolStripMenuItem.Click
        tspbtnFirSet_Click(Nothing, Nothing)
    End Sub

    Private Sub 实时主频ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 实时主频ToolStripMenuItem.Click
        tspbtnMaindsp_Click(Nothing, Nothing)
    End Sub

    Private Sub 裁剪ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 裁剪ToolStripMenuItem.Click
        tspbtnSelect_Click(Nothing, Nothing)
    End Sub

    Private Sub 滤波ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 滤波ToolStripMenuItem.Click
        tspbtnFIR_Click(Nothing, Nothing)
    End Sub

    Private Sub 功率谱分析周期图ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 功率谱分析周期图ToolStripMenuItem.Click
        tspbtnDsp_Click(Nothing, Nothing)
    End Sub

    Private Sub 功率谱分析运行图ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 功率谱分析运行图ToolStripMenuItem.Click
        tspbtnRundsp_Click(Nothing, Nothing)
    End Sub

    Private Sub 关于迈达ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于迈达ToolStripMenuItem.Click
        '功能：弹出版本信息
        'CreatedTime : 2009-09-05
        Dim inst As New About
        ' Shows the about box modally.
        inst.ShowDialog()
    End Sub
#End Region

#End Region

End Class
