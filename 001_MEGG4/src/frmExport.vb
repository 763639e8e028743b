''' <summary>
''' 统计导出: the date range of the studies to export. After ShowDialog the caller reads bOK and,
''' when it is True, date1 (first day) and date2 (last day).
''' </summary>
Public Class frmExport
    Public bOK As Boolean = False
    Public date1, date2 As DateTime

    Private Sub frmExport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtpStart.Value = Now.Date.AddMonths(-1)
        dtpEnd.Value = Now.Date
    End Sub

    '确定
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If dtpStart.Value.Date > dtpEnd.Value.Date Then
            MessageBox.Show("开始日期不能晚于结束日期!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        date1 = dtpStart.Value.Date
        date2 = dtpEnd.Value.Date
        bOK = True
        Me.Close()
    End Sub

    '取消
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        bOK = False
        Me.Close()
    End Sub
End Class
