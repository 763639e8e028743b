Imports System.Data.OleDb
Public Class frmDepartment
    Private instclsPublic As New clsPublic()
    Private bmodify As Boolean = False '用于区分修改Department和新增Department  bmodify==true表示修改Department  bmodify==fasle 表示新增Department
    Private AppendDepartment As Boolean = False '用于区分修改Department和新增Department AppendDepartment=true表示新增Department  AppendDepartment=false 表示修改Department
    Private selected_Name As String = "" '记录所选择的科室名称
    ''' <summary>
    ''' Filled from the current grid row in dgDepart_SelectionChanged and stay empty until a row is
    ''' chosen; updateDepartment uses selected_ID and btnDelete_Click uses selected_Name.
    ''' </summary>
    Private selected_ID As String = ""  '记录所选择的科室编号
    '窗体加载
    Private Sub frmDepartment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sql As String = ""
        instclsPublic = New clsPublic
        ' The column order matters: dgDepart_SelectionChanged reads cells by position, so index 0
        ' must be the ID, 1 the name, 2 and 3 the two flags and 4 the remark.
        sql = "select 科室编号,科室名称,是否申请科室,是否执行科室,备注 from Department order by 科室编号 desc"
        instclsPublic.iniDataGridView(dgDepart, sql, "Department")
        ' The ID column stays loaded for dgDepart_SelectionChanged but is not shown to the user.
        dgDepart.Columns(0).Visible = False
    End Sub

    '转义SQL字符串中的单引号
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return ""
        ' Doubling each quote keeps typed text inside the SQL literal, so O'Neil becomes O''Neil;
        ' Nothing gives an empty string.
        Return value.Replace("'", "''")
    End Function

    '文本框控制
    Private Sub txtStatue(ByVal btag As Boolean, ByVal bid As Boolean)
        ' Both flags True (Add) clears the inputs; btag True with bid False (Modify) unlocks them
        ' but keeps the loaded row; btag False only locks them.
        If btag = True And bid = True Then
            txtName.Text = ""
            txtBZ.Text = ""
            ckbApply.Checked = False
            ckbExcute.Checked = False

        End If
        txtName.Enabled = btag
        txtBZ.Enabled = btag
        ckbApply.Enabled = btag
        ckbExcute.Enabled = btag

    End Sub
    '新增
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        ' With bmodify False, btnSave_Click takes the insert path instead of calling
        ' updateDepartment.
        bmodify = False
        btnSave.Enabled = True
        btnAdd.Enabled = False
        btnModify.Enabled = False
        btnDelete.Enabled = False
        txtStatue(True, True)
        txtName.Focus()
    End Sub
    '保存
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim mData As Date = Now.Date
        Dim nYear, nMonth, nDay As Integer
        nYear = mData.Year
        nMonth = mData.Month
        nDay = mData.Day

        Dim sql As String = ""
        Dim strVal As String = ""
        Dim res As Integer
        If instclsPublic.IsValidFileName(txtName.Text) = False Then
            MessageBox.Show("科室名称非法输入，不能包含\ / : * ?  < > |等字符，请重新输入", "信息提示...", MessageBoxButtons.OK)
            Return
        End If
        ' The name must be non-empty and at least one of the two department-type boxes must be
        ' ticked.
        If txtName.Text = "" Or (ckbApply.Checked = False And ckbExcute.Checked = False) Then
            MessageBox.Show("带*号的项必须填写项，请输入")
            Return
        End If
        '对填写内容进行修改
        If bmodify = True Then
            ' bmodify is cleared only when updateDepartment returns True, so a failed edit can be
            ' saved again as an edit; the Return keeps the insert path from running.
            If updateDepartment() = True Then
                bmodify = False
            End If
            Return
        End If

        ' The name must be unique across all rows, because delete and the patient-usage check both
        ' find departments by name.
        sql = "select * from Department where 科室名称='" & SqlText(txtName.Text) & "'"
        oleDbReader = instclsPublic.DataReader(oleDbConnection1, sql)
        If oleDbReader.Read = True Then
            MessageBox.Show("该科室名称已经存在,请重新输入!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oleDbReader.Close()
            Return
        Else
            oleDbReader.Close()
            ' The new ID is a 17-digit timestamp (4 year digits, five 2-digit fields, 3
            ' millisecond digits). Its width is fixed, so text order matches time order and the
            ' grid's "order by 科室编号 desc" lists the newest department first.
            strVal = DateTime.Now.ToString("yyyyMMddHHmmssfff")
            ' Boolean.ToString gives True or False, which go into the SQL without quotes as
            ' Boolean literals.
            sql = "insert into Department (科室编号,科室名称,是否申请科室,是否执行科室,备注) values('" & strVal.ToString() & "','" & SqlText(txtName.Text) & "'," & ckbApply.Checked.ToString & "," & ckbExcute.Checked.ToString & ",'" & SqlText(txtBZ.Text) & "')"
            res = instclsPublic.DataExecuteNonQuery(oleDbConnection1, sql)
            ' The grid is reloaded only if the insert reports at least one affected row.
            If res >= 1 Then 'OK
                reviewData()
                AppendDepartment = True
            End If
        End If


    End Sub

    Private Function updateDepartment() As Boolean
        Dim sql As String = ""
        Dim res As Integer

        ' The row being edited is left out of the check, so saving it under its own name is not a
        ' clash.
        sql = "select * from Department where 科室名称='" & SqlText(txtName.Text) & "' and 科室编号<> '" & SqlText(selected_ID) & "'"
        oleDbReader = instclsPublic.DataReader(oleDbConnection1, sql)

        If oleDbReader.Read = True Then
            MessageBox.Show("该科室名称已经存在,请重新输入!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oleDbReader.Close()
            Return False
        Else
            oleDbReader.Close()

            sql = "update Department set 科室名称='" & SqlText(txtName.Text) & "',是否申请科室=" & ckbApply.Checked.ToString & ",是否执行科室=" & ckbExcute.Checked.ToString & ",备注='" & SqlText(txtBZ.Text) & "' where 科室编号 = '" & SqlText(selected_ID) & "'"
            res = instclsPublic.DataExecuteNonQuery(oleDbConnection1, sql)
            If res >= 1 Then 'OK
                reviewData()
                AppendDepartment = False
            End If

            ' Returns True whenever no name clash was found, whatever the affected-row count.
            Return True

        End If

    End Function
    '删除
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        Dim sql As String = ""
        Dim res As Integer

        ' With no row selected the click does nothing.
        If selected_Name = "" Then

            Return
        End If
        instclsPublic = New clsPublic()
        '先查看该科室名称是有用于Patient表中,如果有，不允许删除
        sql = "select * from patient where 申请科室='" & SqlText(selected_Name) & "' or 执行科室='" & SqlText(selected_Name) & "'"
        oleDbReader = instclsPublic.DataReader(oleDbConnection1, sql)
        If oleDbReader.Read = True Then
            oleDbReader.Close()
            MessageBox.Show("该科室名称已经在患者信息中使用,不允许删除!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        oleDbReader.Close()


        Dim result As Integer = MessageBox.Show("确实要删除该条科室信息吗？", "信息提示", _
        MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        If (result = DialogResult.No) Then

            Return
        End If

        ' The delete matches by name, which the save checks keep unique.
        sql = "delete from department where 科室名称='" & SqlText(selected_Name) & "'"
        res = instclsPublic.DataExecuteNonQuery(oleDbConnection1, sql)
        If res >= 1 Then 'OK

            reviewData()
        End If

    End Sub
    '更新datagridView
    Private Sub reviewData()
        Dim sql As String = ""
        sql = "select 科室编号,科室名称,是否申请科室,是否执行科室,备注 from Department order by 科室编号 desc"
        instclsPublic.iniDataGridView(dgDepart, sql, "Department")
        dgDepart.Columns(0).Visible = False
        ' After each reload the inputs are locked until Add or Modify is pressed again.
        txtStatue(False, False)
    End Sub

    Private Sub dgDepart_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgDepart.SelectionChanged
        ' Each selection change locks the inputs, so any unsaved Add or Modify entries are
        ' replaced by the newly selected row.
        txtStatue(False, False)
        ' While the grid is bound anew, Mono raises SelectionChanged with rows but no current row.
        If dgDepart.RowCount <= 0 OrElse dgDepart.CurrentRow Is Nothing Then
            Return
        End If
        Dim ncurRow As Integer = Me.dgDepart.CurrentRow.Index
        selected_ID = dgDepart(0, ncurRow).Value.ToString
        selected_Name = dgDepart(1, ncurRow).Value.ToString
        ' The flag cells are assigned to Checked directly, which depends on the cell value
        ' converting to Boolean.
        ckbApply.Checked = dgDepart(2, ncurRow).Value
        ckbExcute.Checked = dgDepart(3, ncurRow).Value
        txtBZ.Text = dgDepart(4, ncurRow).Value.ToString

        txtName.Text = selected_Name

        ' A selected row can be edited, deleted or followed by a new entry, but Save stays off
        ' until Add or Modify is pressed.
        btnSave.Enabled = False
        btnModify.Enabled = True
        btnAdd.Enabled = True
        btnDelete.Enabled = True
    End Sub
    '修改
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        ' Save then calls updateDepartment, which finds the row by selected_ID from the last
        ' selection.
        bmodify = True
        btnSave.Enabled = True
        btnAdd.Enabled = False
        btnModify.Enabled = False
        btnDelete.Enabled = False
        ' The inputs are unlocked without clearing them, so the user edits the values already
        ' loaded.
        txtStatue(True, False)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
