Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' 数据合并: a before-meal and an after-meal recording of one patient into one file. The merge
    ''' adds the study row (and the patient when missing), so the lists are read again and the
    ''' merged patient is selected.
    ''' </summary>
    Private Sub tspMenuDataMerge_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspMenuDataMerge.Click
        frmMeggfileMerge = New frmMeggfileMerge
        frmMeggfileMerge.ShowDialog()
        If frmMeggfileMerge.bMergeOK Then
            RefreshPatientTableInfo()
            SetSelectPatient(r_ID)
        End If
    End Sub

    Private Sub 帮助文档ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 帮助文档ToolStripMenuItem.Click
        '帮助文档
        Dim strPath As String = Application.StartupPath + "/hlp.pdf"
        ' Opening the file needs a program that shows PDFs; without one the reason is shown.
        Try
            System.Diagnostics.Process.Start(strPath)
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    Private Sub 软件注册ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 软件注册ToolStripMenuItem.Click
        Dim instfrmRegedit As New frmRegedit
        instfrmRegedit.ShowDialog()
    End Sub
End Class
