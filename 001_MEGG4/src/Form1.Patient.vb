Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '病人信息查询
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        Dim strSql As String = ""
        instclsPublic = New clsPublic()
        ' All columns in the table's order, which dgPatient_SelectionChanged reads by position.
        strSql = iniPatientInfoSQL & " where 1=1"
        If cmbWord.Text <> "" Then
            If txtFiled.Text = "" Then
                strSql = strSql & " order by 登记日期 desc"
                instclsPublic.iniDataGridView(dgPatient, strSql, "patient")
            Else
                ' The column name is one of the names iniCmbWord put into the list; the typed text
                ' is matched anywhere in that column.
                strSql = strSql & " and " & cmbWord.Text & " like ? order by 登记日期 desc"
                instclsPublic.iniDataGridView(dgPatient, strSql, "patient", "%" & txtFiled.Text & "%")
            End If
        Else
            MessageBox.Show("请选择查询关键词!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cmbWord.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The selected study is the one that export, print and the report forms use (option_ID and
    ''' the globals beside it); its diagnosis is shown under 报告结果.
    ''' </summary>
    Private Sub dgChild_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgChild.SelectionChanged
        If dgChild.RowCount <= 0 OrElse dgChild.CurrentRow Is Nothing Then Exit Sub
        Dim i As Integer = dgChild.CurrentRow.Index
        ' Study columns: 0 病人编号, 1 操作编号, 4 医生, 5 操作者, 6 日期.
        option_ID = dgChild.Item(1, i).Value.ToString
        doctor_name = dgChild.Item(4, i).Value.ToString
        option_personnel = dgChild.Item(5, i).Value.ToString
        option_date = dgChild.Item(6, i).Value.ToString

        diagnose_result = ""
        doctor_advice = ""
        instclsPublic = New clsPublic()
        instclsPublic.DiagnoseResultRead()
        oleDbReader.Close()
        RichTextBox1.Text = diagnose_result
    End Sub

    ''' <summary>
    ''' The grids are docked; the 报告结果 title is placed over the report box, as Form1_Load places
    ''' it, whenever the study grid's width changes.
    ''' </summary>
    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize, Splitter3.SplitterMoved
        Label2.Location = New Point(Label1.Location.X + dgChild.Width, Label1.Location.Y)
    End Sub

    '数据转移：将选中的检测记录转到另一个病人名下
    Private Sub 数据转移ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数据转移ToolStripMenuItem.Click
        If dgChild.RowCount <= 0 OrElse dgChild.CurrentRow Is Nothing Then
            MsgBox("病人没有检测记录，请先检测！")
            Exit Sub
        End If
        Dim i As Integer = dgChild.CurrentRow.Index
        Dim strOptionID As String = dgChild.Item(1, i).Value.ToString

        Dim instfrmPatientSearch As New frmPatientSearch
        instfrmPatientSearch.replace_Num = dgChild.Item(0, i).Value.ToString
        instfrmPatientSearch.ShowDialog()
        ' selected_Num stays empty unless a patient was double-clicked and the move confirmed.
        Dim strNum As String = instfrmPatientSearch.selected_Num
        If strNum = "" Then Exit Sub
        Dim grid As DataGridView = instfrmPatientSearch.dgPatient
        Dim strName As String = grid.Item(1, grid.CurrentRow.Index).Value.ToString

        ' The diagnosis goes with its study: DiagnoseReport is keyed by 操作编号 and 病人编号.
        instclsPublic = New clsPublic()
        If instclsPublic.ParamExecuteNonQuery(oleDbConnection1, "update study set 病人编号=? where 操作编号=?", strNum, strOptionID) >= 1 Then
            instclsPublic.ParamExecuteNonQuery(oleDbConnection1, "update DiagnoseReport set 病人编号=?,病人姓名=? where 操作编号=?", strNum, strName, strOptionID)
        End If
        instfrmPatientSearch.Dispose()
        ' The current patient's studies are listed again, now without the moved one.
        dgPatient_SelectionChanged()
    End Sub

End Class
