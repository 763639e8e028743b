''' <summary>
''' 系统设置: the channels to record. The choice is written to MedIni\SysSetup through
''' Form1.SystemSetup and read back into bChannelSelectedSample, so the next recording uses it.
''' </summary>
Public Class frmSysSetup

    Private Sub frmSysSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Form1_Load has already read SysSetup into bChannelSelectedSample, so the boxes show the
        ' stored choice; with no file all four are clear.
        ckbChannel1.Checked = bChannelSelectedSample(0)
        ckbChannel2.Checked = bChannelSelectedSample(1)
        ckbChannel3.Checked = bChannelSelectedSample(2)
        ckbChannel4.Checked = bChannelSelectedSample(3)
    End Sub

    '确定
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If Not ckbChannel1.Checked And Not ckbChannel2.Checked And Not ckbChannel3.Checked And Not ckbChannel4.Checked Then
            MessageBox.Show("请至少选择一个检测通道!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' SystemSetup reads "0" as an unused channel and anything else as used.
        If Form1.SystemSetup(CInt(IIf(ckbChannel1.Checked, 1, 0)), CInt(IIf(ckbChannel2.Checked, 1, 0)), _
                             CInt(IIf(ckbChannel3.Checked, 1, 0)), CInt(IIf(ckbChannel4.Checked, 1, 0)), "Write") Then
            Form1.SystemSetup(0, 0, 0, 0, "Read")
            MessageBox.Show("检测通道设置成功。", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If
    End Sub

    '取消
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
