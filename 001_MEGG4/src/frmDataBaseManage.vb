''' <summary>
''' A maintenance form for an Access database: it lists the database's tables in dgTable, loads
''' every row of a clicked table into dgRecord, and lets the user move through those rows, delete
''' the current row or delete every row. Row_Pos follows the selected record, and each grid reload
''' resets it to 0. Both delete handlers use the clsPublic instance that Load creates, so Load must
''' run first. A delete sets the shared AppendPatient and AppendStudy flags, and on close those
''' flags make the form refresh the patient and study grids on Form1.
''' </summary>
Public Class frmDataBaseManage

    '声明私有变量
    Dim table_name As String '记录数据集的表名
    Dim strsql As String
    Dim instclsPublic As clsPublic
    Dim tb_name As String '记录选中表的名称
    ''' <summary>
    ''' Index of the selected dgRecord row. It is kept by mouse clicks and by Button1/Button2, and
    ''' every reload resets it to 0.
    ''' </summary>
    Dim Row_Pos As Integer
    ''' <summary>
    ''' Row index being deleted, kept so the selection can be restored after dgRecord is reloaded.
    ''' </summary>
    Dim Cur_row As Integer
    ''' <summary>
    ''' A new DataSet replaces this one on each load, and the grid binds to its first table.
    ''' </summary>
    Dim myds As DataSet

    Private Sub frmDataBaseManage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '在dgTable中显示所有的用户表
        strsql = "SELECT NAME FROM MSysObjects WHERE Flags=0 AND Type=1"
        ' The delete handlers use this instance later, so it must exist before Button3 or Button4
        ' can work.
        instclsPublic = New clsPublic
        Try
            myds = New DataSet
            myds.Clear()  '初始化数据集
            ' In MSysObjects, Type=1 marks local tables, and Flags=0 leaves out the system and
            ' hidden ones, so only the table names come back.
            oleDbAdp = New OleDbDataAdapter(strsql, oleDbConnection1)
            oleDbAdp.Fill(myds, "MSysObjects")
            dgTable.DataSource = myds.Tables(0)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "iniDataGridView_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Row_Pos = 0
    End Sub
    Private Sub dgTable_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgTable.MouseClick
        Dim curr_cell As Integer
        ' A click that lands outside any cell leaves CurrentCell empty, so nothing is loaded.
        If dgTable.CurrentCell Is Nothing Then Exit Sub
        curr_cell = dgTable.CurrentCell.RowIndex
        tb_name = ""
        If dgTable.Rows(curr_cell).Cells(0).Value.ToString <> "" Then
            tb_name = dgTable.Rows(curr_cell).Cells(0).Value
            If tb_name <> "" Then
                ' The name read from the first cell is appended to the SQL as it stands, without
                ' brackets.
                strsql = "SELECT * FROM " & tb_name
                '生成记录集
                Try
                    myds = New DataSet
                    myds.Clear()  '初始化数据集
                    oleDbAdp = New OleDbDataAdapter(strsql, oleDbConnection1)
                    ' The DataSet is new, so the table filled here is Tables(0), named after the
                    ' database table.
                    oleDbAdp.Fill(myds, tb_name)
                    dgRecord.DataSource = myds.Tables(0)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "iniDataGridView_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
        End If
        ' Reset even when no table was loaded, so navigation starts from the first row.
        Row_Pos = 0
    End Sub

    Private Sub dgRecord_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgRecord.MouseClick
        If dgRecord.RowCount > 0 Then
            Try
                ' The Try covers a click that leaves no current cell.
                Row_Pos = dgRecord.CurrentCell.RowIndex
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Moves up one row and stops at row 0.
        If Row_Pos > 0 Then
            Row_Pos = Row_Pos - 1
            dgRecord.CurrentCell = dgRecord.Item(0, Row_Pos)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Moves down one row and stops at the last index. For example, with Rows.Count = 3,
        ' Row_Pos stops at 2.
        If Row_Pos < dgRecord.Rows.Count - 1 Then
            Row_Pos = Row_Pos + 1
            dgRecord.CurrentCell = dgRecord.Item(0, Row_Pos)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim intAffected As Integer
        Dim dg As OleDbDataAdapter
        Dim ds As DataSet
        Dim dtc As DataColumn
        Dim j As Integer
        Try
            If dgRecord.RowCount > 0 Then
                If MessageBox.Show("您要删除该条信息吗？删除后无法恢复!", "信息提示", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.No Then Exit Sub
                Cur_row = dgRecord.CurrentCell.RowIndex
                strsql = "Select   *   from    " & tb_name
                dg = New OleDbDataAdapter(strsql, oleDbConnection1)
                ds = New DataSet
                ' The first where clause uses only column 0: an Int32 value goes in unquoted, and
                ' any other value is quoted with apostrophes doubled, so O'Brien becomes
                ' 'O''Brien'.
                dg.FillSchema(ds, SchemaType.Mapped)
                '定位主键分析用dataset的主键
                If dgRecord.Columns(0).ValueType.ToString = "System.Int32" Then
                    strsql = "delete from " & tb_name & " where " & dgRecord.Columns(0).HeaderText.ToString & " = " & dgRecord.Rows(Cur_row).Cells(0).Value.ToString
                Else
                    strsql = "delete from " & tb_name & " where " & dgRecord.Columns(0).HeaderText.ToString & " = '" & dgRecord.Rows(Cur_row).Cells(0).Value.ToString.Replace("'", "''") & "'"
                End If
                Dim pk As DataColumn() 'key
                ' FillSchema with SchemaType.Mapped reads only the schema, no rows, and fills
                ' PrimaryKey. Every key column found in the grid is joined into the where
                ' clause with AND, so the statement uses all matched key columns.
                pk = ds.Tables(0).PrimaryKey
                ' Holds the key-based condition. When it stays empty, the column-0 statement above
                ' is used instead.
                Dim keyWhere As String = ""
                '遍历主键数组
                For i As Integer = 0 To pk.Length - 1
                    dtc = pk(i)
                    ' A key column is matched to a grid column by comparing its name with the
                    ' column's header text.
                    For j = 0 To dgRecord.ColumnCount
                        '如果列名和主键名相等
                        If dtc.ColumnName = dgRecord.Columns(j).HeaderText.ToString Then
                            If keyWhere <> "" Then keyWhere = keyWhere & " and "
                            ' For a key of ID (Int32, 5) and Code (String, A), this builds "ID = 5
                            ' and Code = 'A'".
                            keyWhere = keyWhere & dtc.ColumnName & " = " & KeyLiteral(dgRecord.Columns(j).ValueType, dgRecord.Rows(Cur_row).Cells(j).Value)
                            Exit For
                        End If
                    Next
                Next i
                If keyWhere <> "" Then strsql = "delete from " & tb_name & " where " & keyWhere
                '执行  Delete SQL 语句
                intAffected = instclsPublic.DataExecuteNonQuery(oleDbConnection1, strsql)
                '将执行Delete语句后的记录再显示在DataGridView上
                If intAffected >= 1 Then
                    ' The grid is reloaded only when at least one row was deleted.
                    strsql = "select * from " & tb_name
                    instclsPublic.iniDataGridView(dgRecord, strsql, tb_name)
                End If
                '判断删除的记录是否在最后一行
                If dgRecord.RowCount > 1 Then
                    ' For example, with 5 rows and row 4 deleted, the reload leaves 4 rows, and
                    ' because 4 >= 4 the selection moves to row 3.
                    If Cur_row >= dgRecord.RowCount Then ' have deleted the last row
                        Cur_row = Cur_row - 1
                        dgRecord.CurrentCell = dgRecord.Item(0, Cur_row)
                    Else
                        dgRecord.CurrentCell = dgRecord.Item(0, Cur_row)
                    End If
                End If
                ' These flags tell FormClosed to refresh Form1's grids.
                AppendPatient = True
                AppendStudy = True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Turns a grid value into an Access SQL literal of the column's type. Whole numbers and
    ''' Decimal use the invariant culture, so 1.5 never becomes "1,5". Single and Double use "R" so
    ''' they convert back to the same value. DateTime is wrapped in # in month/day/year order, and
    ''' every other type is quoted with apostrophes doubled.
    ''' </summary>
    Private Function KeyLiteral(ByVal valueType As Type, ByVal value As Object) As String
        Select Case Type.GetTypeCode(valueType)
            Case TypeCode.Byte, TypeCode.SByte, TypeCode.Int16, TypeCode.UInt16, TypeCode.Int32, TypeCode.UInt32, TypeCode.Int64, TypeCode.UInt64, TypeCode.Decimal
                Return Convert.ToString(value, Globalization.CultureInfo.InvariantCulture)
            Case TypeCode.Single
                Return Convert.ToSingle(value).ToString("R", Globalization.CultureInfo.InvariantCulture)
            Case TypeCode.Double
                Return Convert.ToDouble(value).ToString("R", Globalization.CultureInfo.InvariantCulture)
            Case TypeCode.DateTime
                Return "#" & Convert.ToDateTime(value).ToString("MM/dd/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & "#"
            Case Else
                Return "'" & value.ToString.Replace("'", "''") & "'"
        End Select
    End Function

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim intAffected As Integer
        If dgRecord.RowCount > 0 Then
            If MessageBox.Show("您要删除所有信息吗？删除后无法恢复!", "信息提示", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = System.Windows.Forms.DialogResult.No Then Exit Sub
            ' No where clause, so every row of the selected table is removed.
            strsql = "delete from " & tb_name
            '执行  Delete   SQL   语句
            intAffected = instclsPublic.DataExecuteNonQuery(oleDbConnection1, strsql)
            '将执行Delete语句后的记录再显示在DataGridView上
            If intAffected >= 1 Then
                strsql = "select * from " & tb_name
                instclsPublic.iniDataGridView(dgRecord, strsql, tb_name)
            End If
            ' The flags are set even when the delete affected no rows.
            AppendPatient = True
            AppendStudy = True
        End If
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' table_name only names the DataTable inside ds. The query is the same table listing that
        ' Load runs, and nothing here binds it to a grid.
        table_name = "Person"
        strsql = "SELECT NAME FROM MSysObjects WHERE Flags=0 AND Type=1"
        '生成记录集
        Try
            ds = New DataSet
            ds.Clear()  '初始化数据集
            oleDbAdp = New OleDbDataAdapter(strsql, oleDbConnection1)
            oleDbAdp.Fill(ds, table_name)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "iniDataGridView_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Runs when the form closes. It reloads each Form1 grid whose flag a delete set, then clears
    ''' that flag so a later close does not reload again.
    ''' </summary>
    Private Sub frmDataBaseManage_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Dim sql As String
        Dim inst As clsPublic
        inst = New clsPublic
        If AppendPatient Then
            ' Sorted by patient number in descending order, so the highest number is listed first.
            sql = "select * from patient order by 病人编号 desc"
            inst.iniDataGridView(Form1.dgPatient, sql, "patient")
            AppendPatient = False
        End If
        If AppendStudy Then
            ' Same reload for the study grid, sorted by operation number in descending order.
            sql = "select * from Study order by 操作编号 desc"
            inst.iniDataGridView(Form1.dgChild, sql, "Study")
            AppendStudy = False
        End If
    End Sub
End Class
