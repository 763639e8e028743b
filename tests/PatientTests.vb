Imports System.Data
Imports System.Windows.Forms
Imports MEGG_4

''' <summary>Patients (病人管理 → frmPatient) and departments (its "+" → frmDepartment).</summary>
Public Class PatientTests
    Public Sub New()
        TestDb.Fresh()
        UiDriver.Start()
        ' The report settings that the program's start reads; 新增 looks at the report title.
        Call New clsPublic().SetReportParameter()
    End Sub

    ''' <summary>
    ''' Fill presses btnAdd for a new record before setting the four fields; an empty birth date
    ''' leaves age to be typed in.
    ''' </summary>
    Private Shared Sub Fill(ByVal p As frmPatient, ByVal id As String, ByVal name As String, ByVal gender As String, ByVal birth As String)
        p.btnAdd.PerformClick()
        p.txtID.Text = id
        p.txtName.Text = name
        p.cmbGender.Text = gender
        p.MTxtBirthYear.Text = birth
    End Sub

    <Fact>
    Public Sub AddsChangesFindsAndDeletesAPatientFromTheMainWindow()
        ' Age of a patient born in March 1981, counted one year less before March; for example, in
        ' February 2030 it gives 48, and from March 2030 on it gives 49.
        Dim age = (DateTime.Now.Year - 1981 - If(DateTime.Now.Month < 3, 1, 0)).ToString()
        Dim shown As New List(Of String)
        UiDriver.OnForm("frmPatient") =
            Sub(f)
                Dim p = CType(f, frmPatient)
                Fill(p, "P001", "张三", "男", "19810315")
                ' Moving focus to txtAge lets the form fill in the age from the birth date, and
                ' that value is recorded in shown.
                p.txtAge.Focus()
                shown.Add(p.txtAge.Text)
                p.btnSave.PerformClick()
                Fill(p, "P002", "李四", "女", "")
                p.btnSave.PerformClick()

                ' Row 0 is P001: the phone number set here is checked on P001's stored row at the
                ' end.
                p.dgPatient.CurrentCell = p.dgPatient(0, 0)
                p.btnModify.PerformClick()
                p.txtPhone.Text = "13900000000"
                p.btnSave.PerformClick()

                ' Searching 病人名称 for 李 leaves only P002, so the delete that follows removes P002
                ' after confirmation.
                p.cmbWord.Text = "病人名称"
                p.txtFiled.Text = "李"
                p.btnCheck.PerformClick()
                shown.Add(p.dgPatient.RowCount & " " & p.dgPatient(0, 0).Value.ToString())

                p.btnDelete.PerformClick()
                p.btnClose.PerformClick()
            End Sub
        Using main As New Form1()
            main.Show()
            ' tspbtnNew opens frmPatient and runs the handler; once it closes, the main window
            ' must be enabled again and list only 张三.
            main.tspbtnNew.PerformClick()
            Assert.True(main.Enabled)
            Assert.Equal({age, "1 P002"}, shown.ToArray())
            Assert.Equal(1, main.dgPatient.RowCount)
            Assert.Equal("张三", main.dgPatient(1, 0).Value)
        End Using
        Dim rows = TestDb.Rows("select 病人编号,年龄,联系方式,出生年月 from patient")
        Assert.Equal(1, rows.Count)
        ' The stored row keeps the computed age, the changed phone number and the birth date
        ' exactly as typed.
        Assert.Equal({"P001", age, "13900000000", "19810315"}, rows(0).ItemArray)
        Assert.Equal({"您要删除该条信息吗？删除后无法恢复!"}, UiDriver.Messages.Where(Function(m) m <> "胃电图检测文件双击打开关联成功！").ToArray())
    End Sub

    <Fact>
    Public Sub RefusesMissingRequiredFieldsABadBirthDateAndAnUnderageMarriage()
        Using p As New frmPatient()
            p.Show()
            ' The four saves fail in order: empty name, a birth date with month 13, an 18-year-old
            ' 男 marked 已婚, and an age of 200; none of them stores a row.
            Fill(p, "P001", "", "男", "")
            p.btnSave.PerformClick()
            Fill(p, "P001", "张三", "男", "19811340")
            p.btnSave.PerformClick()
            Fill(p, "P001", "张三", "男", "")
            p.txtAge.Text = "18"
            p.cmbMariage.Text = "已婚"
            p.btnSave.PerformClick()
            Fill(p, "P001", "张三", "男", "")
            p.txtAge.Text = "200"
            p.btnSave.PerformClick()
            UiDriver.Pump(200)
        End Using
        Assert.Equal({"带*号的项必须填写项，请输入", "请输入有效的出生年月日期格式", "当前年龄未达到法定已婚年龄，请重新选择婚姻状况", "您输入出生年月日或年龄超过150岁或小于0岁"}, UiDriver.Messages.ToArray())
        Assert.Equal(0, TestDb.Rows("select * from patient").Count)
    End Sub

    <Fact>
    Public Sub RefusesAnIdThatExistsWhateverItsCase()
        TestDb.AddPatient("P001", "张三")
        Using p As New frmPatient()
            p.Show()
            ' p001 differs from P001 only in case and is still refused, so the stored patient
            ' keeps the name 张三.
            Fill(p, "p001", "李四", "女", "")
            p.btnSave.PerformClick()
            UiDriver.Pump(200)
        End Using
        Assert.Equal({"该病人编号已经存在,请重新输入!"}, UiDriver.Messages.ToArray())
        Assert.Equal("张三", TestDb.Rows("select 病人名称 from patient").Cast(Of DataRow).Single()(0))

        ' A report title with this marker numbers new patients: year, month, row count + 1. A
        ' deleted patient makes the number clash, and the next one is taken on saving again.
        Dim month = DateTime.Now.ToString("yyMM")
        ' With P001 and this row, the table holds 2 patients, so the generated number is month &
        ' 000003 (2 + 1): the first save is refused and a new number is made, and the second save
        ' stores month & 000004.
        TestDb.AddPatient(month & "000003", "赵六")
        ' The report title marker turns on automatic numbering, so txtID is left empty here.
        ReportTitelValue = "selrodor"
        Using p As New frmPatient()
            p.Show()
            p.btnAdd.PerformClick()
            p.txtName.Text = "李四"
            p.cmbGender.Text = "女"
            p.btnSave.PerformClick()
            p.btnSave.PerformClick()
            UiDriver.Pump(200)
        End Using
        Assert.Equal("该病人编号已经存在,已自动生成，请重新保存!", UiDriver.Messages.Last())
        Assert.Equal("李四", TestDb.Rows("select 病人名称 from patient where 病人编号=?", month & "000004").Cast(Of DataRow).Single()(0))
    End Sub

    <Fact>
    Public Sub RefusesToDeleteAPatientWithStudies()
        TestDb.AddPatient("P001", "张三")
        TestDb.AddStudy("P001", "20261201-1")
        Using p As New frmPatient()
            p.Show()
            ' Delete acts on the grid's current row, the only patient, whose study blocks the
            ' delete without asking first.
            p.btnDelete.PerformClick()
            UiDriver.Pump(200)
        End Using
        Assert.Equal({"该病人信息已经做过检测,不允许删除!"}, UiDriver.Messages.ToArray())
        Assert.Equal(1, TestDb.Rows("select * from patient").Count)
    End Sub

    <Fact>
    Public Sub AddsChangesAndDeletesDepartmentsThatThePatientListsOffer()
        Dim listed As New List(Of String)
        ' Three departments are added: 消化科 (apply), 胃肠外科 (execute) and 老年科 (apply); the third is
        ' renamed 消化内科 and also marked execute, and the first is deleted after confirmation.
        UiDriver.OnForm("frmDepartment") =
            Sub(f)
                Dim d = CType(f, frmDepartment)
                d.btnAdd.PerformClick()
                d.txtName.Text = "消化科"
                d.ckbApply.Checked = True
                d.btnSave.PerformClick()
                d.btnAdd.PerformClick()
                d.txtName.Text = "胃肠外科"
                d.ckbExcute.Checked = True
                d.btnSave.PerformClick()
                d.btnAdd.PerformClick()
                d.txtName.Text = "老年科"
                d.ckbApply.Checked = True
                d.btnSave.PerformClick()

                ' Column 1 holds the department name; row 2 is the third one added, 老年科.
                d.dgDepart.CurrentCell = d.dgDepart(1, 2)
                d.btnModify.PerformClick()
                d.txtName.Text = "消化内科"
                d.ckbExcute.Checked = True
                d.btnSave.PerformClick()
                d.dgDepart.CurrentCell = d.dgDepart(1, 0)
                d.btnDelete.PerformClick()
                d.btnClose.PerformClick()
            End Sub
        Using p As New frmPatient()
            p.Show()
            p.btnAdd.PerformClick()
            p.btnAddDepart.PerformClick()
            p.txtSHENGQING.DroppedDown = True
            p.txtZHIXING.DroppedDown = True
            ' Each list begins with an empty item: the apply list offers only 消化内科, and the
            ' execute list offers 胃肠外科 and 消化内科.
            listed.Add(String.Join(",", p.txtSHENGQING.Items.Cast(Of Object)))
            listed.Add(String.Join(",", p.txtZHIXING.Items.Cast(Of Object)))
        End Using
        Assert.Equal({",消化内科", ",胃肠外科,消化内科"}, listed.ToArray())
        Assert.Equal({"确实要删除该条科室信息吗？"}, UiDriver.Messages.ToArray())
        ' Two departments remain once 消化科 is deleted.
        Assert.Equal(2, TestDb.Rows("select * from Department").Count)
    End Sub

    <Fact>
    Public Sub RefusesADepartmentWithoutTypeATakenNameAndDeletingOneInUse()
        Using d As New frmDepartment()
            d.Show()
            d.btnAdd.PerformClick()
            d.txtName.Text = "消化内科"
            ' A save with neither type checked is refused as a missing required field; checking
            ' ckbApply lets the same entry save.
            d.btnSave.PerformClick()
            d.ckbApply.Checked = True
            d.btnSave.PerformClick()
            d.btnAdd.PerformClick()
            d.txtName.Text = "消化内科"
            d.ckbApply.Checked = True
            ' A second 消化内科 is refused as a taken name.
            d.btnSave.PerformClick()
            TestDb.AddPatient("P001", "张三")
            ' Once a patient's 申请科室 names 消化内科, deleting that department is refused, and 1
            ' department remains.
            TestDb.Exec("update patient set 申请科室=?", "消化内科")
            d.dgDepart.CurrentCell = d.dgDepart(1, 0)
            d.btnDelete.PerformClick()
            UiDriver.Pump(200)
        End Using
        Assert.Equal({"带*号的项必须填写项，请输入", "该科室名称已经存在,请重新输入!", "该科室名称已经在患者信息中使用,不允许删除!"}, UiDriver.Messages.ToArray())
        Assert.Equal(1, TestDb.Rows("select * from Department").Count)
    End Sub
End Class
