Imports System.Windows.Forms
Imports MEGG_4

''' <summary>Patients (病人管理 → frmPatient) and departments (its "+" → frmDepartment).</summary>
Public Class PatientTests
    Public Sub New()
        TestDb.Fresh()
        UiDriver.Start()
    End Sub

    Private Shared Sub Fill(ByVal p As frmPatient, ByVal id As String, ByVal name As String, ByVal gender As String, ByVal birth As String)
        p.btnAdd.PerformClick()
        p.txtID.Text = id
        p.txtName.Text = name
        p.cmbGender.Text = gender
        p.MTxtBirthYear.Text = birth
    End Sub

    <Fact>
    Public Sub AddsChangesFindsAndDeletesAPatientFromTheMainWindow()
        Dim age = (DateTime.Now.Year - 1981 - If(DateTime.Now.Month < 3, 1, 0)).ToString()
        Dim shown As New List(Of String)
        UiDriver.OnForm("frmPatient") =
            Sub(f)
                Dim p = CType(f, frmPatient)
                Fill(p, "P001", "张三", "男", "19810315")
                p.txtAge.Focus()
                shown.Add(p.txtAge.Text)
                p.btnSave.PerformClick()
                Fill(p, "P002", "李四", "女", "")
                p.btnSave.PerformClick()

                p.dgPatient.CurrentCell = p.dgPatient(0, 0)
                p.btnModify.PerformClick()
                p.txtPhone.Text = "13900000000"
                p.btnSave.PerformClick()

                p.cmbWord.Text = "病人名称"
                p.txtFiled.Text = "李"
                p.btnCheck.PerformClick()
                shown.Add(p.dgPatient.RowCount & " " & p.dgPatient(0, 0).Value.ToString())

                p.btnDelete.PerformClick()
                p.btnClose.PerformClick()
            End Sub
        Using main As New Form1()
            main.Show()
            main.tspbtnNew.PerformClick()
            Assert.Equal({age, "1 P002"}, shown.ToArray())
            Assert.Equal(1, main.dgPatient.RowCount)
            Assert.Equal("张三", main.dgPatient(1, 0).Value)
        End Using
        Dim rows = TestDb.Rows("select 病人编号,年龄,联系方式,出生年月 from patient")
        Assert.Equal(1, rows.Count)
        Assert.Equal({"P001", age, "13900000000", "19810315"}, rows(0).ItemArray)
        Assert.Contains("您要删除该条信息吗？删除后无法恢复!", UiDriver.Messages)
    End Sub
End Class
