' Shows a grid of patients, leaving out the one whose number is in replace_Num, and lets the user
' filter it by a chosen column. The load handler fills both the grid and the list of filter
' columns. A double-click on a row, once confirmed, stores that patient's number in selected_Num
' and closes the form. The caller sets replace_Num before the form loads and reads selected_Num
' after it closes; an empty value means no patient was chosen.
Imports System.Windows.Forms

Imports System.Data.OleDb
Imports System.Text.RegularExpressions

Public Class frmPatientSearch
    Dim instclsPublic As clsPublic
    Public AppendPatient As Boolean

    Public selected_Num As String = ""  '选择要替换的病人编号

    Private bmodify As Boolean = False

    ''' <summary>
    ''' Must be set before Load runs, because both the load query and the filter query exclude this
    ''' patient number.
    ''' </summary>
    Public replace_Num As String = ""

#Region " Windows 窗体设计器生成的代码 "

    Private Sub frmPatient_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Dim strsql As String = ""
            instclsPublic = New clsPublic
            ' Doubling single quotes keeps a number such as A'1 inside the literal as 'A''1'; rows
            ' are sorted with the newest registration date first.
            strsql = "select 病人编号,病人名称,性别,年龄,身高,体重,出生年月,婚否 as 婚姻状况,住址,联系方式,主要症状,住院号,备注,申请科室,执行科室,登记日期,床号,申请医生,门诊号 from patient where 病人编号<>'" + replace_Num.Replace("'", "''") + "' order by 登记日期 desc"
            instclsPublic.iniDataGridView(dgPatient, strsql, "patient")
            ' The filter choices are the patient table's column names, read only when at least one
            ' row exists; with an empty table the combo stays empty.
            iniCmbWord("select * from patient", cmbWord)
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub iniCmbWord(ByVal strsql As String, ByVal cmb As ComboBox)  '初始化combox控件内容
        '将病人信息表的字段信息添加到cmb下

        oleDbReader = instclsPublic.DataReader(oleDbConnection1, strsql)
        Try
            If oleDbReader.Read Then
                For i As Integer = 0 To oleDbReader.FieldCount - 1
                    cmb.Items.Add(oleDbReader.GetName(i).ToString)
                Next
            Else

            End If
        Finally
            ' Closing in Finally releases the reader even if adding a column name throws.
            oleDbReader.Close()
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Dispose()
    End Sub

#End Region

    Private Sub btnCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCheck.Click
        Dim strsql As String = ""
        ' The always-true 1=1 lets later conditions be appended uniformly with " and ".
        strsql = "select 病人编号,病人名称,性别,年龄,身高,体重,出生年月,婚否 as 婚姻状况,住址,联系方式,主要症状,住院号,备注,申请科室,执行科室,登记日期,床号 from patient where 1=1 and 病人编号<>'" + replace_Num.Replace("'", "''") + "'"
        If cmbWord.Text <> "" Then
            ' With no filter text, all rows except replace_Num are reloaded.
            If txtFiled.Text = "" Then
                strsql = strsql + " order by 登记日期 desc"
                instclsPublic.iniDataGridView(dgPatient, strsql, "patient")
            Else
                ' Substring match: text "12" finds values such as 0123 or 9912.
                strsql = strsql + " and " + cmbWord.Text + " like '%" + txtFiled.Text.Replace("'", "''") + "%' order by 登记日期 desc"
                instclsPublic.iniDataGridView(dgPatient, strsql, "patient")
            End If
        Else
            MessageBox.Show("请选择查询关键词!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            cmbWord.Focus()
        End If
    End Sub

    Private Sub dgPatient_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgPatient.SelectionChanged

    End Sub

    ''' <summary>
    ''' Returns true only for non-empty strings of ASCII letters and digits, so "AB12" passes and
    ''' "AB-12" fails.
    ''' </summary>
    Private Function IsNumAndEnCh(ByVal sztxt As String) As Boolean
        Dim strsql As String = "^[A-Za-z0-9]+$"
        Dim objreg As New Regex(strsql)
        Return objreg.IsMatch(sztxt)
    End Function
    Private Function ChisChar(ByVal input As String) As Boolean
        ' Also accepts CJK ideographs in U+4E00–U+9FA5 and underscores.
        Dim strsql As String = "^[\u4e00-\u9fa5_A-Za-z0-9]+$"
        Dim objreg As New Regex(strsql)
        Return objreg.IsMatch(input)
    End Function

    Private Function PhoneChar(ByVal input As String) As Boolean
        Dim strSql As String = "^(0[0-9]{2,3}\-)?([2-9][0-9]{6,7})+(\-[0-9]{1,6})?$'"
        Dim strSql2 As String = "^(((\+86)|(\+86-))|((86)|(86\-))|((0086)|(0086\-)))?1[3|5|7|8]\d{9}$"
        Dim objreg As New Regex(strSql)
        Dim objreg2 As New Regex(strSql2)
        If objreg.IsMatch(input) And objreg2.IsMatch(input) Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub dgPatient_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgPatient.DoubleClick
        Dim strsql As String = ""
        Dim intrw As Integer
        Dim replaceData As String = ""
        ' An empty grid has no current row to read, so the handler returns early.
        If dgPatient.RowCount <= 0 Then
            Exit Sub
        End If

        intrw = dgPatient.CurrentRow.Index
        ' Column 0 holds the patient number and column 1 holds the name shown in the confirmation.
        selected_Num = dgPatient.Item(0, intrw).Value.ToString
        replaceData = dgPatient.Item(1, intrw).Value.ToString

        If MessageBox.Show("确定要将数据转移到以下患者：" + vbCrLf + "病人编号：" + selected_Num + vbCrLf + "病人姓名：" + replaceData, "数据转移", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            Me.Close()
        Else
            ' Cancelling clears the choice, so the caller sees no target patient.
            selected_Num = ""
            Return
        End If
    End Sub

End Class
