''' <summary>
''' Progress window of the long exports: callers set ProgressBar1.Maximum, Show it, then step
''' ProgressBar1.Value and put the percentage in Text inside their own loop, and Close it.
''' </summary>
Public Class frmHardProgressbar

    Private Sub frmHardProgressbar_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.TextChanged
        ' The callers' loops run on the UI thread without pumping messages, so the window is
        ' repainted here whenever the percentage in the caption changes.
        Me.Refresh()
    End Sub
End Class
