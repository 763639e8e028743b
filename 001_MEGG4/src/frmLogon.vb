Imports System.Data.OleDb
''' <summary>
''' Logon before database maintenance (初始化数据库). The program keeps no password of its own,
''' so the users are the doctors (职务 医师) of the person table and each one's password is the
''' doctor's number (医生编号). A right password opens frmDataBaseManage.
''' </summary>
Public Class frmLogon

    Private Sub frmLogon_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ds As New DataSet
        Try
            Dim oledbDa1 As OleDbDataAdapter
            oledbDa1 = New OleDbDataAdapter("select * from person where 职务='医师'", oleDbConnection1)
            oledbDa1.Fill(ds, "person")
            cmbUser.DataSource = ds.Tables("person")
            cmbUser.DisplayMember = "医生姓名"
            cmbUser.ValueMember = "医生编号"
        Catch ex As Exception
            MessageBox.Show(ex.Message, "frmLogon_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '登录
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If cmbUser.SelectedIndex < 0 Then
            MessageBox.Show("没有可登录的医师，请先在医生管理中添加医师!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If txtPassword.Text <> cmbUser.SelectedValue.ToString Then
            MessageBox.Show("密码错误，请重新输入!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtPassword.Text = ""
            txtPassword.Focus()
            Exit Sub
        End If
        Dim instfrmDataBaseManage As New frmDataBaseManage
        instfrmDataBaseManage.Show()
        Me.Close()
    End Sub

    '取消
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
