' Exports, prints and opens the patient's study records from the main window, using the patient
' grid dgPatient and the study grid dgChild as the source of the current patient and study.
' Form-level fields such as p_ID, p_name, option_ID, OpenEggFileName and the
' AppendPatient/AppendStudy flags carry values between these handlers and the windows they open.
' BrowseData(ByRef) resolves the selected study's data file, and both the data viewer and Save As
' need that lookup to succeed first. Two settings readers load values from text files under
' MedIni: SystemSetup reads channel selections, and SetMainFreParameter reads versioned analysis
' parameters and rewrites its file with defaults when a line cannot be converted.
Imports System.Math
Imports System.IO
Imports System.Drawing.Printing
Imports System.Drawing
Imports System.Linq
Imports System.Data.OleDb

Imports MedFFT.MedFFT
Imports System.Data
Imports CrystalDecisions.Shared

Imports Microsoft.Office.Interop   'excel

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the patient fields and the selected study row into a copy of the Excel template; only
    ''' the copy chosen in the dialog is opened and saved.
    ''' </summary>
    Private Sub tspLSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspLSave.Click
        ' An empty grid has no CurrentRow, so the row lookups further down need this guard.
        If dgChild.RowCount <= 0 Then
            MsgBox("病人没有检测记录，请先检测！")
            Exit Sub
        End If
        Try
            Dim strSavePath As String, strTemplatePath As String
            ' saveFileDialog1.Filter 过滤条件：xls文件(*.xls)|*.xls|所有文件(*.*)|*.*
            Dim saveFileDialog1 As SaveFileDialog = New SaveFileDialog
            strTemplatePath = Application.StartupPath & "\Data\检测信息模板.xls"
            saveFileDialog1.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
            saveFileDialog1.InitialDirectory = Application.StartupPath & "\FileDat"
            saveFileDialog1.FilterIndex = 1
            saveFileDialog1.RestoreDirectory = True

            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                ' The overwrite flag is True, so an existing file with the chosen name is replaced
                ' by a fresh template copy.
                IO.File.Copy(strTemplatePath, saveFileDialog1.FileName, True)

                Try

                    Dim ExcelApp As New Microsoft.Office.Interop.Excel.Application
                    Dim ExcelBook As Microsoft.Office.Interop.Excel.Workbook
                    Dim ExcelSheet As Microsoft.Office.Interop.Excel.Worksheet
                    ExcelApp.Visible = False
                    ExcelBook = (CType(ExcelApp.Workbooks.Open(saveFileDialog1.FileName), _
                        Microsoft.Office.Interop.Excel.Workbook))
                    ExcelSheet = CType(ExcelBook.Sheets(1), _
                                        Microsoft.Office.Interop.Excel.Worksheet)

                    ' These cell positions must match the template layout: rows 2 and 3 hold the
                    ' patient fields in columns 2, 4, 6 and 8.
                    ExcelSheet.Cells(2, 2).value = p_ID
                    ExcelSheet.Cells(2, 4).value = p_name
                    ExcelSheet.Cells(2, 6).value = p_gender
                    ExcelSheet.Cells(2, 8).value = p_age
                    ExcelSheet.Cells(3, 2).value = p_phone
                    ExcelSheet.Cells(3, 4).value = p_hospitalID
                    ExcelSheet.Cells(3, 6).value = p_mainStatus


                    If dgChild.RowCount > 0 Then
                        Dim iRow As Integer = -1
                        iRow = dgChild.CurrentRow.Index
                        ' Study grid columns 1, 5, 4 and 6 go to cells B4, D4, B5 and D5. Column 7
                        ' is the diagnosed flag, tested below.
                        ExcelSheet.Cells(4, 2).value = dgChild(1, iRow).Value.ToString
                        ExcelSheet.Cells(4, 4).value = dgChild(5, iRow).Value.ToString
                        ExcelSheet.Cells(5, 2).value = dgChild(4, iRow).Value.ToString
                        ExcelSheet.Cells(5, 4).value = dgChild(6, iRow).Value.ToString

                        ' Report text is added only for studies marked diagnosed ("是").
                        If dgChild(7, iRow).Value.ToString = "是" Then

                            Dim CommandStr As String
                            ' Single quotes are doubled so the ID stays inside the SQL string
                            ' literal. The key is the shared option_ID field, which
                            ' TSLookReport_Click sets, not a value read from the current row.
                            CommandStr = "select * from DiagnoseReport where  操作编号='" & Replace(option_ID, "'", "''") & "'"
                            instclsPublic = New clsPublic

                            oleDbReader = instclsPublic.DataReader(oleDbConnection1, CommandStr)
                            ' Only the first matching report row is used: its fields 5 and 6 go to
                            ' A7 and A9.
                            If oleDbReader.Read Then

                                ExcelSheet.Cells(7, 1).value = (oleDbReader.GetValue(5))
                                ExcelSheet.Cells(9, 1).value = (oleDbReader.GetValue(6))
                            End If
                        End If
                    End If

                    ' Save, Close and Quit run in this order so the hidden Excel process ends
                    ' after the file is written.
                    ExcelBook.Save()
                    ExcelBook.Close()
                    ExcelApp.Quit()
                    MessageBox.Show("报告导出成功", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)

                Catch ex As Exception
                    MsgBox(ex.Message.ToString)
                End Try
            End If

        Catch ex As Exception
            MsgBox("数据导出出错：" & ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Draws a title and two rows of label/value pairs at fixed page coordinates. Labels sit at x =
    ''' 50, 350 and 650, and each value is drawn 150 units to the right of its label.
    ''' </summary>
    Private Sub PrintDocumentPatient_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentPatient.PrintPage

        Dim g As Graphics = e.Graphics
        Dim redpen As New Pen(Color.Black, 3)
        Dim StrFont As String = "宋体 "
        Dim a16 As New Font(StrFont, 16, FontStyle.Bold)
        g = e.Graphics
        g.DrawString("胃电图检测病人信息 ", a16, Brushes.Black, 330, 140)

        g.DrawString("病人编号：", a16, Brushes.Black, 50, 185)
        g.DrawString(p_ID, a16, Brushes.Black, 200, 185)
        g.DrawString("病人姓名：", a16, Brushes.Black, 350, 185)
        g.DrawString(p_name, a16, Brushes.Black, 500, 185)
        g.DrawString("性  别：", a16, Brushes.Black, 650, 185)
        g.DrawString(p_gender, a16, Brushes.Black, 800, 185)

        g.DrawString("年  龄：", a16, Brushes.Black, 50, 225)
        g.DrawString(p_age, a16, Brushes.Black, 200, 225)
        g.DrawString("身高(cm)：", a16, Brushes.Black, 350, 225)
        g.DrawString(p_high, a16, Brushes.Black, 500, 225)
        g.DrawString("体重(kg)：", a16, Brushes.Black, 650, 225)
        g.DrawString(p_bar, a16, Brushes.Black, 800, 225)


    End Sub
    Private Sub 打印ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印ToolStripMenuItem.Click
        ' TSPrintReport_Click does not read sender or e, so passing Nothing is enough here.
        TSPrintReport_Click(Nothing, Nothing)
    End Sub
    Private Sub 打印设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印设置ToolStripMenuItem.Click
        PageSetupDialog1.ShowDialog()

    End Sub


    Private Sub 初始化ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 初始化ToolStripMenuItem.Click
        Dim frmL As New frmLogon
        ' Show is modeless, so the logon window opens without blocking this form.
        frmL.Show()
    End Sub

    Private Sub 系统设置ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 系统设置ToolStripMenuItem.Click
        instfrmSysSetup = New frmSysSetup
        ' ShowDialog blocks until the setup window closes.
        instfrmSysSetup.ShowDialog()
    End Sub

    Private Sub 系统硬件诊断ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 系统硬件诊断ToolStripMenuItem.Click
        initfrmHardwareDiagnose = New frmHardwareDiagnose
        initfrmHardwareDiagnose.Show()
    End Sub

    Private Sub dgChild_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles dgChild.MouseDoubleClick
        BrowseData()
    End Sub
    ''' <summary>
    ''' Resolves the selected study file, hands it to a modal acquisition window through shared
    ''' fields, and reloads the grids if that window reports that it added records.
    ''' </summary>
    Private Sub BrowseData()
        Dim t_FilName As String = ""
        If Me.BrowseData(t_FilName) Then
            ' The stream is left open and passed on through View_dataPath for the acquisition
            ' window to read.
            Dim stream As Stream = New FileStream(t_FilName, FileMode.Open)
            If Not (stream Is Nothing) Then

                View_dataPath = stream

                bView_data = True
                instfrmAcquisition = New frmAcquisition

                OpenEggFilePath = t_FilName
                ' The append flags are cleared before the dialog opens, so only changes made
                ' during this session trigger a grid reload.
                AppendPatient = False
                iOpenDataType = 1
                bViewRun = False
                instfrmAcquisition.tspbtnSave.Enabled = True
                ' ShowDialog blocks, so the checks below see the flag values left by the closed
                ' window.
                instfrmAcquisition.ShowDialog()

                If AppendPatient Then
                    Dim strsql As String
                    strsql = "select * from patient order by 病人编号 desc"

                    ' Sorting in descending key order puts the newest patient at the top of the
                    ' grid.
                    instclsPublic.iniDataGridView(dgPatient, strsql, "patient")
                    AppendPatient = False

                End If
                If AppendStudy Then
                    Dim strsqlChild As String
                    strsqlChild = "select * from Study order by 操作编号 desc"
                    instclsPublic.iniDataGridView(dgChild, strsqlChild, "Study")
                    AppendStudy = False
                End If
            End If
        Else
            MsgBox("分析数据不存在")
        End If

    End Sub

    ''' <summary>
    ''' Reads the file name from column 3 of the current study row and returns True with file_path
    ''' expanded to the full path. For example, "a.egg" becomes StartupPath\FileDat\a.egg, while
    ''' OpenEggFileName keeps "a.egg". It returns False for an empty grid or a missing file.
    ''' </summary>
    Public Function BrowseData(ByRef file_path As String) As Boolean

        Dim i As Integer
        If dgChild.RowCount <= 0 Then
            Return False
        End If

        i = dgChild.CurrentRow.Index
        file_path = dgChild.Item(3, i).Value.ToString

        ' Column 13 holds the apply ID only when bMedHIS is set and the grid has more than 13
        ' columns.
        If bMedHIS And dgChild.ColumnCount > 13 Then
            ApplyID = dgChild.Item(13, i).Value.ToString
        End If


        ' An empty name makes this path point at the FileDat folder itself. File.Exists returns
        ' False for a folder, so the empty name is rejected here.
        If File.Exists(Application.StartupPath & "\FileDat\" & file_path) = False Then
            MessageBox.Show("当前分析数据不存在,请确定数据存在？", "警告...")
            Return False
        End If


        OpenEggFileName = file_path
        If file_path <> "" Then
            Dim strFileDir As String
            Try
                strFileDir = file_path
                file_path = Application.StartupPath & "\FileDat\" & file_path
                If File.Exists(file_path) = False Then
                    MsgBox("检测文件" & strFileDir & "没有找到，请查看文件是否存放在软件安装目录FileDat下！")
                    Return False
                End If
                Return True
            Catch ex As Exception
                MsgBox(ex.ToString)
                ' Nothing converts to False for a Boolean return value.
                Return Nothing
            End Try

        End If

    End Function


    ''' <summary>
    ''' Copies the current study's keys, doctor and date into shared fields before the report window
    ''' is created. The patient name comes from dgPatient's current row, not from dgChild.
    ''' </summary>
    Private Sub TSLookReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSLookReport.Click
        If Me.dgChild.RowCount > 0 Then
            If dgChild.CurrentRow.Index < 0 Then Exit Sub
            option_ID = dgChild.Item(1, dgChild.CurrentRow.Index).Value.ToString
            p_ID = dgChild.Item(0, dgChild.CurrentRow.Index).Value.ToString
            p_name = dgPatient.Item(1, dgPatient.CurrentRow.Index).Value.ToString
            doctor_name = dgChild.Item(4, dgChild.CurrentRow.Index).Value.ToString
            option_date = dgChild.Item(6, dgChild.CurrentRow.Index).Value.ToString

            instfrmDiagnoseReport = New frmDiagnoseReport
            instfrmDiagnoseReport.Show()
            instfrmDiagnoseReport.Save.Enabled = True
            instfrmDiagnoseReport.Update.Enabled = True

        End If
    End Sub

    ''' <summary>
    ''' 打印 
    ''' </summary>
    Private Sub TSPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSPrintReport.Click
        ' Opens the print window only when column 7 of the current study row marks the study as
        ' diagnosed.
        Dim iRow As Integer
        If dgChild.RowCount <= 0 Then
            MsgBox("病人没有检测记录，请先检测！")
            Exit Sub
        End If

        iRow = -1
        iRow = dgChild.CurrentRow.Index

        If dgChild(7, iRow).Value.ToString = "是" Then

            instfrmDiagnoseReportPrint = New frmDiagnoseReportPrint
            instfrmDiagnoseReportPrint.Show()

        Else
            MsgBox("此病人未诊断，请先诊断！")
        End If


    End Sub
    Private Sub TSBrowseData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TSBrowseData.Click
        BrowseData()

    End Sub

    Private Sub TSInputData_Click(sender As Object, e As EventArgs) Handles TSInputData.Click
        ' The toolbar input button runs the same Excel export as tspLSave.
        tspLSave_Click(Nothing, Nothing)
    End Sub



    ''' <summary>
    ''' Reads or writes the channel file selected by szString. The file has a header line followed
    ''' by four lines, one value per line. On read, "0" gives False and any other text gives True,
    ''' so writing 1,0,1,1 reads back as True,False,True,True. Any other szString returns False.
    ''' </summary>
    Public Function SystemSetup(ByVal n1 As Integer, ByVal n2 As Integer, ByVal n3 As Integer, ByVal n4 As Integer, ByVal szString As String) As Boolean


        Try

            If szString = "Read" Then
                If File.Exists(Application.StartupPath & "\MedIni\SysSetup") Then

                    Dim aLine As String
                    Dim sr As StreamReader = File.OpenText(Application.StartupPath & "\MedIni\SysSetup")
                    ' The header line is read and discarded; its content is never checked.
                    aLine = sr.ReadLine().ToString
                    Dim i As Integer = 0
                    For i = 0 To 3
                        ' On a file with fewer than five lines, ReadLine returns Nothing and
                        ' .ToString throws. The Catch then shows a message and returns False, and
                        ' any flags already read stay set.
                        aLine = sr.ReadLine().ToString
                        If aLine = "0" Then
                            bChannelSelectedSample(i) = False
                        Else
                            bChannelSelectedSample(i) = True

                        End If
                    Next
                    sr.Close()
                    Return True
                Else
                    MessageBox.Show("系统配置文件不存在，请先选择检查记录通道。", "信息提示...", MessageBoxButtons.OK, MessageBoxIcon.Information)

                    Return False
                End If
            End If
            If szString = "Write" Then
                If File.Exists(Application.StartupPath & "\MedIni\SysSetup") Then
                    File.Delete(Application.StartupPath & "\MedIni\SysSetup")
                End If
                Dim sw As StreamWriter = File.CreateText(Application.StartupPath & "\MedIni\SysSetup")
                sw.WriteLine("Version 1.0")
                sw.WriteLine(n1.ToString)
                sw.WriteLine(n2.ToString)
                sw.WriteLine(n3.ToString)
                sw.WriteLine(n4.ToString)
                sw.Close()
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.StackTrace.ToString, "信息提示...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Loads analysis parameters in a fixed line order. The first line is either a version tag or,
    ''' in older files, the NormalPLow value itself. A missing file leaves the current values
    ''' unchanged apart from the clamps at the end.
    ''' </summary>
    Public Function SetMainFreParameter() As Boolean
        Dim sr As StreamReader
        Dim aLine As String
        Try


            If File.Exists(Application.StartupPath & "\MedIni\MainFreParameter") Then
                sr = File.OpenText(Application.StartupPath & "\MedIni\MainFreParameter")
                aLine = sr.ReadLine()
                ' This is a plain string comparison. "V2021.05.06" >= "V2019.07.10" is True, and
                ' an old first line such as "2" compares below any "V" tag because digits sort
                ' before letters.
                If aLine >= "V2019.07.10" Then
                    NormalPLow = CSng(sr.ReadLine)
                Else
                    NormalPLow = CSng(aLine)
                End If
                NormalPHigh = CSng(sr.ReadLine)

                ' The second frequency band is present only in files tagged V2021.05.06 or later.
                If aLine >= "V2021.05.06" Then
                    NormalPLow2 = CSng(sr.ReadLine)
                    NormalPHigh2 = CSng(sr.ReadLine)
                End If


                BeforeEatTime = CInt(sr.ReadLine)

                AfterEatTime = CInt(sr.ReadLine)
                DispFrePic = CBool(sr.ReadLine)
                AfterEatCollectionBool = CBool(sr.ReadLine)

                Weidou_channel = CInt(sr.ReadLine)
                EntireStomach_channel(0) = CBool(sr.ReadLine)
                EntireStomach_channel(1) = CBool(sr.ReadLine)
                EntireStomach_channel(2) = CBool(sr.ReadLine)
                EntireStomach_channel(3) = CBool(sr.ReadLine)

                signal_type = CInt(sr.ReadLine)
                animal_type = CInt(sr.ReadLine)
                ' The four analysis-channel lines are read only if the file continues past
                ' animal_type.
                If sr.EndOfStream <> True Then
                    AnalyseChannel(0) = CBool(sr.ReadLine)
                    AnalyseChannel(1) = CBool(sr.ReadLine)
                    AnalyseChannel(2) = CBool(sr.ReadLine)
                    AnalyseChannel(3) = CBool(sr.ReadLine)
                End If
                '新增1个结果参数
                If aLine >= "V2019.07.10" Then
                    NormalWavePercent = CSng(sr.ReadLine)
                End If
                If aLine >= "V2021.05.06" Then
                    NormalWavePercent2 = CSng(sr.ReadLine)
                End If


                ' The channel-down flag exists only from the V2023.11.17 format onward.
                If aLine >= "V2023.11.17" Then
                    CheckChannelDown = CBool(sr.ReadLine)

                End If

                sr.Close()
                Return True
            End If

        Catch ex As Exception
            ' A line that fails to convert lands here. A subset of values is reset to defaults,
            ' and the whole file is rewritten in the newest format.
            If sr IsNot Nothing Then
                sr.Close()
            End If
            '默认给予设置值
            NormalPLow = 2
            NormalPHigh = 4
            BeforeEatTime = 30
            AfterEatTime = 30
            DispFrePic = True
            AfterEatCollectionBool = True

            NormalWavePercent = 65
            NormalPLow2 = 9
            NormalPHigh2 = 12
            NormalWavePercent2 = 65


            Weidou_channel = 2
            EntireStomach_channel(0) = True
            EntireStomach_channel(1) = True
            EntireStomach_channel(2) = True
            EntireStomach_channel(3) = True
            Dim sw As StreamWriter
            ' Windows treats forward slashes the same as backslashes, so this is the same file
            ' that was read above.
            If File.Exists(Application.StartupPath & "/MedIni/MainFreParameter") Then
                File.Delete(Application.StartupPath & "/MedIni/MainFreParameter")
            End If
            sw = File.CreateText(Application.StartupPath & "/MedIni/MainFreParameter")
            ' Writing the newest tag makes the next read take every version branch. The lines
            ' below follow the exact read order, and Boolean.ToString writes True/False, which
            ' CBool reads back.
            sw.WriteLine("V2023.11.17")

            sw.WriteLine(NormalPLow.ToString)
            sw.WriteLine(NormalPHigh.ToString)
            sw.WriteLine(NormalPLow2.ToString)
            sw.WriteLine(NormalPHigh2.ToString)

            sw.WriteLine(BeforeEatTime.ToString)

            sw.WriteLine(AfterEatTime.ToString)
            sw.WriteLine(DispFrePic.ToString)
            sw.WriteLine(AfterEatCollectionBool.ToString)
            sw.WriteLine(Weidou_channel.ToString)

            sw.WriteLine(EntireStomach_channel(0).ToString)
            sw.WriteLine(EntireStomach_channel(1).ToString)
            sw.WriteLine(EntireStomach_channel(2).ToString)
            sw.WriteLine(EntireStomach_channel(3).ToString)

            ' signal_type, animal_type, AnalyseChannel and CheckChannelDown are not reset, so
            ' their current values are saved, including any read before the failure.
            sw.WriteLine(signal_type.ToString)
            sw.WriteLine(animal_type.ToString)
            sw.WriteLine(AnalyseChannel(0).ToString)
            sw.WriteLine(AnalyseChannel(1).ToString)
            sw.WriteLine(AnalyseChannel(2).ToString)
            sw.WriteLine(AnalyseChannel(3).ToString)
            sw.WriteLine(NormalWavePercent.ToString)
            sw.WriteLine(NormalWavePercent2.ToString)
            sw.WriteLine(CheckChannelDown.ToString)

            sw.Close()
        End Try

        ' These clamps run after every path, including a missing file, so zero or negative bounds
        ' and times fall back to 2–4 and 30.
        If NormalPLow <= 0 Then
            NormalPLow = 2
        End If
        If NormalPHigh <= 0 Then
            NormalPHigh = 4
        End If
        If BeforeEatTime <= 0 Then
            BeforeEatTime = 30
        End If
        If AfterEatTime <= 0 Then
            AfterEatTime = 30
        End If
        Return True
    End Function

    Private Sub 焦虑抑郁测试ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 焦虑抑郁测试ToolStripMenuItem.Click

        ' New String(8) creates nine elements, indices 0 to 8. The hospital name and education
        ' level are fixed text; the rest come from the shared patient fields.
        Dim p_info As String() = New String(8) {}

        p_info(0) = "示范诊所" 'hospitalName
        p_info(1) = p_ID 'patientID
        p_info(2) = p_name 'patientName
        p_info(3) = p_gender 'patientGender
        p_info(4) = p_age 'patientBirth
        p_info(5) = p_high 'patientHight
        p_info(6) = p_bar 'patientWeight
        p_info(7) = p_mariage 'patientMarital
        p_info(8) = "大专" 'patientEducation

        Dim angstGrade As AngstDumpsGradeLib.AngstDumpsGrade = New AngstDumpsGradeLib.AngstDumpsGrade
        angstGrade.frmAngstdumpsGradeShow(oleDbConnection1, "SADS", p_info)

    End Sub

    Private Sub 另存为ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles 另存为ToolStripMenuItem.Click
        ' 当优化文件时，另存为
        Dim t_FilName As String = ""
        ' Save As copies the resolved data file. The dialog suggests the stored name
        ' OpenEggFileName, and the copy overwrites any file already at the chosen path.
        If Me.BrowseData(t_FilName) Then
            ' saveFileDialog1.Filter 过滤条件：egg文件(*.egg)|*.egg|所有文件(*.*)|*.*
            Dim saveFileDialog1 As New SaveFileDialog()
            saveFileDialog1.Filter = "egg files (*.egg)|*.egg|All files (*.*)|*.*"
            saveFileDialog1.FilterIndex = 1
            saveFileDialog1.RestoreDirectory = True
            saveFileDialog1.InitialDirectory = Application.StartupPath & "\FileDat"
            saveFileDialog1.FileName = OpenEggFileName

            If saveFileDialog1.ShowDialog() = DialogResult.OK Then
                Try

                    IO.File.Copy(t_FilName, saveFileDialog1.FileName, True)
                    MsgBox("文件已保存！")
                Catch ex As Exception
                    MsgBox("文件保存出错,请打开文件后另存为！")
                End Try

            End If
        End If

    End Sub

    ''' <summary>
    ''' Opens the Access database through ADODB, reads the Study field list and returns True only if
    ''' a field named 操作名称 exists. Both branches close the recordset before the connection.
    ''' </summary>
    Function SS() As Boolean
        Dim sc As New ADODB.Connection
        sc.ConnectionString = strConnAccess
        sc.Open()

        Dim rd As New ADODB.Recordset
        rd.Open("SELECT * FROM Study", sc)

        Dim i As Integer
        Dim fg As Boolean
        For i = 0 To rd.Fields.Count - 1
            If UCase(rd.Fields.Item(i).Name) = "操作名称" Then
                fg = True
                Exit For
            End If
        Next
        If fg Then
            rd.Close()
            sc.Close()

            Return True
        Else
            rd.Close()
            sc.Close()

            Return False
        End If

    End Function


End Class
