''' <summary>
''' 电极位置: the electrode placement pictures (My.Resources 电极位置1 and 电极位置2).
''' </summary>
Public Class frmElectrodePoint

    Private Sub frmElectrodePoint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PictureBox1.Image = My.Resources.电极位置1
        PictureBox2.Image = My.Resources.电极位置2
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
