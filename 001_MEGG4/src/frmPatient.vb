' Registers patients in an OleDb database: it lists them in a grid, searches by any patient
' column, adds, edits and deletes records, and exports patients with studies in a date range to an
' Excel workbook. Selecting a grid row copies its cells into the edit controls by position and
' locks them. Add clears and unlocks the controls, Modify unlocks all but the patient number, and
' Save then either inserts or, when bmodify is set, calls updatePatient. SQL is built by string
' concatenation, with typed values passed through SqlText to double their quotes, and each
' successful write re-queries the grid with iniPatientInfoSQL. instclsPublic must exist before any
' helper that queries, so Load creates it before the department and search setup.
Imports System.Data.OleDb
Imports System.Text.RegularExpressions
Imports Microsoft.Office.Interop

Public Class frmPatient

    ''' <summary>
    ''' Query helper shared by every data method; Save, Delete and updatePatient replace it with a
    ''' fresh instance, and Load must set it before the first query.
    ''' </summary>
    Private instclsPublic As clsPublic
    ''' <summary>
    ''' Set to True after a successful insert and never reset in this class, so it tells whether at
    ''' least one patient was added while the form was open.
    ''' </summary>
    Public AppendPatient As Boolean
    ''' <summary>
    ''' Patient number of the grid row last selected; Delete does nothing while it is empty.
    ''' </summary>
    Private selected_Num As String = ""    'Datagridview 选中的ID号
    ''' <summary>
    ''' Read by btnSave_Click to choose update over insert; Modify sets it, selecting a row clears
    ''' it, and Save clears it before updating.
    ''' </summary>
    Private bmodify As Boolean = False    '修改状态 = True，  新增状态= False
    ''' <summary>
    ''' Fixed symptom choices; dgPatient_SelectionChanged matches stored symptoms against this list,
    ''' and any other non-empty text is shown as 其他 with the text in txtZZOther.
    ''' </summary>
    Private szcmbMainState() As String = {"胸痛", "吞咽困难", "胃酸反流", "烧心", "便秘", "大便失禁", "其他"}

    Private Sub frmPatient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The free-text symptom box stays locked until 其他 is chosen while editing.
            txtZZOther.Enabled = False
            cmbMainStatue.Items.Clear()
            ' The leading empty item lets the symptom be set back to none.
            cmbMainStatue.Items.Add("")
            cmbMainStatue.Items.AddRange(szcmbMainState)

            Dim innerds As New DataSet
            ' Fills the requesting-doctor list with the names of person rows whose 职务 is 医师, after
            ' an empty first item.
            Dim inneroleDbAdp As New OleDbDataAdapter("select 医生姓名 from person where 职务='医师'", oleDbConnection1)
            inneroleDbAdp.Fill(innerds, "person")

            txtApplyDoctor.Items.Clear()
            txtApplyDoctor.Items.Add("")

            Dim dt As DataTable
            dt = innerds.Tables(0)

            If Not (dt Is Nothing) Then
                For Each row As Object In dt.Rows
                    txtApplyDoctor.Items.Add(row("医生姓名"))
                Next
            End If

            ' Created before CreateDepartmentTable, GetDepartment and iniCmbWord, all of which
            ' query through it.
            instclsPublic = New clsPublic
            ' Ensures the Department table exists before GetDepartment reads it; GetDepartment
            ' repeats the check on each refill.
            CreateDepartmentTable()
            GetDepartment()

            Dim sqlstr As String = ""
            sqlstr = iniPatientInfoSQL
            ' Loads the patient grid, whose column order dgPatient_SelectionChanged depends on.
            instclsPublic.iniDataGridView(dgPatient, sqlstr, "patient")

            '填充查询部分的下拉框
            Call iniCmbWord("select * from patient", Me.cmbWord)

            '设置患者信息控件状态 FALSE 禁止
            Call txtStatue(False, False)
        Catch ex As Exception
            ' Any setup failure only shows the message, so the form opens with whatever was filled
            ' before the error.
            MessageBox.Show(ex.Message.ToString(), "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Makes text safe to embed between single quotes by doubling each quote, so a'b becomes a''b;
    ''' Nothing becomes an empty string so the concatenation never fails.
    ''' </summary>
    Private Function SqlText(ByVal value As String) As String
        If value Is Nothing Then
            Return ""
        End If
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Rebuilds both department lists from one query. Clearing the items can lose the shown text,
    ''' so both selections are read first and written back after each refill.
    ''' </summary>
    Private Sub GetDepartment()
        Dim ApplySelect As String = txtSHENGQING.Text   '保存申请科室已经选择的项
        Dim ToexecuteSelect As String = txtZHIXING.Text

        CreateDepartmentTable()

        Dim inneroleDbAdp As OleDbDataAdapter
        Dim innerds As DataSet

        innerds = New DataSet
        inneroleDbAdp = New OleDbDataAdapter("select 科室名称,是否申请科室,是否执行科室 from Department order by 科室编号 desc", oleDbConnection1)
        inneroleDbAdp.Fill(innerds, "Department")

        Dim dt As DataTable
        dt = innerds.Tables(0)

        txtZHIXING.Items.Clear()
        txtZHIXING.Items.Add("")

        If Not (dt Is Nothing) Then
            For Each row As Object In dt.Rows
                ' The BIT flags pick the list; one table feeds both lists, so a department flagged
                ' both ways appears in both.
                If row("是否执行科室") = True Then
                    txtZHIXING.Items.Add(row("科室名称"))
                End If
            Next
        End If

        txtZHIXING.Text = ToexecuteSelect   '保存执行科室已经选择的项


        txtSHENGQING.Items.Clear()
        txtSHENGQING.Items.Add("")
        If Not (dt Is Nothing) Then
            For Each row As Object In dt.Rows
                If row("是否申请科室") = True Then
                    txtSHENGQING.Items.Add(row("科室名称"))
                End If
            Next
        End If

        txtSHENGQING.Text = ApplySelect   '保存申请科室已经选择的项
    End Sub

    ''' <summary>
    ''' Adds the column names of the query result to the combo, in result order; btnCheck_Click
    ''' pastes the chosen name into its WHERE clause.
    ''' </summary>
    Private Sub iniCmbWord(ByVal strsql As String, ByVal cmb As ComboBox)
        oleDbReader = instclsPublic.DataReader(oleDbConnection1, strsql)
        ' The column names come with the reader, rows or not, so an empty table lists them too.
        If oleDbReader.FieldCount > 0 Then
            Dim iFieldcount As Integer = oleDbReader.FieldCount
            For i As Integer = 0 To iFieldcount - 1
                cmb.Items.Add(oleDbReader.GetName(i).ToString())
            Next

            oleDbReader.Close()

        Else
            Return
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Close, not Dispose: under Mono a dialog disposed in its own loop leaves its owner disabled.
        Me.Close()
    End Sub
    ''' <summary>
    ''' Searches patients by the column chosen in cmbWord, or lists all when the search text is
    ''' empty.
    ''' </summary>
    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        Dim sqlstr As String = ""
        ' where 1=1 lets a condition be appended with and whether or not one is needed. The column
        ' order here is the one dgPatient_SelectionChanged reads by index.
        sqlstr = "select 病人编号,病人名称,性别,年龄,身高,体重,出生年月,婚否 as 婚姻状况,住址,联系方式,主要症状,住院号,备注,申请科室,执行科室,登记日期,床号,申请医生,门诊号,ID号,是否婴幼儿 from patient where 1=1"
        If cmbWord.Text <> "" Then
            If txtFiled.Text = "" Then
                ' Empty search text lists every patient, newest registration first.
                sqlstr = sqlstr & " order by 登记日期 desc"
                instclsPublic.iniDataGridView(dgPatient, sqlstr, "patient")
            Else
                ' The column name goes in unquoted, while the typed text is quoted and matched
                ' anywhere in the value, so 张 finds every value containing it.
                sqlstr = sqlstr & " and " & cmbWord.Text & " like '%" & SqlText(txtFiled.Text) & "%' order by 登记日期 desc"
                instclsPublic.iniDataGridView(dgPatient, sqlstr, "patient")
            End If
        Else
            ' Without a column the search cannot be built, so focus returns to the column list.
            MessageBox.Show("请选择查询关键词!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.cmbWord.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Add mode: both flags True make txtStatue clear every field and unlock the patient number as
    ''' well.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        bmodify = False
        btnSave.Enabled = True

        Call txtStatue(True, True)
        Me.txtID.Focus()
    End Sub

    ''' <summary>
    ''' btag unlocks the patient fields and bid the patient number alone; only both True also clears
    ''' them. Callers pass (False, False) to view, (True, True) to add and (True, False) to modify.
    ''' </summary>
    Private Sub txtStatue(ByVal btag As Boolean, ByVal bid As Boolean)
        ' bid = True is evaluated before And, so the test holds only when both flags are True.
        If btag And bid = True Then
            txtID.Text = ""
            txtName.Text = ""
            txtPhone.Text = ""
            txtHospitalID.Text = ""
            txtHigh.Text = ""
            txtBZ.Text = ""
            txtBar.Text = ""
            txtAge.Text = ""
            txtAddress.Text = ""
            cmbGender.Text = ""
            cmbMainStatue.Text = ""
            cmbMariage.Text = ""
            txtBedNumber.Text = ""
            MTxtBirthYear.Text = ""
            txtApplyDoctor.Text = ""
            txtClinicID.Text = ""
            txtSHENGQING.Text = ""
            txtApplyDoctor.Text = ""
            txtZHIXING.Text = ""
            txtIDNO.Text = ""
            chkBaby.Checked = False

            ' Under this report title marker the patient number is generated rather than typed.
            If ReportTitelValue.IndexOf("selrodor") >= 0 Then
                Dim sqlstr As String = ""
                Dim CurD As DateTime = DateTime.Now
                Dim start As DateTime = CurD.AddDays(-1 * (CurD.Day - 1))
                Dim last As DateTime = start.AddMonths(1)
                sqlstr = "select count(*) from patient"

                ds = New DataSet
                ds.Clear()
                oleDbAdp = New OleDbDataAdapter(sqlstr, oleDbConnection1)
                oleDbAdp.Fill(ds, "patient")

                Dim dt As DataTable
                dt = ds.Tables(0)

                If Not (dt Is Nothing) Then
                    ' Two-digit year, two-digit month, then the patient table's row count plus one
                    ' in six digits: with 41 rows in month 3 the number is YY03000042. The count
                    ' covers the whole table, not the month.
                    txtID.Text = CurD.Year.ToString().Substring(2, 2) & Format(CurD.Month, "00") & Format(dt.Rows(0)(0) + 1, "000000")
                End If
                ' The same marker also presets the infant box.
                chkBaby.Checked = True

            End If

        End If

        ' The number follows bid alone, so Modify can keep the update key fixed while other fields
        ' unlock.
        txtID.Enabled = bid         '编号设置为禁止
        txtName.Enabled = btag
        txtPhone.Enabled = btag
        txtHospitalID.Enabled = btag
        txtHigh.Enabled = btag
        txtBZ.Enabled = btag
        txtBar.Enabled = btag
        txtAge.Enabled = btag
        txtAddress.Enabled = btag
        cmbGender.Enabled = btag
        cmbMainStatue.Enabled = btag
        cmbMariage.Enabled = btag

        MTxtBirthYear.Enabled = btag
        txtBedNumber.Enabled = btag

        txtSHENGQING.Enabled = btag
        txtZHIXING.Enabled = btag

        ' Even in edit mode the free-text symptom opens only for 其他.
        txtZZOther.Enabled = btag And (cmbMainStatue.Text = "其他")

        txtApplyDoctor.Enabled = btag
        txtClinicID.Enabled = btag
        txtIDNO.Enabled = btag
        chkBaby.Enabled = btag

        btnAddDepart.Enabled = btag

    End Sub

    ''' <summary>
    ''' Validates the form, then either updates the selected patient or inserts a new one after a
    ''' duplicate-number check.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim currDate As Date = Now.Date
        Dim iYear As Integer = currDate.Year
        Dim iMonth As Integer = currDate.Month
        Dim iDay As Integer = currDate.Day

        Dim strOracle As String = ""
        Dim sqlstr As String = ""
        ' The number is rejected when IsValidFileName returns False; the message lists path
        ' characters.
        If Not instclsPublic.IsValidFileName(txtID.Text) Then
            MessageBox.Show("病人编号非法输入，不能包含\ / : * ?  < > |等字符，请重新输入", "信息提示...", MessageBoxButtons.OK)
            Exit Sub
        End If
        ' Number, name and gender are the required fields.
        If txtID.Text = "" Or txtName.Text = "" Or cmbGender.Text = "" Then
            MessageBox.Show("带*号的项必须填写项，请输入")
            Exit Sub
        End If
        Dim bHasError As Boolean = False

        ' Birth date is optional; when given it must be eight characters in year, month, day
        ' order, rebuilt with dashes for IsDate, so seven characters or a day 30 in month 02 are
        ' rejected.
        If Not (MTxtBirthYear.Text = "") Then
            If MTxtBirthYear.Text.Length <> 8 Then
                bHasError = True
            Else
                Dim strDay As String = MTxtBirthYear.Text.Substring(0, 4) & "-" & MTxtBirthYear.Text.Substring(4, 2) & "-" & MTxtBirthYear.Text.Substring(6, 2)
                If Not IsDate(strDay) Then
                    bHasError = True
                End If
            End If
        End If
        If bHasError = True Then
            MessageBox.Show("请输入有效的出生年月日期格式")
            Exit Sub
        End If

        Dim strMainState As String = ""
        ' A listed symptom is stored as is. For 其他 the free text is stored; when it is empty the
        ' box is filled with 其他, which updatePatient then stores, while a new record gets an empty
        ' symptom.
        If cmbMainStatue.Text <> "其他" Then
            strMainState = cmbMainStatue.Text
        Else
            If txtZZOther.Text = "" Then
                txtZZOther.Text = cmbMainStatue.Text
            Else
                strMainState = txtZZOther.Text
            End If
        End If

        ' Age is optional; when given it must be numeric and within 0 to 150.
        If Not txtAge.Text = "" Then
            If Not IsNumeric(txtAge.Text) Then
                MsgBox("您输入出生年月日或年龄非法")
                Exit Sub
            End If
            If CInt(txtAge.Text) < 0 Or CInt(txtAge.Text) > 150 Then
                MsgBox("您输入出生年月日或年龄超过150岁或小于0岁")
                Exit Sub
            End If

            ' 已婚 is refused for 男 under 22 and 女 under 20, so age 21 fails for 男 but passes for 女.
            If cmbMariage.Text = "已婚" Then
                If (cmbGender.Text = "男" And Val(txtAge.Text) < 22) Or (cmbGender.Text = "女" And Val(txtAge.Text) < 20) Then
                    MsgBox("当前年龄未达到法定已婚年龄，请重新选择婚姻状况")
                    Exit Sub
                End If
            End If
        End If

        ' The flag is cleared before updating, so a second Save without Modify takes the insert
        ' branch, where the existing number is reported as a duplicate.
        If bmodify = True Then
            bmodify = False
            Call updatePatient()
        Else

            instclsPublic = New clsPublic
            sqlstr = "select 病人编号,病人名称,性别,年龄,身高,体重,出生年月,婚否 as 婚姻状况,住址,联系方式,主要症状,住院号,备注,申请科室,执行科室,登记日期,床号,申请医生,门诊号,ID号,是否婴幼儿 from patient where 病人编号='" & SqlText(txtID.Text) & "' order by 登记日期 desc"

            ' Any row with this number blocks the insert.
            oleDbReader = instclsPublic.DataReader(oleDbConnection1, sqlstr)
            If (oleDbReader.Read()) Then
                ' Under the same report title marker, the ID was generated rather than typed, so
                ' the next number is generated and the message asks only to save again.
                If ReportTitelValue.IndexOf("selrodor") >= 0 Then
                    ' Val drops the leading zeros and the ten-digit format restores them, so a
                    ' number ending 000042 becomes one ending 000043; the user must click Save
                    ' again.
                    txtID.Text = Format(Val(txtID.Text) + 1, "0000000000")
                    MessageBox.Show("该病人编号已经存在,已自动生成，请重新保存!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("该病人编号已经存在,请重新输入!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

                oleDbReader.Close()
                Return
            End If

            Dim strBirth As String = MTxtBirthYear.Text

            Dim strAge As String = ""
            Dim strValueAge As String = ""
            ' strValueAge starts with ',' to close the gender value, and the age's closing quote
            ' comes from the next ','. For 男, age 8 and infant checked the values read
            ' '男','8(月龄)','.
            strAge = ",年龄"
            strValueAge = "','" & SqlText(txtAge.Text)
            Dim strBaby As String = ""
            If (chkBaby.Checked = True) Then
                ' Infant ages are stored with the (月龄) suffix, which dgPatient_SelectionChanged
                ' strips before display.
                strValueAge = strValueAge & "(月龄)"
                strBaby = "是"
            Else
                strBaby = ""
            End If

            ' Columns and values pair up by position, so both lists must change together; 登记日期 is
            ' not written here.
            sqlstr = "insert into patient (病人编号,病人名称,性别" & strAge & ",身高,体重,出生年月,婚否,住址,联系方式,主要症状,住院号,备注,申请科室,执行科室,床号,申请医生,门诊号,ID号,是否婴幼儿) values('" & SqlText(txtID.Text) & "','" & SqlText(txtName.Text) & "','" & SqlText(cmbGender.Text) & strValueAge & "','" & SqlText(txtHigh.Text) & "','" & SqlText(txtBar.Text) & "','" & SqlText(strBirth) & "','" & SqlText(cmbMariage.Text) & "','" & SqlText(txtAddress.Text) & "','" & SqlText(txtPhone.Text) & "','" & SqlText(strMainState) & "','" & SqlText(txtHospitalID.Text) & "','" & SqlText(txtBZ.Text) & "','" & SqlText(txtSHENGQING.Text) & "','" & SqlText(txtZHIXING.Text) & "','" & SqlText(txtBedNumber.Text) & "','" & SqlText(txtApplyDoctor.Text) & "','" & SqlText(txtClinicID.Text) & "','" & SqlText(txtIDNO.Text) & "','" & strBaby & "')"
            Dim iRetVal As Integer = instclsPublic.DataExecuteNonQuery(oleDbConnection1, sqlstr)
            ' The grid is refreshed only when the insert reports at least one row.
            If iRetVal >= 1 Then
                '重新初始化资料
                sqlstr = iniPatientInfoSQL
                instclsPublic.iniDataGridView(dgPatient, sqlstr, "patient")

                AppendPatient = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes the selected patient after confirmation, unless a study row refers to it.
    ''' </summary>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If selected_Num = "" Then
            Return
        End If

        instclsPublic = New clsPublic

        ' Any study row with this patient number blocks the delete.
        Dim sqlstr As String = "select * from study where 病人编号='" & SqlText(selected_Num) & "'"

        oleDbReader = instclsPublic.DataReader(oleDbConnection1, sqlstr)
        If (oleDbReader.Read()) Then
            oleDbReader.Close()
            MessageBox.Show("该病人信息已经做过检测,不允许删除!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        Else
            oleDbReader.Close()
            ' Answering No ends without deleting.
            If MessageBox.Show("您要删除该条信息吗？删除后无法恢复!", "信息提示", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.No Then
                Return
            End If
            sqlstr = "delete from patient where 病人编号='" & SqlText(selected_Num) & "'"
            Dim iretval As Integer = instclsPublic.DataExecuteNonQuery(oleDbConnection1, sqlstr)

            If iretval >= 1 Then
                '重新初始化资料
                sqlstr = iniPatientInfoSQL
                instclsPublic.iniDataGridView(dgPatient, sqlstr, "patient")
                Me.txtStatue(False, False)

            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies the current grid row into the edit controls and leaves add or edit mode.
    ''' </summary>
    Private Sub dgPatient_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgPatient.SelectionChanged
        Dim strMainState As String = ""
        ' Locking first means a selection always cancels a pending add or edit.
        Call txtStatue(False, False)

        ' While the grid is bound anew, Mono raises SelectionChanged with rows but no current row.
        If dgPatient.RowCount <= 0 OrElse dgPatient.CurrentRow Is Nothing Then
            Return
        End If
        Dim Isrow As Integer = dgPatient.CurrentRow.Index
        ' Indexes follow the column order of the query in btnCheck_Click: 0 number, 3 age, 10
        ' symptom, 16 to 20 bed through infant flag; 15, the registration date, is not shown.
        selected_Num = dgPatient.Item(0, Isrow).Value.ToString()
        txtID.Text = dgPatient.Item(0, Isrow).Value.ToString()
        txtName.Text = dgPatient.Item(1, Isrow).Value.ToString()
        cmbGender.Text = dgPatient.Item(2, Isrow).Value.ToString()
        ' The suffix is stripped so the age box holds the number alone; Save adds it back while
        ' the infant box is checked.
        txtAge.Text = dgPatient.Item(3, Isrow).Value.ToString().Replace("(月龄)", "")
        txtHigh.Text = dgPatient.Item(4, Isrow).Value.ToString()
        txtBar.Text = dgPatient.Item(5, Isrow).Value.ToString()
        cmbMariage.Text = dgPatient.Item(7, Isrow).Value.ToString()
        MTxtBirthYear.Text = dgPatient.Item(6, Isrow).Value.ToString()
        txtAddress.Text = dgPatient.Item(8, Isrow).Value.ToString()
        txtPhone.Text = dgPatient.Item(9, Isrow).Value.ToString()
        strMainState = dgPatient.Item(10, Isrow).Value.ToString()
        txtBedNumber.Text = dgPatient.Item(16, Isrow).Value.ToString()
        txtApplyDoctor.Text = dgPatient.Item(17, Isrow).Value.ToString()
        txtClinicID.Text = dgPatient.Item(18, Isrow).Value.ToString()
        txtIDNO.Text = dgPatient.Item(19, Isrow).Value.ToString()

        ' Only 是 checks the infant box; an empty value unchecks it.
        If dgPatient.Item(20, Isrow).Value.ToString() = "是" Then
            chkBaby.Checked = True
        Else
            chkBaby.Checked = False
        End If

        Dim bstate As Boolean = False

        ' Exact match against the fixed symptom list.
        For i As Integer = 0 To szcmbMainState.Length - 1
            If strMainState = szcmbMainState(i) Then
                bstate = True
                Exit For
            End If
        Next

        If (bstate = True) Then
            cmbMainStatue.Text = dgPatient.Item(10, Isrow).Value.ToString()
            txtZZOther.Clear()
        Else
            ' Unknown non-empty text shows as 其他 and goes into the free-text box, which is filled
            ' after the combo so the combo's change handler cannot clear it.
            If strMainState <> "" Then
                cmbMainStatue.Text = "其他"
                txtZZOther.Text = strMainState
            Else
                cmbMainStatue.Text = ""
            End If
        End If
        txtHospitalID.Text = dgPatient.Item(11, Isrow).Value.ToString()
        txtBZ.Text = dgPatient.Item(12, Isrow).Value.ToString()
        txtSHENGQING.Text = dgPatient.Item(13, Isrow).Value.ToString()
        txtZHIXING.Text = dgPatient.Item(14, Isrow).Value.ToString()
        ' Save stays off until Add or Modify is pressed.
        btnSave.Enabled = False
        bmodify = False
    End Sub

    ''' <summary>
    ''' Unlocks every field but the patient number, which is the key of the update.
    ''' </summary>
    Private Sub btnModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnModify.Click
        Call txtStatue(True, False)
        bmodify = True
        btnSave.Enabled = True


    End Sub

    ''' <summary>
    ''' Builds an UPDATE keyed by the patient number in txtID, which stays locked in modify mode and
    ''' so still holds the selected row's number.
    ''' </summary>
    Private Sub updatePatient()
        Dim sqlstr As String = ""
        Dim strMainState As String = ""
        ' For 其他 the free text is stored; btnSave_Click has already put 其他 there when it was
        ' empty.
        If cmbMainStatue.Text <> "其他" Then
            strMainState = cmbMainStatue.Text
        Else
            strMainState = txtZZOther.Text

        End If

        Dim strBirth As String = ""
        strBirth = MTxtBirthYear.Text.ToString()

        Dim strAge As String = ""
        ' The leading quote closes the gender value; for age 8 with infant checked this yields
        ' 性别='女',年龄='8(月龄)' followed by the rest.
        strAge = "',年龄='" & SqlText(txtAge.Text)

        Dim strBaby As String = ""
        If (chkBaby.Checked = True) Then
            strAge = strAge & "(月龄)"
            strBaby = "是"
        Else
            strBaby = ""
        End If

        ' Each piece opens with ', to close the previous value, and the final ' before where
        ' closes the infant flag.
        sqlstr = "update patient set " & _
            "病人名称='" & SqlText(txtName.Text) & _
            "',性别='" & SqlText(cmbGender.Text) & _
            strAge & _
            "',身高='" & SqlText(txtHigh.Text) & _
            "',体重='" & SqlText(txtBar.Text) & _
            "',婚否='" & SqlText(cmbMariage.Text) & _
            "',住址='" & SqlText(txtAddress.Text) & _
            "',联系方式='" & SqlText(txtPhone.Text) & _
            "',主要症状='" & SqlText(strMainState) & _
            "',住院号='" & SqlText(txtHospitalID.Text) & _
            "',备注='" & SqlText(txtBZ.Text) & _
            "',申请科室='" & SqlText(txtSHENGQING.Text) & _
            "',执行科室='" & SqlText(txtZHIXING.Text) & _
            "',出生年月='" & SqlText(strBirth) & _
            "',床号='" & SqlText(txtBedNumber.Text) & _
            "',申请医生='" & SqlText(txtApplyDoctor.Text) & _
            "',门诊号='" & SqlText(txtClinicID.Text) & _
            "',ID号='" & SqlText(txtIDNO.Text) & _
            "',是否婴幼儿='" & strBaby & _
            "' where 病人编号='" & SqlText(txtID.Text) & "'"

        ' The grid is refreshed only when at least one row was updated.
        instclsPublic = New clsPublic
        Dim iRetVal As Integer = instclsPublic.DataExecuteNonQuery(oleDbConnection1, sqlstr)
        If iRetVal >= 1 Then
            sqlstr = iniPatientInfoSQL
            instclsPublic.iniDataGridView(dgPatient, sqlstr, "patient")

        End If

    End Sub

    ''' <summary>
    ''' Any item other than 其他 clears and locks the free text; 其他 opens it only while Save is
    ''' enabled, that is in add or edit mode.
    ''' </summary>
    Private Sub cmbMainStatue_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMainStatue.SelectedIndexChanged
        If Not cmbMainStatue.Text = "其他" Then
            txtZZOther.Text = ""
            txtZZOther.Enabled = False
        Else
            If Me.btnSave.Enabled Then
                txtZZOther.Enabled = True
                txtZZOther.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Entering the age box recalculates it from the birth date, replacing any typed age, in years
    ''' or, for infants, in months.
    ''' </summary>
    Private Sub txtAge_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAge.Enter
        Dim strDate As String = ""

        strDate = MTxtBirthYear.Text

        If Not chkBaby.Checked Then
            txtAge.Text = instclsPublic.GetAge(strDate)
        Else
            txtAge.Text = instclsPublic.GetAgeMonth(strDate)
        End If

    End Sub

    ''' <summary>
    ''' Leaving the birth date reuses the age calculation so the age follows it at once.
    ''' </summary>
    Private Sub MTxtBirthYear_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MTxtBirthYear.Leave
        Me.txtAge_Enter(sender, e)
    End Sub

    ''' <summary>
    ''' Numbers are limited to letters and digits, at most 20 characters; an empty box also fails,
    ''' since the pattern needs at least one character, and any failure clears the box and returns
    ''' focus.
    ''' </summary>
    Private Sub txtID_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtID.Leave
        If Not IsNumAndEnCh(txtID.Text) Then
            MessageBox.Show("病人编号只允许输入数字或字母组合")
            txtID.Text = ""
            txtID.Focus()
            Exit Sub
        End If
        If txtID.Text.Length > 20 Then
            MessageBox.Show("病人编号长度限制在20个字符以内")
            txtID.Text = ""
            txtID.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Names follow the same rules with ChisChar, which also allows Chinese characters and the
    ''' underscore.
    ''' </summary>
    Private Sub txtName_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Leave
        If Not ChisChar(txtName.Text) Then
            MessageBox.Show("姓名只允许输入数字或字母或中文字符组合")
            txtName.Text = ""
            txtName.Focus()
            Exit Sub
        End If
        If txtName.Text.Length > 20 Then
            MessageBox.Show("姓名长度限制在20个字符以内")
            txtName.Text = ""
            txtName.Focus()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Anchored at both ends, so every character must be an ASCII letter or digit.
    ''' </summary>
    Private Function IsNumAndEnCh(ByVal sztxt As String) As Boolean
        Dim sPattern As String = "^[A-Za-z0-9]+$"
        Dim oregex As Regex
        oregex = New Regex(sPattern)
        Return oregex.IsMatch(sztxt)
    End Function
    ''' <summary>
    ''' Accepts Chinese characters from the range shown, underscore, letters and digits, at least
    ''' one of them.
    ''' </summary>
    Private Function ChisChar(ByVal input As String) As Boolean
        Dim str As String = "^[\u4e00-\u9fa5_A-Za-z0-9]+$"
        Dim reg As New System.Text.RegularExpressions.Regex(str)
        Return reg.IsMatch(input) '满足匹配的返回true
    End Function

    Private Function PhoneChar(ByVal input As String) As Boolean
        Dim str As String = "^(0[0-9]{2,3}\-)?([2-9][0-9]{6,7})+(\-[0-9]{1,6})?$'"
        Dim str1 As String = "^(((\+86)|(\+86-))|((86)|(86\-))|((0086)|(0086\-)))?1[3|5|7|8]\d{9}$"
        Dim reg As New Regex(str)
        Dim reg1 As New Regex(str1)
        If (reg.IsMatch(input) And reg1.IsMatch(input)) = True Then
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Switches the age label between years and months, and recalculates the age when a birth date
    ''' is present.
    ''' </summary>
    Private Sub chkBaby_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBaby.CheckedChanged
        If chkBaby.Checked = True Then
            lblAge.Text = "月  龄："
        Else
            lblAge.Text = "年  龄："
        End If
        If Not (MTxtBirthYear.Text = "") Then
            Dim strDate As String = ""
            strDate = MTxtBirthYear.Text
            If Not chkBaby.Checked Then
                txtAge.Text = instclsPublic.GetAge(strDate)
            Else
                txtAge.Text = instclsPublic.GetAgeMonth(strDate)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills only a blank age from the birth date, keeping any age the user typed.
    ''' </summary>
    Private Sub txtAge_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAge.Leave
        If Not (MTxtBirthYear.Text = "") And (txtAge.Text = "") Then
            Dim strDate As String = ""
            strDate = MTxtBirthYear.Text
            If Not chkBaby.Checked Then
                txtAge.Text = instclsPublic.GetAge(strDate)
            Else
                txtAge.Text = instclsPublic.GetAgeMonth(strDate)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Departments added in this dialog reach the lists on their next drop-down, since
    ''' GetDepartment re-reads the table.
    ''' </summary>
    Private Sub btnAddDepart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDepart.Click
        Dim FrmDepart As frmDepartment = New frmDepartment()
        FrmDepart.ShowDialog()
    End Sub

    ''' <summary>
    ''' Looks the table up in the MSysObjects catalog and creates it when absent, with the two BIT
    ''' flags GetDepartment reads.
    ''' </summary>
    Private Sub CreateDepartmentTable()
        Dim sqlstr As String = "select * from MSysObjects where name='Department'"
        oleDbReader = instclsPublic.DataReader(oleDbConnection1, sqlstr)

        If (oleDbReader.Read()) Then
            Return
        Else
            sqlstr = "Create Table Department(科室编号 VARCHAR(50) PRIMARY KEY,科室名称 VARCHAR(50),是否申请科室 BIT,是否执行科室 BIT,备注 VARCHAR(200))"
            instclsPublic.DataExecuteNonQuery(oleDbConnection1, sqlstr)
        End If
    End Sub

    ''' <summary>
    ''' Each drop-down re-reads the departments, keeping the current choice.
    ''' </summary>
    Private Sub txtZHIXING_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtZHIXING.DropDown
        GetDepartment()
    End Sub
    Private Sub txtSHENGQING_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSHENGQING.DropDown
        GetDepartment()
    End Sub
    ''' <summary>
    ''' Exports patients with studies dated in a chosen range to the first sheet of an Excel
    ''' workbook.
    ''' </summary>
    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Dim frmExport As frmExport = New frmExport()
        frmExport.ShowDialog()
        ' Continues only when the range dialog reports OK.
        If (frmExport.bOK = True) Then
            Dim CurD As DateTime = frmExport.date1
            Dim CurDate2 As DateTime = frmExport.date2

            Try
                Dim oleDbAdp As OleDbDataAdapter

                Dim ds As DataSet
                ds = New DataSet
                Dim sql As String
                ' The join gives one row per study, so a patient with three studies in range
                ' appears three times; the dates are compared as yyyy-MM-dd text and both ends are
                ' included.
                sql = "select * from patient INNER JOIN study ON study.病人编号=patient.病人编号 where study.日期 between '" & CurD.ToString("yyyy-MM-dd") & "' and '" & CurDate2.ToString("yyyy-MM-dd") & "' order by study.日期"
                oleDbAdp = New OleDbDataAdapter(sql, oleDbConnection1)
                oleDbAdp.Fill(ds, "patient")
                Dim dt As DataTable
                dt = ds.Tables(0)
                ' An empty result stops before any file dialog or Excel work.
                If dt Is Nothing Or dt.Rows.Count = 0 Then
                    MsgBox("该时间段没有可以导出患者数据！")
                    Return
                End If

                Dim sfd As New SaveFileDialog()
                sfd.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
                sfd.FilterIndex = 1
                sfd.RestoreDirectory = True
                If sfd.ShowDialog() = DialogResult.OK Then

                    Dim frmHardProgressbar As frmHardProgressbar = New frmHardProgressbar()
                    ' The maximum is rows plus 2 because the bar tracks the sheet row k, which
                    ' starts after the title and header rows.
                    frmHardProgressbar.ProgressBar1.Maximum = dt.Rows.Count + 2
                    frmHardProgressbar.Show()

                    Dim m_objExcel As Excel.Application
                    Dim m_objBook As Excel.Workbook
                    Dim m_objSheet As Excel.Worksheet
                    Try

                        m_objExcel = New Excel.Application()
                        m_objExcel.Visible = False

                        ' A new file is created and saved first; an existing file is opened and
                        ' its sheet 1 cleared before rewriting.
                        If Not System.IO.File.Exists(sfd.FileName) Then
                            m_objBook = m_objExcel.Workbooks.Add
                            m_objBook.SaveAs(sfd.FileName)
                            m_objSheet = CType(m_objBook.Sheets(1), Excel.Worksheet)  '默认打开工作表sheet1
                        Else
                            m_objBook = m_objExcel.Workbooks.Open(sfd.FileName)
                            m_objSheet = CType(m_objBook.Sheets(1), Excel.Worksheet)  '默认打开工作表sheet1

                            With m_objSheet
                                ' Clears columns A to Z on every row of the sheet, so leftovers
                                ' from a longer export vanish.
                                .Range("A1:Z" & m_objSheet.Rows.Count.ToString()).Clear()
                            End With
                        End If

                        Try
                            With m_objSheet
                                ' The title spans A to O, the fifteen exported columns.
                                With .Range("A1:O1")
                                    .Merge()
                                    .HorizontalAlignment = Excel.XlHAlign.xlHAlignCenter
                                    .VerticalAlignment = Excel.XlHAlign.xlHAlignCenter
                                End With

                                .Cells(1, 1).value = "患者信息统计"
                                ' Borders cover the title, the header and every data row.
                                With .Range("A1:O" & CStr(dt.Rows.Count + 2)).Borders
                                    .LineStyle = Excel.XlLineStyle.xlContinuous
                                    .Weight = Excel.XlBorderWeight.xlThin
                                    .Color = RGB(0, 0, 0)
                                End With
                                .Cells(2, 1).value = "病人编号"
                                .Cells(2, 2).value = "病人名称"
                                .Cells(2, 3).value = "性别"
                                .Cells(2, 4).value = "年龄"
                                .Cells(2, 5).value = "身高"
                                .Cells(2, 6).value = "体重"
                                .Cells(2, 7).value = "婚否"
                                .Cells(2, 8).value = "主要症状"
                                .Cells(2, 9).value = "住院号"
                                .Cells(2, 10).value = "检查日期"
                                .Cells(2, 11).value = "床号"
                                .Cells(2, 12).value = "医生"
                                .Cells(2, 13).value = "操作者"
                                .Cells(2, 14).value = "ID号"
                                .Cells(2, 15).value = "备注"


                                Dim k As Integer = 2
                                For Each row As Object In dt.Rows

                                    k += 1
                                    ' The join returns 病人编号 from both tables, so the patient
                                    ' table's copy is read by its qualified name; 日期 is the study
                                    ' date the range was tested on.
                                    .Cells(k, 1).value = row("patient.病人编号")
                                    .Cells(k, 2).value = row("病人名称")
                                    .Cells(k, 3).value = row("性别")
                                    .Cells(k, 4).value = row("年龄")
                                    .Cells(k, 5).value = row("身高")
                                    .Cells(k, 6).value = row("体重")
                                    .Cells(k, 7).value = row("婚否")
                                    .Cells(k, 8).value = row("主要症状")
                                    .Cells(k, 9).value = row("住院号")
                                    .Cells(k, 10).value = row("日期")
                                    .Cells(k, 11).value = row("床号")
                                    .Cells(k, 12).value = row("医生")
                                    .Cells(k, 13).value = row("操作者")
                                    .Cells(k, 14).value = row("ID号")
                                    .Cells(k, 15).value = row("备注")


                                    ' With 10 rows the maximum is 12 and k runs 3 to 12, so the
                                    ' first row shows 25% and the last 100%.
                                    frmHardProgressbar.ProgressBar1.Value = k
                                    frmHardProgressbar.Text = "数据正在导出，请稍等..." & (Math.Round(k / (dt.Rows.Count + 2) * 100) \ 1).ToString() & "%"
                                Next
                                ' Saves to the file chosen or created above.
                                m_objBook.Save()

                            End With
                        Catch ex As Exception
                            ' Rethrown so the Finally below runs and the outer handler shows the
                            ' message.
                            Throw
                        Finally
                            ' The workbook and Excel are closed whether or not writing succeeded;
                            ' an error goes on to the message below, in place of the success message.
                            m_objBook.Close()
                            m_objExcel.Quit()
                            ' The bar is filled before closing, whether or not writing succeeded.
                            frmHardProgressbar.ProgressBar1.Value = frmHardProgressbar.ProgressBar1.Maximum
                            frmHardProgressbar.Close()
                        End Try
                        ' Reached only when writing and closing raised no error.
                        MsgBox("数据导出成功！")

                    Catch ex As Exception
                        ' Errors from Excel or the file are shown with their own message.
                        MsgBox(ex.Message.ToString())
                    Finally

                    End Try
                End If
            Catch ex As Exception
                ' Errors in the query or before Excel starts show a fixed export-failed message.
                MsgBox("数据导出出错！")
            End Try

        End If
    End Sub
End Class
