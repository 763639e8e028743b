''' <summary>
''' A Windows Forms screen for the person table of doctors, where a grid lists the rows and a
''' selected row's seven columns are copied into text boxes for editing. Every query goes through
''' clsPublic: iniDataGridView rebinds the grid, while DataReader and DataExecuteNonQuery run on
''' oleDbConnection1 through the shared oleDbReader field. The key of the selected row is kept for
''' Delete, and the modify flag makes Save run an update instead of an insert. Add or Modify must
''' come before Save, since they are what enable the text boxes.
''' </summary>
Public Class frmDoctor
 
    Dim instclsPublic As clsPublic
    ''' <summary>
    ''' Holds the key of the row last selected in the grid, and Delete does nothing while it is
    ''' still empty.
    ''' </summary>
    Dim selected_Num As String = ""
    ''' <summary>
    ''' Set by Modify and cleared by Add or by an update, so that Save chooses between update and
    ''' insert.
    ''' </summary>
    Dim bmodify As Boolean = False
    Private Sub frmDoctor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Dim strSql As String = ""
            instclsPublic = New clsPublic()
            strSql = "select * from person"
            instclsPublic.iniDataGridView(dgDoctor, strSql, "person")
            iniCmbWord("select * from person", cmbWord)
            ' The form opens read-only, with every box disabled.
            txtStatue(False, False)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Fills the search-column list with the column names of the query result.
    ''' </summary>
    Private Sub iniCmbWord(ByVal strsql As String, ByVal cmb As ComboBox)
        oleDbReader = instclsPublic.DataReader(oleDbConnection1, strsql)
        ' The names come with the reader, rows or not, so an empty person table lists them too.
        If oleDbReader.FieldCount > 0 Then
            Dim ncolumn As Integer = oleDbReader.FieldCount
            For i As Integer = 0 To ncolumn - 1
                cmb.Items.Add(oleDbReader.GetName(i).ToString)
            Next
        End If
        oleDbReader.Close()
    End Sub

    ''' <summary>
    ''' btag enables the editable fields and bid enables the ID box, and the boxes are cleared only
    ''' when both are True, as with Add. Modify passes (True, False) so the ID, which is the key in
    ''' the update's WHERE clause, stays fixed.
    ''' </summary>
    Private Sub txtStatue(ByVal btag As Boolean, ByVal bid As Boolean)

        If btag And bid Then
            txtID.Text = ""
            txtName.Text = ""
            txtBusiness.Text = ""
            txtPhone.Text = ""
            txtAddress.Text = ""
            txtCompany.Text = ""
            txtBZ.Text = ""
        End If

        txtID.Enabled = bid
        txtName.Enabled = btag
        txtBusiness.Enabled = btag
        txtPhone.Enabled = btag
        txtAddress.Enabled = btag
        txtCompany.Enabled = btag
        txtBZ.Enabled = btag

    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub dgDoctor_SelectionChanged(sender As Object, e As EventArgs) Handles dgDoctor.SelectionChanged
        ' Each new selection locks the boxes again before they are refilled.
        txtStatue(False, False)
        ' While the grid is bound anew, Mono raises SelectionChanged with rows but no current row.
        If dgDoctor.RowCount <= 0 OrElse dgDoctor.CurrentRow Is Nothing Then Return
        Dim nrow As Integer = dgDoctor.CurrentRow.Index
        ' Grid columns 0 to 6 must follow the person table's order, with column 0 as the doctor
        ' key.
        selected_Num = dgDoctor.Item(0, nrow).Value.ToString

        txtID.Text = dgDoctor.Item(0, nrow).Value.ToString
        txtName.Text = dgDoctor.Item(1, nrow).Value.ToString
        txtBusiness.Text = dgDoctor.Item(2, nrow).Value.ToString
        txtPhone.Text = dgDoctor.Item(3, nrow).Value.ToString
        txtAddress.Text = dgDoctor.Item(4, nrow).Value.ToString
        txtCompany.Text = dgDoctor.Item(5, nrow).Value.ToString
        txtBZ.Text = dgDoctor.Item(6, nrow).Value.ToString

    End Sub

    Private Sub btnCheck_Click(sender As Object, e As EventArgs) Handles btnCheck.Click
        Dim strSql As String = ""
        ' "1=1" lets any condition be appended with a plain " and ".
        strSql = "select * from person where 1=1"
        If cmbWord.Text <> "" Then
            ' When a column is chosen but no text is given, every row is listed again.
            If txtFiled.Text = "" Then
                instclsPublic.iniDataGridView(dgDoctor, strSql, "person")
            Else
                ' For example, column 医生姓名 with text O'Li gives "... and 医生姓名 like '%O''Li%'",
                ' where doubling the quote keeps it inside the literal.
                strSql = strSql + " and " + cmbWord.Text + " like '%" + txtFiled.Text.Replace("'", "''") + "%'"
                instclsPublic.iniDataGridView(dgDoctor, strSql, "person")
            End If
        Else
            MessageBox.Show("请选择查询关键词!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cmbWord.Focus()
        End If
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        txtStatue(True, True)
        txtID.Focus()
        bmodify = False
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim nrows As Integer
        Dim strSql As String
        Dim str() As String
        ' ID, name, phone and position are required, while address, company and remarks may be
        ' blank.
        If txtID.Text = "" Or txtName.Text = "" Or txtPhone.Text = "" Or txtBusiness.Text = "" Then
            MessageBox.Show("带*号的项必须填写项，请输入")
            Exit Sub
        End If
        ' An update skips the duplicate-key check below, because its ID already exists.
        If bmodify = True Then
            updatePerson()
            bmodify = False
            Exit Sub
        End If
        instclsPublic = New clsPublic()
        strSql = ""
        strSql = "select * from person where 医生编号='" + txtID.Text.Replace("'", "''") + "'"
        oleDbReader = instclsPublic.DataReader(oleDbConnection1, strSql)
        ' The reader is closed on both paths before the connection runs the insert.
        If oleDbReader.Read = True Then
            MessageBox.Show("该医生编号已经存在,请重新输入!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oleDbReader.Close()
            Exit Sub
        End If
        oleDbReader.Close()

        ' The fifteen parts alternate between SQL literals and escaped values, with values in the
        ' same order as the column list, and String.Concat joins them.
        str = New String(14) {}
        str(0) = "insert into person (医生编号,医生姓名,职务,联系方式,住址,工作单位,备注) values('"
        str(1) = txtID.Text.Replace("'", "''")
        str(2) = "','"
        str(3) = txtName.Text.Replace("'", "''")
        str(4) = "','"
        str(5) = txtBusiness.Text.Replace("'", "''")
        str(6) = "','"
        str(7) = txtPhone.Text.Replace("'", "''")
        str(8) = "','"
        str(9) = txtAddress.Text.Replace("'", "''")
        str(10) = "','"
        str(11) = txtCompany.Text.Replace("'", "''")
        str(12) = "','"
        str(13) = txtBZ.Text.Replace("'", "''")
        str(14) = "')"
        strSql = String.Concat(str)
        nrows = instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSql)
        ' The grid is rebound only when a row was really inserted.
        If nrows >= 1 Then
            strSql = "select * from person"
            instclsPublic.iniDataGridView(dgDoctor, strSql, "person")
        End If

    End Sub

    Private Sub btnModify_Click(sender As Object, e As EventArgs) Handles btnModify.Click
        ' The fields open for editing while the ID stays locked.
        txtStatue(True, False)
        bmodify = True
    End Sub
    Private Sub updatePerson()
        Dim counts As Integer
        Dim strSql As String = ""
        Dim str() As String = New String(14) {}
        str(0) = "update person set 医生姓名='"
        str(1) = txtName.Text.Replace("'", "''")
        str(2) = "',职务='"
        str(3) = txtBusiness.Text.Replace("'", "''")
        str(4) = "',联系方式='"
        str(5) = txtPhone.Text.Replace("'", "''")
        str(6) = "',住址='"
        str(7) = txtAddress.Text.Replace("'", "''")
        str(8) = "',工作单位='"
        str(9) = txtCompany.Text.Replace("'", "''")
        str(10) = "',备注='"
        str(11) = txtBZ.Text.Replace("'", "''")
        ' The row is found by its ID, so only a row whose key matches is changed.
        str(12) = "' where 医生编号='"
        str(13) = txtID.Text.Replace("'", "''")
        str(14) = "'"
        strSql = String.Concat(str)
        instclsPublic = New clsPublic
        counts = instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSql)
        If counts >= 1 Then
            strSql = "select * from person"
            instclsPublic.iniDataGridView(dgDoctor, strSql, "person")
        End If

    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        Dim Count As Integer
        Dim strSql As String

        ' Nothing has been selected yet, so there is nothing to delete.
        If selected_Num = "" Then
            Exit Sub
        End If

        instclsPublic = New clsPublic()
        If MessageBox.Show("您要删除该条信息吗？删除后无法恢复!", "信息提示", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        ' The row is deleted by the key of the selected grid row, not by whatever the ID box
        ' currently shows.
        strSql = "delete from person where 医生编号='" + selected_Num.Replace("'", "''") + "'"

        Count = instclsPublic.DataExecuteNonQuery(oleDbConnection1, strSql)
        If Count >= 1 Then

            strSql = "select * from person"
            instclsPublic.iniDataGridView(dgDoctor, strSql, "person")

            ' After the rebind, the boxes are locked again until the next selection or Add.
            txtStatue(False, False)


        End If

    End Sub
End Class
