' Serves the acquisition form's menu, toolbar and plot handlers: exporting the four-channel signal
' to Excel or text, drawing the waveform and main-frequency plots, scrolling playback, cutting
' pre-meal or post-meal data, and opening report, setting and patient dialogs. Most handlers work
' on shared state held outside this file, such as r_DisplayData with its count r_DisplayDataIndex,
' the meal split counts BeforeEatDataIndex and AfterEatDataIndex, r_dataStart, and flags like
' bViewSigal and bSave. drawpic switches off the TimeView and Timer_psd timers while it renders
' into off-screen bitmaps; entering the plot or pressing play switches them back on. FindPatient
' parses an operation number from OpenEggFilePath and, when no study matches it, adds a temporary
' patient and study through instclsPublic, which it creates fresh.
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Diagnostics
Imports System.Threading
Imports System.IO
Imports System.Drawing.Imaging
Imports Excel = Microsoft.Office.Interop.Excel

Partial Public Class frmAcquisition
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the state of a mouse selection on the plot: whether the left button is down, two start
    ''' points and an end point.
    ''' </summary>
    Public Structure SingalSelect '信号选择
        Public bMouseLeftDown As Boolean '左键是否按下
        Public StartPoint As Point '起点
        Public StartPoint2 As Point '起点
        Public EndPoint As Point '终点
    End Structure

    ''' <summary>
    ''' Builds the workbook in a hidden Excel instance. Cell A1 holds the sample count and data
    ''' starts on row 2, with the four pSignal rows in columns A, C, E and G, so every other column
    ''' is left empty.
    ''' </summary>
    Private Sub 滤波信号导出至ExcelToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 滤波信号导出至ExcelToolStripMenuItem.Click
        Dim oExcel As New Excel.Application
        oExcel.Visible = False
        Dim oBooks As Excel.Workbook
        Dim oSheet As Excel.Worksheet
        oBooks = oExcel.Workbooks.Add
        oSheet = oBooks.Sheets.Item(1)
        oSheet.PageSetup.Orientation = Excel.XlPageOrientation.xlPortrait
        oSheet.Cells(1, 1) = r_DisplayDataIndex

        Dim i As Integer
        Dim fs As New frmHardProgressbar
        fs.ProgressBar1.Maximum = r_DisplayDataIndex
        fs.Show()
        For i = 0 To r_DisplayDataIndex - 1
            oSheet.Cells(i + 2, 1) = pSignal(0, i)    '数据滤波
            oSheet.Cells(i + 2, 3) = pSignal(1, i)    '数据滤波
            oSheet.Cells(i + 2, 5) = pSignal(2, i)    '数据滤波
            oSheet.Cells(i + 2, 7) = pSignal(3, i)    '数据滤波
            fs.ProgressBar1.Value = i
            ' The percentage is i/(count-1)*100 rounded by CLng; with 101 samples, i=50 shows 50%.
            fs.Text = "数据正在导出，请稍等..." + (CLng(i / (r_DisplayDataIndex - 1) * 100) \ 1).ToString + "%"
        Next
        fs.Close()
        Dim sa As New SaveFileDialog
        sa.Filter = "xls files (*.xls)|*.xls|Excel files (*.xls)|*.xls|All files (*.*)|*.*"
        sa.FilterIndex = 1
        sa.RestoreDirectory = True
        sa.InitialDirectory = Application.StartupPath
        sa.FileName = ""
        ' If the user cancels, Excel quits and the filled workbook is discarded; nothing is
        ' written to disk.
        If sa.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                ' The hidden instance is closed after saving, and the saved file is then opened in
                ' a new, visible Excel instance so the user can look at it.
                oBooks.SaveAs(sa.FileName, AccessMode:=Excel.XlSaveAsAccessMode.xlExclusive)
                oBooks.Close()
                oExcel.Quit()
                Try
                    oExcel = New Excel.Application
                    oExcel.Visible = True
                    oBooks = oExcel.Workbooks.Open(sa.FileName)
                    oSheet = oBooks.Sheets.Item(1)
                Catch ex As Exception
                    MsgBox(ex.Message.ToString)
                End Try
            Catch ex As Exception
                MsgBox(ex.Message.ToString)
                oBooks.Close()
                oExcel.Quit()
            End Try
        Else
            oExcel.Quit()
        End If
    End Sub

    Private Sub 滤波信号导出至文本ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 滤波信号导出至文本ToolStripMenuItem.Click
        instclsPublic.FilterDataInputTxt("")
    End Sub
    Private Sub 编辑报告团ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 编辑报告团ToolStripMenuItem.Click
        '编辑报告团
        instfrmDiagnoseReport = New frmDiagnoseReport
        instfrmDiagnoseReport.Show()
    End Sub
    ''' <summary>
    ''' Writes a six-line header, then one line per sample holding the sample index followed by the
    ''' four r_DisplayData channel values. The channel count and sampling rate in the header are
    ''' fixed text, not values read from the data.
    ''' </summary>
    Private Sub ExToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExToolStripMenuItem.Click
        Dim saveFileDialog1 As New SaveFileDialog()
        saveFileDialog1.Filter = "txt files (*.txt)|*.txt|Text files (*.txt)|*.txt|All files (*.*)|*.*"
        saveFileDialog1.FilterIndex = 1
        saveFileDialog1.RestoreDirectory = True
        saveFileDialog1.InitialDirectory = Application.StartupPath
        saveFileDialog1.FileName = ""
        If saveFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim file_path As String = saveFileDialog1.FileName
            Dim outStream As New System.IO.StreamWriter(file_path)
            outStream.WriteLine("MEGG 数据")
            outStream.WriteLine("Channel:4")
            outStream.WriteLine("sampling frequency(Hz):10")
            outStream.WriteLine("Data length:" + r_DisplayDataIndex.ToString)
            outStream.WriteLine("Data length Before Eat:" + BeforeEatDataIndex.ToString)
            outStream.WriteLine("Data length After Eat:" + AfterEatDataIndex.ToString)
            For i As Integer = 0 To r_DisplayDataIndex - 1
                Dim mystr As String = i.ToString + " " + r_DisplayData(0, i).ToString + "    " + r_DisplayData(1, i).ToString + "  " + r_DisplayData(2, i).ToString + "  " + r_DisplayData(3, i).ToString
                outStream.WriteLine(mystr)
            Next
            outStream.Close()
            MsgBox("数据导出成功!")
        End If
    End Sub
    ''' <summary>
    ''' After the settings dialog closes, DispFrePic decides whether the main-frequency panel and
    ''' its timer run.
    ''' </summary>
    Private Sub tspMenufz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenufz.Click
        Dim instfrmSetparam As New frmSetMainFre
        instfrmSetparam.ShowDialog()
        If DispFrePic Then
            Panel2.Visible = True
            Timer_psd.Enabled = True
        Else
            Panel2.Visible = False
            Timer_psd.Enabled = False
        End If
        If signal_type = 1 Then
            tspbtnPoint.Text = "电极位置"
        Else
            tspbtnPoint.Text = "电极位置"
        End If
    End Sub
    Private Sub tspMenuChannel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tspMenuChannel.Click
        Dim showChannel As New frmSetChannel
        showChannel.ShowDialog()
    End Sub
    Private Sub FFT运行谱ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FFT运行谱ToolStripMenuItem.Click
        instfrmFFTRun = New frmFFTRun
        instfrmFFTRun.Show()
    End Sub
    Private Sub frmAcquisition_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        drawpic()
    End Sub
    ''' <summary>
    ''' Draws only in review mode (bViewSigal). Both timers are stopped first so that their ticks do
    ''' not redraw while this runs; PictureBox1_MouseEnter and BtPlay_Click turn them back on.
    ''' </summary>
    Private Sub drawpic()
        Dim i, iWaveWidth As Integer
        If bViewSigal = True Then
            TimeView.Enabled = False
            Timer_psd.Enabled = False
            g = Graphics.FromImage(bmp)
            g.PixelOffsetMode = PixelOffsetMode.Half
            g.SmoothingMode = SmoothingMode.HighSpeed
            g.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault
            g.FillRectangle(Brushes.White, rect) '填充背景
            iWaveWidth = GetChannelTotal()
            ZuobiaoXY(g, iWaveWidth)   '绘制坐标方格
            If bViewSigal Then StaticDisplay_wave(g, r_dataStart)  '静态显示
            If bViewRun Then fDisplay_wave(g)    '动态显示
            ' Painting straight onto the control shows the frame at once, and assigning Image
            ' keeps the bitmap so later repaints show the same picture.
            PictureBox1.CreateGraphics.DrawImage(bmp, 0, 0)
            g.Dispose()
            PictureBox1.Image = bmp

            gdsp = Graphics.FromImage(gdsp_bmp)
            gdsp.PixelOffsetMode = PixelOffsetMode.Half
            gdsp.SmoothingMode = SmoothingMode.HighSpeed
            gdsp.TextRenderingHint = Drawing.Text.TextRenderingHint.SystemDefault

            gdsp.FillRectangle(Brushes.White, rect_dsp) '填充背景
            If Panel2.Visible Then
                If bViewSigal Then
                    ' The main-frequency plot needs at least two minutes of samples, 120*fz; at
                    ' fz=10 that is 1200 samples. With less, the timer is stopped and the user is
                    ' told why.
                    If r_DisplayDataIndex >= 120 * fz Then
                        PSD_ZuobiaoXY(gdsp, iWaveWidth)
                    Else
                        Timer_psd.Enabled = False
                        MsgBox("数据量小于2分钟，无法显示主频！")
                    End If
                Else
                    ' In live view the plot waits until more than 1200 samples have arrived.
                    If DisplayDataIndex > 1200 Then
                        PSD_RealTimeZuobiaoXY(gdsp, iWaveWidth)
                    End If
                End If
            End If
            For i = 0 To 3
                If chan_status(i) = True Then
                End If
            Next
            gdsp.Dispose()
            PictureBox2.CreateGraphics.DrawImage(gdsp_bmp, 0, 0)
            PictureBox2.Image = gdsp_bmp
        End If
    End Sub

    ''' <summary>
    ''' Restarts the timers that drawpic stopped, but only in review mode.
    ''' </summary>
    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        If bViewSigal = True Then
            TimeView.Enabled = True
            Timer_psd.Enabled = True
        End If
    End Sub
    ''' <summary>
    ''' Leaves every selection mode and removes the plot's right-click menu, so later right-clicks
    ''' show no menu.
    ''' </summary>
    Private Sub 取消选中ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 取消选中ToolStripMenuItem.Click

        SingalRegionSelected = False
        SingalSelected = False
        bSingalSelect = False
        PictureBox1.Cursor = Cursors.Arrow
        DeleteSingalNumber = False
        PictureBox1.ContextMenuStrip = Nothing    '设置右键菜单为空
    End Sub

    ''' <summary>
    ''' Redraws on leave only while playback is stopped; during playback TimerPlay_Tick keeps moving
    ''' the view.
    ''' </summary>
    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        '图形面板的鼠标离开事件
        If TimerPlay.Enabled = False Then
            drawpic()
        End If
    End Sub

    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a '...' SQL literal; O'Neil becomes O''Neil.
    ''' </summary>
    Private Function QuoteSqlText(ByVal value As String) As String
        '转义SQL字符串中的单引号
        Return Replace(value, "'", "''")
    End Function

    ''' <summary>
    ''' Returns True only when it has just inserted a new temporary study row. It returns False when
    ''' a study already exists, when the generated operation number is already taken, when an insert
    ''' fails, or when an exception occurs; in that last case the stack trace is shown instead.
    ''' </summary>
    Private Function FindPatient() As Boolean
        Dim mode As Boolean
        instclsPublic = New clsPublic
        Dim SqlText As String = ""
        Try

            Dim bNotFindPatient As Boolean = False '是否没有找到病人
            Dim bNotFindStudy As Boolean = False '是否没有找到采集记录
            ' The path is split on either slash style and only the last part is kept. If that name
            ' contains a dash, only the text after the last dash remains, and the last four
            ' characters (the extension) are dropped. C:\d\A-123.egg gives OptionID 123.
            Dim arrFilename() As String = Split(OpenEggFilePath.Replace("/", "\"), "\") '数据文件数组
            Dim filename As String = arrFilename(arrFilename.Length - 1) '文件名
            Dim iLen As Integer = 0 '索引
            Dim bFindTitle As Boolean = False
            For iLen = 0 To filename.Length - 1
                If Mid(filename, iLen + 1, 1) = "-" Then
                    bFindTitle = True
                End If
            Next

            If bFindTitle = True Then
                Dim arrFilename2() As String = Split(filename, "-")
                filename = arrFilename2(arrFilename2.Length - 1)
            Else
                filename = filename
            End If
            OptionID = Mid(filename, 1, filename.Length - 4)

            SqlText = "select * from Study,Patient where Study.病人编号=Patient.病人编号 and Study.病人编号='" + QuoteSqlText(r_ID) + "' and Study.操作编号='" + QuoteSqlText(OptionID) + "'" '在病人表和采集数据表中同时搜索
            oleDbReader = instclsPublic.DataReader(oleDbConnection1, SqlText)

            If oleDbReader.Read = False Then bNotFindStudy = True '没有找到采集记录
            oleDbReader.Close()
            ' A second lookup checks the same operation number under the "temp-" patient ID, which
            ' is the ID this function itself inserts.
            SqlText = "select 数据路径 from Study,Patient where Study.病人编号=Patient.病人编号 and Study.病人编号='temp-" + QuoteSqlText(r_ID) + "' and Study.操作编号='" + QuoteSqlText(OptionID) + "'" '在病人表和采集数据表中同时搜索
            oleDbReader = instclsPublic.DataReader(oleDbConnection1, SqlText)
            Dim temp_EggPath As String = ""
            If oleDbReader.Read = False Then bNotFindPatient = True '没有找到先前采集记录
            oleDbReader.Close()
            ' A new record is made only when neither the real ID nor its "temp-" form has a study
            ' for this operation number.
            If bNotFindPatient = True And bNotFindStudy = True Then '如果没有找到采集记录，就表示未采集过
                '查找病人编号，如果没有，自己建一个
                SqlText = "select * from Patient where 病人编号='" + "temp-" + QuoteSqlText(r_ID) + "'" '在病人表中搜索
                oleDbReader = instclsPublic.DataReader(oleDbConnection1, SqlText)
                bNotFindPatient = False
                If oleDbReader.Read = False Then bNotFindPatient = True '没有找到病人
                oleDbReader.Close()

                Dim patientAddress As String = "" '地址

                Dim patientHeight As Integer = 0

                ' An empty age is stored as "0". The baby flag is set when "月龄" appears after the
                ' first character of the age text.
                If r_age = "" Then
                    r_age = "0"
                End If
                Dim ifBaby As String = "否"
                If r_age.IndexOf("月龄") > 0 Then
                    ifBaby = "是"
                End If

                If bNotFindPatient Then '如果在病人表中没有找到病人
                    Dim intRetVal As Integer = 0 '插入记录是否成功
                    ' Values are matched to columns by position; columns with no data get empty
                    ' strings.
                    SqlText = "insert into patient (病人编号,病人名称,性别,年龄,身高,体重,出生年月,婚否,住址,联系方式,主要症状,住院号,备注,是否婴幼儿) values('temp-" + QuoteSqlText(r_ID) + "','" + QuoteSqlText(r_name) + "','" + QuoteSqlText(r_gender) + "','" + QuoteSqlText(r_age) + "','" + QuoteSqlText(r_high) + "','" + QuoteSqlText(r_bar) + "','" + patientAddress + "','" + QuoteSqlText(r_mariage) + "','','','" + QuoteSqlText(r_mainStatus) + "','','','" + ifBaby + "')"
                    intRetVal = instclsPublic.DataExecuteNonQuery(oleDbConnection1, SqlText) '执行插入记录
                    MessageBox.Show("系统数据库中没有该病人信息，系统已自动添加该病人信息!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

                ' bSave is cleared before the new study is written, so the data still counts as
                ' unsaved.
                bSave = False  '必须将保存标记设置成Flase

                OpenEggFileName = instclsPublic.GetEggFilePath(OpenEggFilePath) '搜索文件名和路径

                ' The OptionID parsed from the file name is replaced by a newly generated one. The
                ' study is rejected if that number already exists for this temp patient.
                OptionID = instclsPublic.MakeOptionID()
                SqlText = "select * from study where 操作编号='" + QuoteSqlText(OptionID) + "' and 病人编号='temp-" + QuoteSqlText(r_ID) + "'"
                oleDbReader = instclsPublic.DataReader(oleDbConnection1, SqlText)
                If oleDbReader.Read = True Then
                    MessageBox.Show("该操作记录已经存在,操作编号出现错误,请检测数据库!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    oleDbReader.Close()
                    Exit Function
                End If
                oleDbReader.Close()
                Dim strdate As String = ""
                strdate = DateTime.Now.ToString("yyyy-MM-dd")
                ' The stored data path is relative under TEMP, and the date uses yyyy-MM-dd. The
                ' analysed and printed flags both start as "否".
                SqlText = "insert into study (病人编号,操作编号,操作类型,数据路径,医生,操作者,日期,分析,打印) values('temp-" + QuoteSqlText(r_ID) + "','" + QuoteSqlText(OptionID) + "','胃电图检测','" + "TEMP\" + QuoteSqlText(OpenEggFileName) + "','" + QuoteSqlText(Form1.cbdoctorName.Text) + "','" + QuoteSqlText(Form1.cboptionName.Text) + "','" + strdate + "','否','否')"
                Dim iRetVal As Integer = instclsPublic.DataExecuteNonQuery(oleDbConnection1, SqlText)
                If iRetVal < 1 Then
                    MessageBox.Show("数据库数据插入出错！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    mode = False
                    Exit Function
                End If

                mode = True
            Else

                mode = False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.StackTrace.ToString, "FindPatient_Error")
        End Try

        Return mode

    End Function

    Private Sub 显示结果ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 显示结果ToolStripMenuItem.Click, tsbShowResult.Click
        ' The result report opens only when AnalyseDataRead reports success; otherwise nothing is
        ' shown.
        If instclsPublic.AnalyseDataRead() Then
            Dim instfrmDisplayResultReport As New frmDisplayResultReport
            instfrmDisplayResultReport.Show()
        End If
    End Sub
    Private Sub 检查结论ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 检查结论ToolStripMenuItem.Click, tsbShowConclusion.Click
        Dim instfrmExamineConclusion As New frmExamineConclusion
        instfrmExamineConclusion.ShowDialog()
    End Sub
    Private Sub 打印报告ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 打印报告ToolStripMenuItem.Click, tsbReportPrint.Click
        '打印报告
        If instclsPublic.AnalyseDataRead() Then
            ' Both strings are emptied before DiagnoseResultRead runs, so text from an earlier
            ' report stays out unless the read sets it again.
            diagnose_result = ""
            doctor_advice = ""
            instclsPublic.DiagnoseResultRead()
            Dim instfrmDataAnalyseReport As New frmDataAnalyseReport
            instfrmDataAnalyseReport.ShowDialog()
        End If
    End Sub
    Private Sub 打印曲线图ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 打印曲线图ToolStripMenuItem.Click
        Me.PrintPreviewDlg.ShowDialog()
    End Sub
    Private Sub 选择报告图文ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 选择报告图文ToolStripMenuItem.Click, tsbReportPicture.Click
        '选择报告图文
        If instclsPublic.PictureRead() Then

            Dim instfrmSelectReportPicture As New frmSelectReportPicture
            instfrmSelectReportPicture.ShowDialog()

        Else
            MessageBox.Show("数据库中未找到图片数据,请先用运行谱报告分析！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub
    Private Sub 打印设置ToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As System.EventArgs) Handles 打印设置ToolStripMenuItem.Click
        '设置打印
        PageSetupDlg.ShowDialog()

    End Sub
    Private Sub 报告设置ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 报告设置ToolStripMenuItem1.Click
        '设置报告参数
        instfrmSetReportParameter = New frmSetReportParameter
        instfrmSetReportParameter.ShowDialog()
        ' Settings chosen in the dialog are applied by SetReportParameter once the dialog closes.
        instclsPublic.SetReportParameter()
    End Sub
    ''' <summary>
    ''' In review mode the save dialog starts in the FileDat folder and the file is written by a new
    ''' clsPublic. In live mode, unsaved data goes through the New button's handler instead.
    ''' </summary>
    Private Sub tspbtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnSave.Click
        '保存采集数据
        If bViewSigal = True Then
            Dim savefile As New SaveFileDialog
            savefile.Filter = "egg files (*.egg)|*.egg|All files (*.*)|*.*"
            savefile.FilterIndex = 1
            savefile.RestoreDirectory = True
            savefile.InitialDirectory = Application.StartupPath + "\FileDat"
            savefile.FileName = ""
            If savefile.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim savedata As New clsPublic
                savedata.SaveFile(savefile.FileName, True, False)
            End If
        Else
            If Not bSave Then
                tspbtnNew_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Each click flips playback and swaps the button icon between the embedded stop and run
    ''' images. Both view timers are turned on either way.
    ''' </summary>
    Private Sub BtPlay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtPlay.Click
        '通过控件直接控制滚动
        TimerPlay.Enabled = Not TimerPlay.Enabled
        If TimerPlay.Enabled Then
            BtPlay.Image = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("MEGG_4.stop.gif"))
        Else
            BtPlay.Image = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("MEGG_4.run.gif"))
        End If

        TimeView.Enabled = True
        Timer_psd.Enabled = True
    End Sub

    ''' <summary>
    ''' Moves r_dataStart forward by TBSpeed samples while a full window of NumericX samples still
    ''' fits. Otherwise it pins the start to the last full window and stops. With 6000 samples, a
    ''' 1000-sample window and speed 50, a start of 4900 moves to 4950, but 4950 jumps to 4999 and
    ''' playback ends.
    ''' </summary>
    Private Sub TimerPlay_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerPlay.Tick
        '信号滚动
        If r_dataStart + TBSpeed.Value < r_DisplayDataIndex - NumericX.Value - 1 Then
            r_dataStart = r_dataStart + TBSpeed.Value
            ' The scrollbar shows the position in units of Bardiv samples. It is kept one step
            ' below Maximum until the end is reached.
            If (r_dataStart \ Bardiv) < HScrollBar1.Maximum Then
                HScrollBar1.Value = r_dataStart \ Bardiv
            Else
                HScrollBar1.Value = (r_dataStart \ Bardiv) - 1
            End If
        Else
            r_dataStart = r_DisplayDataIndex - NumericX.Value - 1
            HScrollBar1.Value = HScrollBar1.Maximum
            BtPlay.Image = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("MEGG_4.run.gif"))
            TimerPlay.Enabled = False
        End If
    End Sub
    Private Sub 帮助文档HToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 帮助文档HToolStripMenuItem.Click
        '帮助文档
        Dim strPath As String = Application.StartupPath + "/hlp.pdf"
        ' Opening the file needs a program that shows PDFs; without one the reason is shown.
        Try
            Process.Start(strPath)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    Private Sub frmAcquisition_MinimumSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MinimumSizeChanged

    End Sub

    Private Sub 进餐说明ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 进餐说明ToolStripMenuItem.Click
        Dim breadfrm As New frmBreakBread
        breadfrm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Raises bReadLine and bInsertPostMark and restarts lInsertIndex at 0, ready for a meal mark
    ''' to be placed on the plot.
    ''' </summary>
    Private Sub tspMenuInsertFoodmark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenuInsertFoodmark.Click
        bReadLine = True    '选择区域

        bInsertPostMark = True
        lInsertIndex = 0
    End Sub

    Private Sub tspMenuDeleteAfter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenuDeleteAfter.Click
        '删进餐后数据
        DeleteSelectData(2)
    End Sub

    Private Sub tspMenuDeleteBefore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenuDeleteBefore.Click
        '删进餐前数据
        DeleteSelectData(1)
    End Sub

    ''' <summary>
    ''' iNum 1 deletes the pre-meal part and iNum 2 the post-meal part; other values fall through
    ''' with an empty prompt. Nothing changes if the user cancels or the chosen part is empty, and
    ''' ViewParameterSet refreshes the view after a deletion.
    ''' </summary>
    Private Sub DeleteSelectData(ByVal iNum As Integer)
        '删除进餐前后数据
        Dim sTitle As String = ""
        If iNum = 1 Then
            sTitle = "确定要删除餐前数据吗？删除后无法恢复"
        ElseIf iNum = 2 Then
            sTitle = "确定要删除餐后数据吗？删除后无法恢复"
        End If
        If MessageBox.Show(sTitle, "删除数据", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
            Dim j As Integer
            Dim k As Integer = 0
            Dim i As Integer = 0
            If iNum = 1 Then
                If BeforeEatDataIndex = 0 Then
                    MsgBox("不存在餐前数据，无法删除", MsgBoxStyle.Question)
                    Exit Sub
                Else
                    ' Removing pre-meal data moves the samples from index j to the front, and
                    ' the count becomes the post-meal length. With 3000 pre-meal samples out
                    ' of 7000, samples 3000..6999 move to 0..3999.
                    j = BeforeEatDataIndex
                    BeforeEatDataIndex = 0

                    For i = j To r_DisplayDataIndex - 1
                        r_DisplayData(0, k) = r_DisplayData(0, i)
                        r_DisplayData(1, k) = r_DisplayData(1, i)
                        r_DisplayData(2, k) = r_DisplayData(2, i)
                        r_DisplayData(3, k) = r_DisplayData(3, i)
                        k = k + 1
                    Next
                    ' The new count comes from AfterEatDataIndex, not from the k samples just
                    ' moved.
                    r_DisplayDataIndex = AfterEatDataIndex

                End If
            ElseIf iNum = 2 Then
                If AfterEatDataIndex = 0 Then
                    MsgBox("不存在餐后数据，无法删除", MsgBoxStyle.Question)
                    Exit Sub
                Else
                    j = 0
                    AfterEatDataIndex = 0
                    ' Post-meal data is only cut off by the count; the samples stay in the array
                    ' beyond r_DisplayDataIndex.
                    r_DisplayDataIndex = BeforeEatDataIndex

                End If
            End If
            ViewParameterSet()

        End If
    End Sub

    ''' <summary>
    ''' Resets the parameter state for all four channels: the eight text rows in myArr and myArr2,
    ''' and the pre-meal and post-meal cpm, ds and RP values.
    ''' </summary>
    Private Sub iniParameterFz()
        For channel As Integer = 0 To 3
            For selectRow As Integer = 0 To 7
                myArr(channel, selectRow) = ""
                myArr2(channel, selectRow) = ""
            Next
            BeforeEat_cpm(channel) = 0
            AfterEat_cpm(channel) = 0
            BeforeEat_ds(channel) = 0
            AfterEat_ds(channel) = 0
            RP(channel) = 0
        Next
    End Sub
    ''' <summary>
    ''' A channel counts as chosen only if it was sampled and is marked for analysis. When none is,
    ''' the analysis selection is copied from the sampled set: sampled {T,T,F,F} with analysed
    ''' {F,F,T,F} becomes analysed {T,T,F,F}.
    ''' </summary>
    Private Sub CheckChannelPara() '检查导出数据是否有通道被选择，如果没有被选择，默认全选
        Dim isAnyoneChoose As Boolean = False
        For i As Integer = 0 To 3
            If bChannelSelectedSample(i) = True Then
                If AnalyseChannel(i) = True Then
                    isAnyoneChoose = True
                End If
            End If
        Next
        If isAnyoneChoose = False Then
            For i As Integer = 0 To 3
                AnalyseChannel(i) = bChannelSelectedSample(i)
            Next
        End If
    End Sub
    Private Sub 报告设置ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 报告设置ToolStripMenuItem.Click

    End Sub

    ''' <summary>
    ''' Shows each channel's mean absolute value over all samples, rounded to two decimals and
    ''' separated by commas; samples 1 and -3 give 2.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim str As String = ""
        For selectRow As Integer = 0 To 3
            Dim value As Double = 0
            For i As Integer = 0 To r_DisplayDataIndex - 1
                value = value + Math.Abs(r_DisplayData(selectRow, i))
            Next
            str = str + Math.Round(value / r_DisplayDataIndex, 2).ToString + ","
        Next
        MsgBox("绝对值平均值：" & str, MsgBoxStyle.Question)
    End Sub

    Private Sub tspAddPatient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspAddPatient.Click
        '新增病人信息
        Dim instfrmPatient As New frmPatient
        instfrmPatient.ShowDialog()
        ' The shared AppendPatient flag is only set here, never cleared; it stays as it was when
        ' the dialog adds no patient.
        If instfrmPatient.AppendPatient Then
            AppendPatient = True
        End If

    End Sub

End Class
