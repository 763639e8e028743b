Imports System.Data
Imports System.Reflection
Imports System.Windows.Forms
Imports MEGG_4

''' <summary>
''' 001's main window: its start, the search, choosing a patient and a study, the layout, moving a
''' study to another patient (数据转移) and database maintenance (初始化).
''' </summary>
Public Class MainWindowTests
    ''' <summary>
    ''' xUnit builds a new instance of the class for every test, so each test begins with
    ''' TestDb.Fresh() and UiDriver.Start() before its own rows are added.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
        UiDriver.Start()
    End Sub

    ''' <summary>
    ''' The test that shows the main window expects 李医生 (医师) in cbdoctorName and 王操作 (操作者) in
    ''' cboptionName; the logon test types these 医生编号 values as passwords.
    ''' </summary>
    Private Shared Sub AddPeople()
        TestDb.Exec("insert into person (医生编号,医生姓名,职务,联系方式,住址,工作单位,备注) values('D001','李医生','医师','1','','',''),('D002','王操作','操作者','2','','','')")
    End Sub

    ''' <summary>What a user's double-click or click on a grid raises.</summary>
    Private Shared Sub Raise(ByVal grid As DataGridView, ByVal onEvent As String, ByVal e As EventArgs)
        ' GetMethod matches the non-public instance method by name and by e's exact runtime type,
        ' so OnMouseClick needs a MouseEventArgs and OnDoubleClick a plain EventArgs; if nothing
        ' matches, Nothing comes back and Invoke throws.
        grid.GetType().GetMethod(onEvent, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(grid, {e})
    End Sub

    <Fact>
    Public Sub StartsOnAnEmptyDatabase()
        Using main As New Form1()
            main.Show()
            UiDriver.Pump(200)
            ' At start the only message box allowed is the file-association notice; any other text
            ' fails the test.
            Assert.DoesNotContain(UiDriver.Messages, Function(m) m <> "胃电图检测文件双击打开关联成功！")
            Assert.Equal("病人编号", main.cmbWord.Text)
            Assert.Equal(21, main.cmbWord.Items.Count)
            Assert.Equal(0, main.dgPatient.RowCount)
            ' An empty person table leaves the doctor list empty.
            Assert.Equal(0, main.cbdoctorName.Items.Count)
            Assert.Equal("设备工作正常!", main.tspDevice_statue.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FindsPatientsAndShowsTheChosenStudyWithItsDiagnosis()
        AddPeople()
        TestDb.AddPatient("P001", "张三")
        TestDb.AddPatient("P002", "张小明")
        TestDb.AddPatient("P003", "李四")
        TestDb.AddStudy("P002", "20261201-1")
        TestDb.AddStudy("P002", "20261202-1")
        ' The seven values fill DiagnoseReport in column order and belong to the older study,
        ' 20261201-1, so the newer study has no diagnosis.
        TestDb.Exec("insert into DiagnoseReport values(?,?,?,?,?,?,?)", "20261201-1", "P002", "张小明", "李医生", "2026-12-01", "餐后胃动过缓", "复查")
        Using main As New Form1()
            main.Show()
            Assert.Equal("李医生", main.cbdoctorName.Text)
            Assert.Equal("王操作", main.cboptionName.Text)
            Assert.Equal(3, main.dgPatient.RowCount)

            ' 病人名称 with 张 matches 张三 and 张小明 but not 李四, which gives the 2 rows checked next.
            main.cmbWord.Text = "病人名称"
            main.txtFiled.Text = "张"
            main.btnCheck.PerformClick()
            Assert.Equal(2, main.dgPatient.RowCount)
            ' The row holding P002 is looked up instead of assuming the order in which the grid
            ' lists the two matches.
            main.dgPatient.CurrentCell = main.dgPatient(0, Enumerable.Range(0, 2).First(Function(r) main.dgPatient(0, r).Value = "P002"))
            Assert.Equal("病人编号：P002", main.lbPatientID.Text)
            ' Studies are listed in column 1 newest first, and the first becomes current, setting
            ' option_ID; it has no report, so RichTextBox1 stays empty.
            Assert.Equal({"20261202-1", "20261201-1"}, main.dgChild.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(1).Value).ToArray())
            Assert.Equal("20261202-1", option_ID)
            Assert.Equal("", main.RichTextBox1.Text)

            ' Selecting the second study reloads option_ID, the diagnosis text and option_date
            ' from that study's DiagnoseReport row.
            main.dgChild.CurrentCell = main.dgChild(0, 1)
            Assert.Equal("20261201-1", option_ID)
            Assert.Equal("餐后胃动过缓", main.RichTextBox1.Text)
            Assert.Equal("2026-12-01", option_date)

            ' After the window narrows by 200, the layout must still start Label2 where dgChild
            ' ends, measured from Label1.Left.
            main.Width -= 200
            Assert.Equal(main.Label1.Left + main.dgChild.Width, main.Label2.Left)
        End Using
        ' Checked after the form is disposed, so messages shown while closing are counted too.
        Assert.DoesNotContain(UiDriver.Messages, Function(m) m <> "胃电图检测文件双击打开关联成功！")
    End Sub

    <Fact>
    Public Sub MovesAStudyWithItsDiagnosisToAnotherPatient()
        TestDb.AddPatient("P001", "张三")
        TestDb.AddPatient("P002", "李四")
        ' temp-9 carries the same name as P002, so the search by 病人名称 finds both.
        TestDb.AddPatient("temp-9", "李四")
        TestDb.AddStudy("temp-9", "20261201-1")
        TestDb.Exec("insert into DiagnoseReport values(?,?,?,?,?,?,?)", "20261201-1", "temp-9", "李四", "李医生", "2026-12-01", "正常", "")
        Dim offered As String = ""
        ' This handler runs when the move opens frmPatientSearch: it searches with an empty
        ' txtFiled, records the ids offered, picks P002 and double-clicks to choose it.
        UiDriver.OnForm("frmPatientSearch") =
            Sub(f)
                Dim s = CType(f, frmPatientSearch)
                s.cmbWord.Text = "病人名称"
                s.btnCheck.PerformClick()
                offered = String.Join(",", s.dgPatient.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value).OrderBy(Function(v) v))
                s.dgPatient.CurrentCell = s.dgPatient(0, s.dgPatient.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value = "P002").Index)
                Raise(s.dgPatient, "OnDoubleClick", EventArgs.Empty)
            End Sub
        Using main As New Form1()
            main.Show()
            main.dgPatient.CurrentCell = main.dgPatient(0, main.dgPatient.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value = "temp-9").Index)
            Assert.Equal(1, main.dgChild.RowCount)
            ' The menu item opens the search, asks for confirmation and moves the current
            ' patient's study, after which temp-9's study list is empty.
            main.数据转移ToolStripMenuItem.PerformClick()
            Assert.Equal(0, main.dgChild.RowCount)
        End Using
        ' temp-9, the patient the study comes from, is not offered as a target.
        Assert.Equal("P001,P002", offered)
        Assert.Contains("确定要将数据转移到以下患者：" & vbCrLf & "病人编号：P002" & vbCrLf & "病人姓名：李四", UiDriver.Messages)
        Assert.Equal("P002", TestDb.Rows("select 病人编号 from study").Cast(Of DataRow).Single()(0))
        ' The diagnosis moves along with the study: it takes the new patient's 病人编号 and 病人姓名.
        Assert.Equal({"P002", "李四"}, TestDb.Rows("select 病人编号,病人姓名 from DiagnoseReport").Cast(Of DataRow).Single().ItemArray)
    End Sub

    <Fact>
    Public Sub MaintainsTheDatabaseAfterADoctorsLogon()
        AddPeople()
        TestDb.AddPatient("P001", "张三")
        TestDb.AddPatient("P002", "李四")
        TestDb.AddPatient("P003", "王五")
        Dim steps As New List(Of Integer)
        Dim done As Boolean = False
        ' The first password, D002, is refused with 密码错误; only the second, D001, opens
        ' frmDataBaseManage.
        UiDriver.OnForm("frmLogon") =
            Sub(f)
                Dim l = CType(f, frmLogon)
                l.txtPassword.Text = "D002"
                l.btnOK.PerformClick()
                l.txtPassword.Text = "D001"
                l.btnOK.PerformClick()
            End Sub
        UiDriver.OnForm("frmDataBaseManage") =
            Sub(f)
                Dim m = CType(f, frmDataBaseManage)
                ' Selecting the patient table and raising its click loads its 3 rows into
                ' dgRecord.
                m.dgTable.CurrentCell = m.dgTable(0, m.dgTable.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value = "patient").Index)
                Raise(m.dgTable, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                steps.Add(m.dgRecord.RowCount)
                ' Three Button2 presses starting at row 0 end on row 2, the last of the 3 rows,
                ' and Button1 then steps back to row 1.
                m.Button2.PerformClick()
                m.Button2.PerformClick()
                m.Button2.PerformClick()
                steps.Add(m.dgRecord.CurrentCell.RowIndex)
                m.Button1.PerformClick()
                steps.Add(m.dgRecord.CurrentCell.RowIndex)
                ' Button3 deletes the current row, P002, after confirmation, leaving 2 rows;
                ' Button4 on person deletes every row after a second confirmation.
                m.Button3.PerformClick()
                steps.Add(m.dgRecord.RowCount)
                m.dgTable.CurrentCell = m.dgTable(0, m.dgTable.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value = "person").Index)
                Raise(m.dgTable, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                m.Button4.PerformClick()
                steps.Add(m.dgRecord.RowCount)
                m.Close()
                done = True
            End Sub
        ' frmDataBaseManage refreshes the main window that My.Forms holds.
        Using main = Global.MEGG_4.My.MyProject.Forms.Form1
            main.Show()
            main.初始化ToolStripMenuItem.PerformClick()
            ' The handler runs while the form is shown, so the loop pumps messages until it sets
            ' done or 10 seconds pass.
            Dim until = DateTime.Now.AddSeconds(10)
            Do Until done OrElse DateTime.Now > until
                UiDriver.Pump(50)
            Loop
            ' The main window that My.Forms holds now lists the 2 patients left.
            Assert.Equal(2, main.dgPatient.RowCount)
        End Using
        Assert.Equal({3, 2, 1, 2, 0}, steps.ToArray())
        Assert.Equal({"P001", "P003"}, TestDb.Rows("select 病人编号 from patient order by 病人编号").Cast(Of DataRow).Select(Function(r) r(0)).ToArray())
        Assert.Equal(0, TestDb.Rows("select * from person").Count)
        Assert.Equal({"密码错误，请重新输入!", "您要删除该条信息吗？删除后无法恢复!", "您要删除所有信息吗？删除后无法恢复!"}, UiDriver.Messages.Where(Function(m) m <> "胃电图检测文件双击打开关联成功！").ToArray())
    End Sub
End Class
