' Shows one diagnosis record in a Crystal Reports viewer when the form loads. Load calls
' InitialReport, which builds a one-parameter query keyed on the global option_ID and fetches it
' through GetDataSet. It then binds the resulting DataSet to a DiagnoseCReport set to A4 paper and
' hands that report to the viewer. If the query fails, GetDataSet has already shown an error box,
' and the viewer is left without a report.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmDiagnoseReportPrint

    Private Sub frmDiagnoseReport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call InitialReport()
    End Sub

    ''' <summary>
    ''' 取得数据集
    ''' </summary>
    Private Function GetDataSet(ByVal strSql As String, ByVal name As String, ByVal keyValue As String) As DataSet
        Dim objConn As New OleDbConnection(strConnAccess)
        Dim ds As New DataSet
        Try
            objConn.Open()
            Dim da As New OleDbDataAdapter
            da = New OleDbDataAdapter(strSql, objConn)
            ' OleDb binds "?" placeholders by position, not name, so this single value fills the
            ' one "?" in strSql; a Nothing key is sent as an empty string.
            da.SelectCommand.Parameters.AddWithValue("?", If(keyValue, ""))
            da.Fill(ds, name)
            Return ds
        Catch ex As Exception
            MessageBox.Show("连接失败：" + ex.Message, "错误信息", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        Finally
            objConn.Close()
        End Try

    End Function

    Private Function InitialReport() As Object
        Dim cDS As New DataSet                         '显示数据集
        Dim cStrSQL As String

        cStrSQL = "select 操作编号,病人编号,病人姓名,医生姓名,诊断日期,诊断结果,医生建议 from DiagnoseReport " &
                  "where 操作编号= ?"

        cDS = GetDataSet(cStrSQL, "DTDiagnose", CStr(option_ID))
        ' GetDataSet returns Nothing only after showing its own error box, so returning here just
        ' skips building the report; the Load handler ignores the result.
        If cDS Is Nothing Then Return False

        '实例化水晶表
        Dim crt As New DiagnoseCReport
        crt.SetDataSource(cDS)
        crt.PrintOptions.PaperSize = PaperSize.PaperA4
        'SummaryInfo 属性提供报表主题、主体、作者等信息，这些信息以后可以用来搜索报表。
        Dim mdoc As ReportDocument
        mdoc = crt
        mdoc.SummaryInfo.ReportTitle = "诊断报告"
        Me.CrystalReportViewer1.ReportSource = mdoc
        Me.CrystalReportViewer1.Zoom(100)

        Return True
    End Function

End Class
