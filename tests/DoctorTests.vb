Imports System.Data
Imports System.Windows.Forms
Imports MEGG_4

''' <summary>Doctors and operators (医生管理 → frmDoctor) and the main window's lists of them.</summary>
Public Class DoctorTests
    ''' <summary>
    ''' Each test begins on a new database and a new UI driver.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
        UiDriver.Start()
    End Sub

    ''' <summary>
    ''' Clicks Add first so the fields take a new entry. It does not save.
    ''' </summary>
    Private Shared Sub Fill(ByVal d As frmDoctor, ByVal id As String, ByVal name As String, ByVal role As String, ByVal phone As String)
        d.btnAdd.PerformClick()
        d.txtID.Text = id
        d.txtName.Text = name
        d.txtBusiness.Text = role
        d.txtPhone.Text = phone
    End Sub

    <Fact>
    Public Sub AddsChangesFindsAndDeletesDoctorsAndOperatorsFromTheMainWindow()
        Dim found As String = ""
        UiDriver.OnForm("frmDoctor") =
            Sub(f)
                Dim d = CType(f, frmDoctor)
                ' D001 and D003 are physicians and D002 is an operator.
                Fill(d, "D001", "李医生", "医师", "13800000001")
                d.btnSave.PerformClick()
                Fill(d, "D002", "王操作", "操作者", "13800000002")
                d.btnSave.PerformClick()
                Fill(d, "D003", "赵医生", "医师", "13800000003")
                d.btnSave.PerformClick()

                ' The first row, D001, is changed, and only its phone number is updated.
                d.dgDoctor.CurrentCell = d.dgDoctor(0, 0)
                d.btnModify.PerformClick()
                d.txtPhone.Text = "13900000000"
                d.btnSave.PerformClick()

                d.cmbWord.Text = "医生姓名"
                d.txtFiled.Text = "赵"
                ' A search by name for 赵 must leave one row, D003, which is then deleted after the
                ' confirmation prompt.
                d.btnCheck.PerformClick()
                found = d.dgDoctor.RowCount & " " & d.dgDoctor(0, 0).Value.ToString()
                d.btnDelete.PerformClick()
                d.btnClose.PerformClick()
            End Sub
        Using main As New Form1()
            main.Show()
            main.ToolStripButton1.PerformClick()
            Assert.Equal("1 D003", found)
            ' The doctor list holds only the remaining physician, and the operator list holds the
            ' operator.
            Assert.Equal("李医生", main.cbdoctorName.Text)
            Assert.Equal("王操作", main.cboptionName.Text)
            Assert.Equal(1, main.cbdoctorName.Items.Count)
        End Using
        Dim rows = TestDb.Rows("select 医生编号,联系方式 from person order by 医生编号")
        Assert.Equal({"D001", "13900000000"}, rows(0).ItemArray)
        Assert.Equal({"D002", "13800000002"}, rows(1).ItemArray)
        Assert.Equal(2, rows.Count)
        ' The delete prompt is the only message besides the file-association notice.
        Assert.Equal({"您要删除该条信息吗？删除后无法恢复!"}, UiDriver.Messages.Where(Function(m) m <> "胃电图检测文件双击打开关联成功！").ToArray())
    End Sub

    <Fact>
    Public Sub RefusesAMissingRequiredFieldAndAnIdThatExists()
        Using d As New frmDoctor()
            d.Show()
            ' The phone is left empty, so this save is refused with the required-field message.
            ' The next save, with a phone number, succeeds.
            Fill(d, "D001", "李医生", "医师", "")
            d.btnSave.PerformClick()
            d.txtPhone.Text = "13800000001"
            d.btnSave.PerformClick()
            ' Reusing D001 is refused, so only the first doctor is stored.
            Fill(d, "D001", "赵医生", "操作者", "13800000003")
            d.btnSave.PerformClick()
            ' Pumping lets pending messages run before the window closes.
            UiDriver.Pump(200)
        End Using
        Assert.Equal({"带*号的项必须填写项，请输入", "该医生编号已经存在,请重新输入!"}, UiDriver.Messages.ToArray())
        Assert.Equal("李医生", TestDb.Rows("select 医生姓名 from person").Cast(Of DataRow).Single()(0))
    End Sub
End Class
