''' <summary>
''' 诊断结果模板: the texts from which the conclusion is built, MedIni\ReportResultStomach (胃电)
''' and MedIni\ReportResultIntestines (肠电), one line of the box per line of the file, read and
''' written through the clsPublic ReportResult*Read/Write functions.
''' </summary>
Public Class formReportResultModel
    Private instclsPublic As New clsPublic()

    Private Sub formReportResultModel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim list As List(Of String)
        list = instclsPublic.ReportResultStomachRead()
        If list IsNot Nothing Then
            txtStomach.Lines = list.ToArray
        End If
        list = instclsPublic.ReportResultIntestinesRead()
        If list IsNot Nothing Then
            txtIntestines.Lines = list.ToArray
        End If
    End Sub

    Private Sub formReportResultModel_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The focused box starts with nothing selected, so a first key press does not replace the
        ' whole template.
        txtStomach.Select(0, 0)
    End Sub

    ' The box's lines without the empty ones that a closing line break leaves at the end.
    Private Function GetLines(ByVal txt As TextBox) As List(Of String)
        Dim list As New List(Of String)(txt.Lines)
        While list.Count > 0 AndAlso Trim(list(list.Count - 1)) = ""
            list.RemoveAt(list.Count - 1)
        End While
        Return list
    End Function

    '确定
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If instclsPublic.ReportResultStomachWrite(GetLines(txtStomach)) And instclsPublic.ReportResultIntestinesWrite(GetLines(txtIntestines)) Then
            MessageBox.Show("诊断结果模板设置成功。", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If
    End Sub

    '取消
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
