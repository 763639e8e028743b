Imports System.Data
Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports MEGG_4

''' <summary>
''' The report, print and export jobs, each from the main window or from the viewer it opens, on a
''' study whose analysis is done (the fixture runs the running spectrum and its report as a user
''' does); the files the jobs write are read back.
''' </summary>
Public Class ReportTests
    Implements IClassFixture(Of ReportTests.AnalysedStudy)

    ''' <summary>
    ''' Directory under the program's start folder that holds recordings. The fixture writes the
    ''' study's recording there, and the save-as test compares its copy byte for byte against that
    ''' file.
    ''' </summary>
    Friend Shared ReadOnly FileDat As String = Path.Combine(Application.StartupPath, "FileDat")
    ''' <summary>
    ''' A fresh folder for each test-class instance, which xUnit creates once per test. The "N"
    ''' format gives 32 hex digits with no hyphens, so runs never share output files.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "megg-rep-" & Guid.NewGuid().ToString("N"))

    ''' <summary>
    ''' Patient R001 with study 20261201-1: 5 minutes before the meal and 5 after, channel 1 at 3
    ''' cpm, 2 at 3 then 6, 3 at 2, 4 at 6 then 3; analysed from the viewer (运行谱, then 报告).
    ''' </summary>
    Public Class AnalysedStudy
        ''' <summary>
        ''' Four channels by 6000 samples. Columns 0 to 2999 are before the meal and 3000 to 5999
        ''' after it. The signal export test reads its expected raw values from here.
        ''' </summary>
        Public ReadOnly Samples(,) As Single

        Public Sub New()
            ' The database is reset and the UI driver started before any row is inserted, because
            ' everything below reads and writes this database.
            TestDb.Fresh()
            UiDriver.Start()
            ' The doctor and operator rows carry the same names the study row uses for 医生 and 操作者.
            TestDb.Exec("insert into person (医生编号,医生姓名,职务,联系方式,住址,工作单位,备注) values('D001','李医生','医师','1','','',''),('D002','王操作','操作者','2','','','')")
            TestDb.Exec("insert into patient (病人编号,病人名称,性别,年龄,身高,体重,出生年月,婚否,住址,联系方式,主要症状,住院号,备注,申请科室,执行科室,床号,申请医生,门诊号,ID号,是否婴幼儿) values('R001','王小丽','女','35','162','55','1991-03-02','已婚','宁波市海曙区','13800000001','餐后腹胀','ZY1234','','','','12','','','ID77','否')")
            ' The study starts with 分析 and 打印 at '否'. Its 数据路径 is the file name the recording is
            ' written under below, inside FileDat.
            TestDb.Exec("insert into study (病人编号,操作编号,操作类型,数据路径,医生,操作者,日期,分析,打印) values('R001','20261201-1','胃电图检测','R001-20261201-1.egg','李医生','王操作','2026-12-01','否','否')")
            ' Per the class summary, the four trailing numbers are the channel frequencies. b
            ' holds the before-meal half (3, 3, 2, 6) and a the after-meal half (3, 6, 2, 3), so
            ' channels 2 and 4 change rate at the meal.
            Dim b = EggFile.Sines(3000, 3, 3, 2, 6), a = EggFile.Sines(3000, 3, 6, 2, 3)
            ' VB upper bounds, so this is 4 rows by 6000 columns: one 3000-sample half for each of
            ' b and a.
            ReDim Samples(3, 5999)
            For c = 0 To 3
                For i = 0 To 2999
                    ' Sample i of the first half goes to column i and sample i of the second half
                    ' to column 3000 + i. For example, i = 0 fills columns 0 and 3000.
                    Samples(c, i) = b(c, i) : Samples(c, 3000 + i) = a(c, i)
                Next
            Next
            Directory.CreateDirectory(FileDat)
            EggFile.Write(Path.Combine(FileDat, "R001-20261201-1.egg"), "R001", "王小丽", Samples, "Version 1.2.0.1", 3000)
            ' The handler for the running-spectrum window is registered inside the viewer before
            ' its button is clicked, so it is waiting when that window appears.
            InViewer(Sub(v)
                         AfterShown("frmRundsp", Sub(r)
                                                     ' Pumps messages for 1.5 s so the running spectrum
                                                     ' is computed before its report button
                                                     ' (ToolStripButton4) is pressed; that report stores
                                                     ' the analysis values the tests read back.
                                                     UiDriver.Pump(1500)
                                                     CType(r, frmRundsp).ToolStripButton4.PerformClick()
                                                     r.Close()
                                                 End Sub)
                         v.tspbtnRundsp.PerformClick()
                     End Sub)
            ' The report window opened from the running spectrum outlives the viewer. Closing it
            ' here means no test starts with it still open.
            CloseOpen("frmRundspReport")
        End Sub
    End Class

    ''' <summary>
    ''' Kept so tests can compare exported signals against the fixture's Samples.
    ''' </summary>
    Private ReadOnly study As AnalysedStudy

    Public Sub New(ByVal study As AnalysedStudy)
        Me.study = study
        ' Runs before every test. It restarts the UI driver, makes the output folder, removes any
        ' diagnosis report and marks the study unanalysed. Tests that need a diagnosis or 分析='是'
        ' set them themselves.
        UiDriver.Start()
        Directory.CreateDirectory(dir)
        TestDb.Exec("delete from DiagnoseReport")
        TestDb.Exec("update study set 分析='否'")
    End Sub

    ''' <summary>Runs act on the next form of that type once it is loaded and shown (its Load may show messages first).</summary>
    Friend Shared Sub AfterShown(ByVal formType As String, ByVal act As Action(Of Form))
        ' The handler runs when the driver sees a form of that type. It does not act at once; a 50
        ' ms timer polls until the form has really been shown.
        UiDriver.OnForm(formType) = Sub(f)
                                        Dim t As New Timer With {.Interval = 50}
                                        AddHandler t.Tick, Sub()
                                                               ' Reads the non-public shown_raised field of Form.
                                                               ' Until it is true the tick does nothing, so act
                                                               ' never runs on a form still inside its Load, which
                                                               ' may be busy showing messages.
                                                               If Not CBool(GetType(Form).GetField("shown_raised", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)) Then Return
                                                               ' The timer is disposed before act runs. If act
                                                               ' opens a modal dialog, the nested message loop
                                                               ' would otherwise let the timer tick again and run
                                                               ' act a second time.
                                                               t.Dispose()
                                                               act(f)
                                                           End Sub
                                        t.Start()
                                    End Sub
    End Sub

    ''' <summary>The main window, the program's default instance of Form1, with R001's study chosen.</summary>
    Friend Shared Function MainWindow() As Form1
        ' Reaches the program's My.Forms object through reflection: its MyProject type, then the
        ' non-public static Forms property. Its Form1 property is the same default instance the
        ' program's own code uses.
        Dim forms = GetType(Form1).Assembly.GetType("MEGG_4.My.MyProject").GetProperty("Forms", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Dim f = CType(forms.GetType().GetProperty("Form1").GetValue(forms), Form1)
        f.Show()
        ' Selects the first patient, then the first study row. Later steps act on the study in
        ' that first row, which is why a newer study listed first becomes the one opened.
        f.dgPatient.CurrentCell = f.dgPatient(0, 0)
        f.dgChild.CurrentCell = f.dgChild(0, 0)
        Return f
    End Function

    ''' <summary>
    ''' Opens the study with 浏览数据, runs act in the viewer once it is shown, then closes the
    ''' viewer and the main window; what act throws is thrown here.
    ''' </summary>
    Friend Shared Sub InViewer(ByVal act As Action(Of frmAcquisition))
        ' act runs inside a timer callback, where an exception would not reach the test. It is
        ' caught here, then rethrown after the main window is closed, wrapped with the same
        ' message and the original as inner exception.
        Dim failure As Exception = Nothing
        AfterShown("frmAcquisition", Sub(f)
                                         Try
                                             act(CType(f, frmAcquisition))
                                         Catch ex As Exception
                                             failure = ex
                                         End Try
                                         ' The viewer is closed whether or not act threw, so no
                                         ' viewer is left open for the following steps.
                                         f.Close()
                                     End Sub)
        ' The handler is already registered before the open button is clicked, so it catches the
        ' viewer when it appears.
        Dim main = MainWindow()
        main.tspbtnOpen.PerformClick()
        main.Close()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>Closes the open forms of that type, or those whose title ends so (the Excel stand-in's windows).</summary>
    Friend Shared Sub CloseOpen(ByVal typeOrTitleEnd As String)
        ' Iterates over a copy because closing a form removes it from Application.OpenForms, which
        ' would break the live enumeration.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            ' A form matches on its type name or on the end of its title. For example, ".xls"
            ' closes every window titled with a path ending in that extension.
            If f.GetType().Name = typeOrTitleEnd OrElse f.Text.EndsWith(typeOrTitleEnd) Then f.Close()
        Next
    End Sub

    ''' <summary>The text a report window's viewer shows.</summary>
    Private Shared Function Shown(ByVal f As Form) As String
        ' Single throws unless the window has exactly one report viewer. Its first child's Text is
        ' what the assertions search for lines such as "name = value".
        Dim viewer = f.Controls.OfType(Of CrystalDecisions.Windows.Forms.CrystalReportViewer)().Single()
        Return viewer.Controls(0).Text
    End Function

    ''' <summary>
    ''' Queues the path on UiDriver.Files, a first-in-first-out queue, before the job that asks for
    ''' a file, then returns it so the test can read what was written there.
    ''' </summary>
    Private Function OutFile(ByVal name As String) As String
        Dim p = Path.Combine(dir, name)
        UiDriver.Files.Enqueue(p)
        Return p
    End Function

    ''' <summary>Exports the analysis report (打印报告, 导出报告) from the viewer to a file and returns its text.</summary>
    Private Function ExportedAnalysisReport(ByVal v As frmAcquisition, ByVal name As String) As String
        ' The path is queued before the report window opens, so the export button inside the
        ' window is the one that takes it.
        Dim p = OutFile(name)
        AfterShown("frmDataAnalyseReport", Sub(r)
                                               CType(r, frmDataAnalyseReport).btnExport.PerformClick()
                                               r.Close()
                                           End Sub)
        ' 打印报告 opens the analysis report window. The handler exports and closes it, and only then
        ' is the exported file read back.
        v.打印报告ToolStripMenuItem.PerformClick()
        Return File.ReadAllText(p)
    End Function

    ''' <summary>
    ''' Returns the first row's value of one column of AnalyseData for the analysed study, as
    ''' trimmed text. The column name is pasted into the SQL, and callers pass only fixed names such
    ''' as DFB1.
    ''' </summary>
    Private Shared Function Stored(ByVal column As String) As String
        Return TestDb.Rows("select " & column & " from AnalyseData where 操作编号='20261201-1'")(0)(0).ToString().Trim()
    End Function

    <Fact>
    Public Sub AnalysisReportExportsThePatientTheNumbersAndTheChosenPictures()
        ' Assigned inside the viewer callback and read only after InViewer has returned, by which
        ' time the callback has finished.
        Dim text As String = Nothing
        InViewer(Sub(v)
                     ' Pictures 1 and 4 are chosen before the export. The report is then expected
                     ' to carry the channel 1 and channel 4 pictures as 分析图1 and 分析图2.
                     AfterShown("frmSelectReportPicture", Sub(s)
                                                              Dim p = CType(s, frmSelectReportPicture)
                                                              p.ckbPic1.Checked = True
                                                              p.ckbPic4.Checked = True
                                                              p.btnOK.PerformClick()
                                                          End Sub)
                     v.选择报告图文ToolStripMenuItem.PerformClick()
                     text = ExportedAnalysisReport(v, "R001.doc")
                 End Sub)
        ' The header line names the layout file and the paper. A4 and the default layout are what
        ' hold before any report setting is changed.
        Assert.Contains("Layout: CRDataAnalyseReport.rpt    Paper: PaperA4", text)
        Assert.Contains("编号： R001", text)
        Assert.Contains("姓名： 王小丽", text)
        Assert.Contains("住院号：ZY1234", text)
        Assert.Contains("操作日期 = 2026-12-01", text)
        ' Channel 1 runs at 3 cpm, channel 4 at 6 then 3: the dominant frequencies the analysis
        ' stored are in the report, within a bin of the truth.
        Assert.Contains("DF1 = " & Stored("DFB1"), text)
        ' DF numbers run over both halves: DF1 to DF4 are the before-meal channels and DF5 to DF8
        ' the after-meal ones. So DF8 is 4 + 4, channel 4 after the meal (DFA4).
        Assert.Contains("DF8 = " & Stored("DFA4"), text)
        ' Channel 1 runs at 3 cpm and channel 4 at 6 cpm before the meal, so each stored peak must
        ' fall within half a cycle per minute of its rate.
        Assert.InRange(CSng(Stored("DFB1")), 2.5F, 3.5F)
        Assert.InRange(CSng(Stored("DFB4")), 5.5F, 6.5F)
        Assert.Contains("normal1 = " & Stored("NormalB1"), text)
        ' Reads the stored channel 1 and 4 picture blobs. The report shows each picture only as
        ' its byte count, so the lengths are compared.
        Dim pictures = TestDb.Rows("select 通道1分析图,通道4分析图 from picture where 操作编号='20261201-1'")(0)
        Assert.Contains("分析图1 = <" & CType(pictures(0), Byte()).Length & " bytes>", text)
        Assert.Contains("分析图2 = <" & CType(pictures(1), Byte()).Length & " bytes>", text)
        ' The export still goes ahead, but the constructor removed every diagnosis report, so the
        ' program also warns that the diagnosis is empty.
        Assert.Contains("诊断结果为空，请输入结果后再打印，", UiDriver.Messages)
    End Sub

    <Fact>
    Public Sub ReportSettingsChooseThePaperTheLayoutAndThePatientFields()
        ' The settings dialogs rewrite these three files, so their bytes are saved here and
        ' written back in Finally.
        Dim ini = Path.Combine(Application.StartupPath, "MedIni")
        Dim kept = {"ReportParameter", "PatientFieldSet", "ReportResultStomach"}.ToDictionary(Function(n) n, Function(n) File.ReadAllBytes(Path.Combine(ini, n)))
        Dim reports As New Dictionary(Of String, String)
        Try
            InViewer(Sub(v)
                         ' Four passes through the settings dialog. The B5 pass also changes the
                         ' patient fields, the result template and the signature. The 16K pass
                         ' changes only the paper. The last two change only the hospital title.
                         For Each choice In {"B5", "16K", "pelberex", "ralnera"}
                             Dim c = choice
                             ' A fresh handler is registered on each pass, just before the
                             ' settings menu item is clicked.
                             AfterShown("frmSetReportParameter", Sub(f)
                                                                     Dim s = CType(f, frmSetReportParameter)
                                                                     If c = "B5" Then
                                                                         ' The patient-field dialog's handler is registered
                                                                         ' before btnPatient opens it. It unticks the 住址 row,
                                                                         ' so the B5 report must not contain that field.
                                                                         AfterShown("formPatientFieldSet", Sub(p)
                                                                                                              Dim grid = CType(p, formPatientFieldSet).dgField
                                                                                                              For Each row As DataGridViewRow In grid.Rows
                                                                                                                  If row.Cells(0).Value.ToString() = "住址" Then row.Cells(1).Value = False
                                                                                                              Next
                                                                                                              CType(p, formPatientFieldSet).btnOK.PerformClick()
                                                                                                          End Sub)
                                                                         s.btnPatient.PerformClick()
                                                                         ' The new result template is saved into the
                                                                         ' ReportResultStomach file, whose first line is
                                                                         ' checked after the loop.
                                                                         AfterShown("formReportResultModel", Sub(m)
                                                                                                                CType(m, formReportResultModel).txtStomach.Text = "胃电图检查结果（新模板）" & vbCrLf & "餐前"
                                                                                                                CType(m, formReportResultModel).btnOK.PerformClick()
                                                                                                            End Sub)
                                                                         s.btnResult.PerformClick()
                                                                         s.ckbDoctorSign.Checked = True
                                                                         s.rdbTxtSign.Checked = True
                                                                         s.txtSign.Text = "李医生"
                                                                         s.rdbB5.Checked = True
                                                                     ElseIf c = "16K" Then
                                                                         s.rdb16K.Checked = True
                                                                     Else
                                                                         ' The title passes touch no paper button, yet their
                                                                         ' reports still say PaperB5. The paper chosen in the
                                                                         ' B5 pass carries over between passes.
                                                                         s.TextBox1.Text = c & "医院"
                                                                     End If
                                                                     s.txtReportSubTitle.Text = "胃电图检测报告"
                                                                     ' Each save produces one 报告参数设置成功。 message, so four
                                                                     ' passes give exactly four.
                                                                     s.Button1.PerformClick()
                                                                 End Sub)
                             v.报告设置ToolStripMenuItem1.PerformClick()
                             ' Each choice is exported to its own file, named after the choice, so
                             ' the reports can be checked separately afterwards.
                             reports(c) = ExportedAnalysisReport(v, c & ".doc")
                         Next
                     End Sub)
            Assert.Contains("Layout: CRDataAnalyseReport_B5.rpt    Paper: PaperB5", reports("B5"))
            Assert.Contains("txtDoctorSign = 李医生", reports("B5"))
            Assert.Contains("ReportSubTitle = 胃电图检测报告", reports("B5"))
            Assert.Contains("姓名： 王小丽", reports("B5"))
            Assert.DoesNotContain("住址", reports("B5"))
            Assert.StartsWith("胃电图检查结果（新模板）", File.ReadAllLines(Path.Combine(ini, "ReportResultStomach"))(0))
            ' The 16K report's header ends right after the layout name, with no Paper part; the
            ' trailing vbCrLf makes the assertion check that.
            Assert.Contains("Layout: CRDataAnalyseReport_16K.rpt" & vbCrLf, reports("16K"))
            Assert.Contains("Layout: CRDataAnalyseReport_telvilix.rpt    Paper: PaperB5", reports("pelberex"))
            Assert.Contains("病人姓名 = 王小丽", reports("pelberex"))
            Assert.Contains("ReportTitle = pelberex医院", reports("pelberex"))
            Assert.Contains("Layout: CRDataAnalyseReport_evvelor.rpt    Paper: PaperB5", reports("ralnera"))
            Assert.Equal(4, UiDriver.Messages.Where(Function(m) m = "报告参数设置成功。").Count())
        Finally
            ' Restores the saved settings files, then reloads the report parameters from them so
            ' later tests see the original settings.
            For Each k In kept
                File.WriteAllBytes(Path.Combine(ini, k.Key), k.Value)
            Next
            Call New clsPublic().SetReportParameter()
        End Try
    End Sub

    <Fact>
    Public Sub AnalysisReportGoesWhereTheHospitalSystemsDatabaseSays()
        ' The hospital system's install (its registry value and Data\GI.mdb with the Setting row)
        ' and what it adds to the program's database: study column 13 ApplyID and the Report table.
        Dim his = Path.Combine(dir, "his")
        ' Builds the hospital system's folder: Data holds GI.mdb with its Setting table, and
        ' Report is where the Setting row sends reports.
        Directory.CreateDirectory(Path.Combine(his, "Data"))
        Directory.CreateDirectory(Path.Combine(his, "Report"))
        File.WriteAllText(Path.Combine(his, "Data", "GI.sql"), "create table Setting (项目编码 varchar(50), 项目名称 varchar(50), 勾选项目 bit, 报告路径 varchar(255));")
        Dim cn As New OleDbConnection("Data Source=" & Path.Combine(his, "Data", "GI.mdb"))
        cn.Open()
        ' The ? placeholder is positional; its value is the Report folder, so the exported
        ' document must land in his\Report.
        Dim cmd As New OleDbCommand("insert into Setting values ('MED00200','胃电图仪',1,?)") With {.Connection = cn}
        cmd.Parameters.AddWithValue("?", Path.Combine(his, "Report"))
        cmd.ExecuteNonQuery()
        cn.Close()
        ' The four filler columns are added before ApplyID, so ApplyID comes after them in the
        ' study table's column order.
        For Each col In {"c9", "c10", "c11", "c12", "ApplyID"}
            TestDb.Exec("alter table study add column " & col & " varchar(50)")
        Next
        TestDb.Exec("update study set ApplyID='SQ0099'")
        TestDb.Exec("create table Report (ReportID varchar(50), StudyID varchar(50), 报告编号 varchar(50), 报告路径 varchar(255), 报告日期 varchar(50), 报告状态 varchar(50), 创建时间 varchar(50), 申请单号 varchar(50), 测压表现 ntext, 诊断结果 ntext)")
        ' The program finds the hospital install through this registry value. Finally deletes the
        ' key; passing False avoids an error if it is already gone.
        Using key = Registry.CurrentUser.CreateSubKey("SOFTWARE\MEDHIS")
            key.SetValue("StartupPath", his)
        End Using
        Try
            InViewer(Sub(v)
                         AfterShown("frmDataAnalyseReport", Sub(r)
                                                                CType(r, frmDataAnalyseReport).btnExport.PerformClick()
                                                                r.Close()
                                                            End Sub)
                         v.打印报告ToolStripMenuItem.PerformClick()
                     End Sub)
            Dim row = TestDb.Rows("select StudyID,报告编号,申请单号,报告状态 from Report")
            ' 报告编号 is the patient number, a hyphen, the patient name, then the ApplyID SQ0099.
            ' 申请单号 is the ApplyID itself and the state is 新建.
            Assert.Equal({"20261201-1", "R001-王小丽SQ0099", "SQ0099", "新建"}, row(0).ItemArray.Select(Function(o) o.ToString()).ToArray())
        Finally
            Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\MEDHIS", False)
            ' Resets the program's globals tied to the hospital install, so later tests run
            ' without it. The columns added to study stay, and only the Report table is dropped.
            bMedHIS = False
            ApplyID = Nothing
            TestDb.Exec("drop table Report")
        End Try
        ' No output path was queued for this test. The document's place comes from the Setting
        ' row's folder and its name from 报告编号 plus ".doc".
        Dim doc = Path.Combine(his, "Report", "R001-王小丽SQ0099.doc")
        Assert.Contains("姓名： 王小丽", File.ReadAllText(doc))
        Assert.Contains("报告导出成功", UiDriver.Messages)
    End Sub

    <Fact>
    Public Sub ResultReportShowsThePatientAndTheNumbers()
        Dim text As String = Nothing
        InViewer(Sub(v)
                     AfterShown("frmDisplayResultReport", Sub(r)
                                                              text = Shown(r)
                                                              r.Close()
                                                          End Sub)
                     v.显示结果ToolStripMenuItem.PerformClick()
                     ' Keeps the viewer open for half a second so the result window can show and
                     ' the handler can read and close it.
                     UiDriver.Pump(500)
                 End Sub)
        Assert.Contains("病人姓名 = 王小丽", text)
        ' DF2 is channel 2 before the meal (DFB2), while DP6 is 4 + 2, channel 2 after the meal
        ' (DPA2).
        Assert.Contains("DF2 = " & Stored("DFB2"), text)
        Assert.Contains("DP6 = " & Stored("DPA2"), text)
        Assert.Contains("RP2 = " & Stored("RP2"), text)
    End Sub

    <Fact>
    Public Sub DiagnosisReportIsSavedModifiedAndPrinted()
        Dim printed As String = Nothing, patient As String = Nothing
        InViewer(Sub(v)
                     AfterShown("frmDiagnoseReport", Sub(f)
                                                         Dim d = CType(f, frmDiagnoseReport)
                                                         patient = d.tbP_ID.Text & " " & d.tbP_Name.Text
                                                         d.rtbDiagnose_result.Text = "餐后胃动过缓"
                                                         d.rtbDoctor_advice.Text = "复查"
                                                         ' Save first stores the record. Update then rewrites
                                                         ' it with the new result, giving the messages
                                                         ' 数据保存成功！ and 修改成功！ in that order.
                                                         d.Save.PerformClick()
                                                         d.rtbDiagnose_result.Text = "餐后胃电节律正常"
                                                         d.Update.PerformClick()
                                                         AfterShown("frmDiagnoseReportPrint", Sub(p)
                                                                                                  printed = Shown(p)
                                                                                                  p.Close()
                                                                                              End Sub)
                                                         ' The print window's handler is registered before
                                                         ' Button3 opens it, and the pump gives it time to
                                                         ' run before the diagnosis form is closed.
                                                         d.Button3.PerformClick()
                                                         UiDriver.Pump(500)
                                                         d.Close()
                                                     End Sub)
                     v.编辑报告团ToolStripMenuItem.PerformClick()
                     ' Keeps the viewer alive while the diagnosis form's handler works through
                     ' save, update and print.
                     UiDriver.Pump(1500)
                 End Sub)
        Assert.Equal("R001 王小丽", patient)
        Assert.Equal({"数据保存成功！", "修改成功！"}, UiDriver.Messages.Where(Function(m) m.EndsWith("成功！")).ToArray())
        ' The stored row has the updated result but still the first advice, because only the
        ' result was changed before Update.
        Dim row = TestDb.Rows("select 病人姓名,诊断结果,医生建议 from DiagnoseReport where 操作编号='20261201-1'")(0)
        Assert.Equal({"王小丽", "餐后胃电节律正常", "复查"}, row.ItemArray.Select(Function(o) o.ToString()).ToArray())
        Assert.Contains("诊断结果 = 餐后胃电节律正常", printed)
        ' The constructor set 分析 to '否', so '是' shows that saving the diagnosis marked the study
        ' analysed.
        Assert.Equal("是", TestDb.Rows("select 分析 from study")(0)(0))

        ' With channels 2 and 4 cleared in 系统设置, as the start reads them for this older
        ' recording, their before-meal peaks stay 0.
        Dim df As DataRow = Nothing
        Try
            InViewer(Sub(v)
                         ' Only channels 1 and 3 are selected. Finally restores all four so later
                         ' tests read every channel.
                         bChannelSelectedSample = {True, False, True, False}
                         AfterShown("frmDiagnoseReport", Sub(f)
                                                             ' The diagnosis form's grid is bound to a DataTable.
                                                             ' This takes the row whose 参数名称 is DF, with one
                                                             ' column per channel and meal half.
                                                             df = CType(CType(f, frmDiagnoseReport).DataGridView1.DataSource, DataTable).Select("参数名称='DF'")(0)
                                                             f.Close()
                                                         End Sub)
                         v.编辑报告团ToolStripMenuItem.PerformClick()
                         UiDriver.Pump(1500)
                     End Sub)
        Finally
            bChannelSelectedSample = {True, True, True, True}
        End Try
        Assert.Equal({"0", "0"}, {df("2通道餐前"), df("4通道餐前")})
        ' Channel 1 is still selected and runs at 3 cpm, so its before-meal peak is nonzero.
        Assert.NotEqual("0", df("1通道餐前"))
    End Sub

    <Fact>
    Public Sub ReportsOfAStudyNotAnalysedGiveTheProgramsOwnMessage()
        ' A second study that points at the same recording file but has no analysis stored for it.
        TestDb.Exec("insert into study (病人编号,操作编号,操作类型,数据路径,医生,操作者,日期,分析,打印) values('R001','20261202-1','胃电图检测','R001-20261201-1.egg','李医生','王操作','2026-12-02','否','否')")
        Try
            ' The newer study comes first in the list, so the viewer opens it.
            InViewer(Sub(v)
                         v.显示结果ToolStripMenuItem.PerformClick()
                         v.打印报告ToolStripMenuItem.PerformClick()
                     End Sub)
            ' Both the result display and the report print give the same message for the
            ' unanalysed study.
            Assert.Equal({"记录未找到，请先用运行谱分析获取数据！", "记录未找到，请先用运行谱分析获取数据！"}, UiDriver.Messages.Where(Function(m) m.StartsWith("记录")).ToArray())
            ' Cleared so the later check sees only messages raised from here on.
            UiDriver.Messages.Clear()
            ' 查看报告 and the running-spectrum report as at the program's start, before any analysis.
            myArr = New String(3, 7) {}
            myArr2 = New String(3, 7) {}
            BeforeEat_ds = New Single(3) {}
            bViewSigal = False
            Dim main = MainWindow()
            ' option_ID shows the main window picked the newer study, which is listed first.
            Assert.Equal("20261202-1", option_ID)
            AfterShown("frmDiagnoseReport", Sub(f) f.Close())
            main.TSLookReport.PerformClick()
            UiDriver.Pump(500)
            AfterShown("frmRundspReport", Sub(f) f.Close())
            ' The running-spectrum report is created and shown directly, not from a menu; its
            ' handler closes it after it is shown.
            Call New frmRundspReport().Show()
            UiDriver.Pump(500)
            main.Close()
            ' Apart from the file-association notice, these two reports raise exactly one message:
            ' 无图片数据，请先用运行谱分析。.
            Assert.Equal({"无图片数据，请先用运行谱分析。"}, UiDriver.Messages.Where(Function(m) m <> "胃电图检测文件双击打开关联成功！").ToArray())
        Finally
            ' The extra study is removed so later tests again see only the analysed study.
            TestDb.Exec("delete from study where 操作编号='20261202-1'")
        End Try
    End Sub

    <Fact>
    Public Sub StudyInformationGoesToExcel()
        ' Values follow DiagnoseReport's column order: study, patient number, name, doctor, date,
        ' result and advice.
        TestDb.Exec("insert into DiagnoseReport values('20261201-1','R001','王小丽','李医生','2026-12-01','餐后胃动过缓','复查')")
        TestDb.Exec("update study set 分析='是'")
        ' The Excel export takes the queued path when TSInputData is clicked.
        Dim xls = OutFile("study.xls")
        Dim main = MainWindow()
        main.TSInputData.PerformClick()
        main.Close()
        ' Opens the written workbook with Excel interop; cell positions are row then column, both
        ' counted from 1.
        Dim book = New Microsoft.Office.Interop.Excel.Application().Workbooks.Open(xls)
        Dim sheet As Microsoft.Office.Interop.Excel.Worksheet = book.Sheets(1)
        ' Row 2 holds number, name, sex and age in the even columns 2, 4, 6 and 8.
        Assert.Equal({"R001", "王小丽", "女", "35"}, {sheet.Cells(2, 2).Value, sheet.Cells(2, 4).Value, sheet.Cells(2, 6).Value, sheet.Cells(2, 8).Value})
        Assert.Equal({"13800000001", "ZY1234", "餐后腹胀"}, {sheet.Cells(3, 2).Value, sheet.Cells(3, 4).Value, sheet.Cells(3, 6).Value})
        Assert.Equal({"20261201-1", "王操作", "李医生", "2026-12-01"}, {sheet.Cells(4, 2).Value, sheet.Cells(4, 4).Value, sheet.Cells(5, 2).Value, sheet.Cells(5, 4).Value})
        ' The diagnosis result sits in row 7 and the advice in row 9, both in column 1.
        Assert.Equal({"餐后胃动过缓", "复查"}, {sheet.Cells(7, 1).Value, sheet.Cells(9, 1).Value})
        Assert.Contains("报告导出成功", UiDriver.Messages)
    End Sub

    <Fact>
    Public Sub SaveAsCopiesTheRecordingAndPrintShowsTheStudysDiagnosis()
        TestDb.Exec("insert into DiagnoseReport values('20261201-1','R001','王小丽','李医生','2026-12-01','餐后胃动过缓','复查')")
        TestDb.Exec("update study set 分析='是'")
        ' 另存为 takes this queued path. The copy must match the original recording in FileDat byte
        ' for byte.
        Dim copy = OutFile("copy.egg")
        Dim printed As String = Nothing
        Dim main = MainWindow()
        main.另存为ToolStripMenuItem.PerformClick()
        ' Registered before the print menu item so the print window is caught, read and closed.
        AfterShown("frmDiagnoseReportPrint", Sub(p)
                                                 printed = Shown(p)
                                                 p.Close()
                                             End Sub)
        main.打印ToolStripMenuItem.PerformClick()
        UiDriver.Pump(500)
        main.Close()
        Assert.Equal(File.ReadAllBytes(Path.Combine(FileDat, "R001-20261201-1.egg")), File.ReadAllBytes(copy))
        Assert.Contains("文件已保存！", UiDriver.Messages)
        Assert.Contains("病人姓名 = 王小丽", printed)
        Assert.Contains("诊断结果 = 餐后胃动过缓", printed)
    End Sub

    <Fact>
    Public Sub PatientStatisticsGoToExcel()
        Dim xls = OutFile("stats.xls")
        Dim patients As Form = Nothing
        ' The patient window is stored so it can be disposed once tspbtnNew returns.
        AfterShown("frmPatient", Sub(p)
                                     patients = p
                                     AfterShown("frmExport", Sub(e)
                                                                 Dim x = CType(e, frmExport)
                                                                 ' The date range spans November and December 2026
                                                                 ' and so includes the study date 2026-12-01.
                                                                 x.dtpStart.Value = New Date(2026, 11, 1)
                                                                 x.dtpEnd.Value = New Date(2026, 12, 31)
                                                                 x.btnOK.PerformClick()
                                                             End Sub)
                                     CType(p, frmPatient).btnExport.PerformClick()
                                     p.Close()
                                 End Sub)
        Dim main = MainWindow()
        main.tspbtnNew.PerformClick()
        ' Disposed while its owner is open: left to the finalizer, Mono lays out the closed owner.
        patients.Dispose()
        main.Close()
        Dim lines = File.ReadAllLines(xls)
        Assert.Equal("患者信息统计", lines(0))
        ' The first data row is tab-separated and joins patient and study fields, ending with the
        ' ID number.
        Assert.Equal("R001	王小丽	女	35	162	55	已婚	餐后腹胀	ZY1234	2026-12-01	12	李医生	王操作	ID77", lines(2))
        Assert.Contains("数据导出成功！", UiDriver.Messages)
    End Sub

    <Fact>
    Public Sub ViewerExportsThePictureAndTheRawAndFilteredSignal()
        ' These paths are queued in the loop below, one per export, so they are built with
        ' Path.Combine rather than OutFile.
        Dim picture = Path.Combine(dir, "curves.jpg"), shot = Path.Combine(dir, "shot.jpg")
        Dim rawXls = Path.Combine(dir, "raw.xls"), filteredXls = Path.Combine(dir, "filtered.xls")
        Dim rawTxt = Path.Combine(dir, "raw.txt"), filteredTxt = Path.Combine(dir, "filtered.txt")
        Try
            InViewer(Sub(v)
                     ' The filter on (参数设置, 滤波), which filters the recording on view.
                     AfterShown("frmFIRParameter", Sub(f)
                                                       ' The global that this box sets is reset in Finally,
                                                       ' so later tests see unfiltered signals.
                                                       CType(f, frmFIRParameter).FIR_PSD.Checked = True
                                                       f.Close()
                                                   End Sub)
                     v.参数设置ToolStripMenuItem.PerformClick()
                     ' Each tuple pairs an output path with the menu item whose export writes it.
                     ' Each path is queued just before its click, so exports take their paths in
                     ' order.
                     For Each job In {Tuple.Create(picture, v.图形导出ToolStripMenuItem1), Tuple.Create(rawXls, v.原始信号导出至文本ToolStripMenuItem),
                                      Tuple.Create(filteredXls, v.滤波信号导出至ExcelToolStripMenuItem), Tuple.Create(rawTxt, v.ExToolStripMenuItem),
                                      Tuple.Create(filteredTxt, v.滤波信号导出至文本ToolStripMenuItem)}
                         UiDriver.Files.Enqueue(job.Item1)
                         job.Item2.PerformClick()
                     Next
                     UiDriver.Files.Enqueue(shot)
                     ' The screenshot button writes shot.jpg, which must have the same size as the
                     ' exported curve picture.
                     v.ToolStripButton1.PerformClick()
                     ' A place where no file can be written: the export says so.
                     UiDriver.Files.Enqueue("/proc/raw.xls")
                     v.原始信号导出至文本ToolStripMenuItem.PerformClick()
                     ' Closes the windows titled with an .xls path that the Excel exports open.
                     CloseOpen(".xls")
                 End Sub)
        Finally
            FIR_PSD_bool = False
        End Try
        Using img As New Bitmap(picture), img2 As New Bitmap(shot)
            Assert.True(img.Width > 600 AndAlso img.Size = img2.Size)
        End Using
        Dim raw = File.ReadAllLines(rawTxt)
        ' Header lines give the total of 6000 samples and the 3000 before the meal, matching the
        ' two halves joined in the fixture.
        Assert.Equal("Data length:6000", raw(3))
        Assert.Equal("Data length Before Eat:3000", raw(4))
        Dim rawRows = File.ReadAllLines(rawXls)
        Assert.Equal("6000", rawRows(0))
        For Each i In {1, 2999, 3500}
            Dim cells = raw(6 + i).Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
            Assert.Equal(i.ToString(), cells(0))
            For c = 0 To 3
                Assert.Equal(study.Samples(c, i), CDbl(cells(1 + c)), 3)
                ' In the raw Excel rows, channel c is in column 2c (0, 2, 4 and 6). Values are
                ' compared to 3 decimal places.
                Assert.Equal(study.Samples(c, i), CDbl(rawRows(1 + i).Split(ControlChars.Tab)(2 * c)), 3)
            Next
        Next
        ' Both filtered exports hold the same filtered signal, which differs from the raw samples.
        Dim filtered = File.ReadAllLines(filteredTxt)
        Dim filteredRows = File.ReadAllLines(filteredXls)
        ' The filtered text file has no header: line i holds sample i, one tab-separated column
        ' per channel.
        Assert.Equal(6000, filtered.Length)
        For Each i In {200, 2999, 3500}
            Dim f = filtered(i).Split(ControlChars.Tab)
            Dim x = filteredRows(1 + i).Split(ControlChars.Tab)
            For c = 0 To 3
                ' The two filtered exports are compared as text, so both must format the values
                ' the same way.
                Assert.Equal(x(2 * c), f(c))
            Next
        Next
        ' Sample 2999 of channel 1, filtered, must differ from the raw value and from "0".
        Assert.NotEqual(study.Samples(0, 2999), CSng(filtered(2999).Split(ControlChars.Tab)(0)))
        Assert.NotEqual("0", filtered(2999).Split(ControlChars.Tab)(0))
        Assert.Single(UiDriver.Messages.Where(Function(m) m.Contains("/proc/raw.xls")))
    End Sub

    <Fact>
    Public Sub PrintPreviewPageDrawsTheCurves()
        ' The bitmap is the size of the page bounds given below, and the margins leave a 700 by
        ' 1000 drawing area.
        Using page As New Bitmap(800, 1100)
            InViewer(Sub(v)
                         Using g = Graphics.FromImage(page)
                             g.Clear(Color.White)
                             Dim args As New Printing.PrintPageEventArgs(g, New Rectangle(50, 50, 700, 1000), New Rectangle(0, 0, 800, 1100), Nothing)
                             ' What the print preview's controller raises for each page.
                             GetType(Printing.PrintDocument).GetMethod("OnPrintPage", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(v.PrintDocumentAcq, {args})
                         End Using
                     End Sub)
            ' The viewer's channel curves land on the page: blue (channel 1) pixels are there.
            Dim blue = 0
            ' Samples every second pixel, 400 by 550 points, and counts the strongly blue ones.
            ' More than 50 shows the channel 1 curve was drawn.
            For x = 0 To 799 Step 2
                For y = 0 To 1099 Step 2
                    Dim p = page.GetPixel(x, y)
                    If p.B > 150 AndAlso p.R < 100 AndAlso p.G < 100 Then blue += 1
                Next
            Next
            Assert.True(blue > 50, blue.ToString())
        End Using
    End Sub

    <Fact>
    Public Sub HardwareSelfTestReportGoesToExcel()
        Dim xls = OutFile("hardware.xls")
        ' What a finished two-minute stability test leaves: its recording read back and analysed.
        Dim egg = Path.Combine(dir, "test.egg")
        ' Four channels at 3 cpm, 1210 samples each. Over the 120 s collection time that is 1210 /
        ' 120 ≈ 10.08 samples a second, the 采样频率 the report is expected to show.
        EggFile.Write(egg, "R001", "王小丽", EggFile.Sines(1210, 3, 3, 3, 3))
        Using s = File.OpenRead(egg)
            ' The recording is read back as the program reads a test recording; the read must
            ' report success before the analysis can run.
            Assert.True(New clsPublic().Readfile_data(s))
        End Using
        CollectionTime = 120
        Assert.True(New clsPublic().HardwareParameterAnalyse(r_DisplayDataIndex))
        ' Marks the stability test as finished for the diagnosis window. Finally clears the flag
        ' so later tests do not see a finished test.
        Stability_End = True
        Try
            Dim main = MainWindow()
            AfterShown("frmHardwareDiagnose", Sub(f)
                                                  CType(f, frmHardwareDiagnose).ReportOutput.PerformClick()
                                                  f.Close()
                                              End Sub)
            main.系统硬件诊断ToolStripMenuItem.PerformClick()
            UiDriver.Pump(1500)
            main.Close()
        Finally
            Stability_End = False
        End Try
        Dim rows = File.ReadAllLines(xls).Select(Function(l) l.Split(ControlChars.Tab)).ToArray()
        ' Rows are split on tabs. Row 4 pairs 通道1 with channel 1's stability, formatted with the
        ' invariant culture as the report writes it.
        Assert.Equal("2", rows(1)(1))
        Assert.Equal({"通道1", Stability(0).ToString(Globalization.CultureInfo.InvariantCulture)}, rows(4).Take(2).ToArray())
        Assert.InRange(Stability(0), 70.0F, 71.0F)   ' a sine of amplitude 100 has a standard deviation of 70.7
        Assert.Contains("采样频率：10.08", rows(9)(0))
        ' Channel 1's stability of about 70.7 makes the report declare it failed.
        Assert.Contains("第1道稳定度不合格", rows(11)(0))
        Assert.Contains("报告数据导出成功!", UiDriver.Messages)
    End Sub
End Class
