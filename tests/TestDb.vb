Imports System.Data
Imports MEGG_4

''' <summary>
''' The program's database as a first start finds it, for tests that must not depend on what an
''' earlier test left: Data/GI.mdb beside the tests is deleted and the program's own connection
''' (oleDbConnection1) opened anew, which creates the file from GI.sql. Rows a test needs are
''' written and read through that connection.
''' </summary>
Public Class TestDb
    Public Shared Sub Fresh()
        If oleDbConnection1 IsNot Nothing Then oleDbConnection1.Close()
        For Each name In {"GI.mdb", "GI.mdb-wal", "GI.mdb-shm"}
            File.Delete(Path.Combine(System.Windows.Forms.Application.StartupPath, "Data", name))
        Next
        Assert.True(New clsPublic().LinkAccess())
    End Sub

    Public Shared Sub Exec(ByVal sql As String, ByVal ParamArray values() As Object)
        Call New clsPublic().ParamExecuteNonQuery(oleDbConnection1, sql, values)
    End Sub

    Public Shared Function Rows(ByVal sql As String, ByVal ParamArray values() As Object) As DataRowCollection
        Dim adp As New OleDbDataAdapter(sql, oleDbConnection1)
        For Each v In values
            adp.SelectCommand.Parameters.AddWithValue("?", v)
        Next
        Dim ds As New DataSet
        adp.Fill(ds, "t")
        Return ds.Tables(0).Rows
    End Function

    Public Shared Sub AddPatient(ByVal id As String, ByVal name As String)
        Exec("insert into patient (病人编号,病人名称,性别,年龄,身高,体重,出生年月,婚否,住址,联系方式,主要症状,住院号,备注,申请科室,执行科室,床号,申请医生,门诊号,ID号,是否婴幼儿) values(?,?,'男','40','','','','','','','','','','','','','','','','')", id, name)
    End Sub

    Public Shared Sub AddStudy(ByVal patient As String, ByVal optionId As String)
        Exec("insert into study (病人编号,操作编号,操作类型,数据路径,医生,操作者,日期,分析,打印) values(?,?,'胃电图检测',?,'李医生','王操作','2026-12-01','否','否')", patient, optionId, optionId & ".egg")
    End Sub
End Class
