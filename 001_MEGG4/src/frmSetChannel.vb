''' <summary>
''' 通道设置: the channels analysed (AnalyseChannel), the channels averaged as the whole stomach
''' (EntireStomach_channel) and the antrum channel (Weidou_channel) of the conclusion. OK writes
''' them to MedIni\MainFreParameter with the other parameters of that file.
''' </summary>
Public Class frmSetChannel

    Private Sub frmSetChannel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ckbAnalyse1.Checked = AnalyseChannel(0)
        ckbAnalyse2.Checked = AnalyseChannel(1)
        ckbAnalyse3.Checked = AnalyseChannel(2)
        ckbAnalyse4.Checked = AnalyseChannel(3)
        ckbStomach1.Checked = EntireStomach_channel(0)
        ckbStomach2.Checked = EntireStomach_channel(1)
        ckbStomach3.Checked = EntireStomach_channel(2)
        ckbStomach4.Checked = EntireStomach_channel(3)
        ' Weidou_channel is the 0-based channel index, as myArr(Weidou_channel, …) reads it.
        If Weidou_channel >= 0 And Weidou_channel <= 3 Then
            cmbWeidou.SelectedIndex = Weidou_channel
        End If
    End Sub

    '确定
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If cmbWeidou.SelectedIndex < 0 Then
            MessageBox.Show("请选择胃窦通道!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        AnalyseChannel(0) = ckbAnalyse1.Checked
        AnalyseChannel(1) = ckbAnalyse2.Checked
        AnalyseChannel(2) = ckbAnalyse3.Checked
        AnalyseChannel(3) = ckbAnalyse4.Checked
        EntireStomach_channel(0) = ckbStomach1.Checked
        EntireStomach_channel(1) = ckbStomach2.Checked
        EntireStomach_channel(2) = ckbStomach3.Checked
        EntireStomach_channel(3) = ckbStomach4.Checked
        Weidou_channel = cmbWeidou.SelectedIndex
        If frmSetMainFre.WriteMainFreParameter() Then
            Me.Close()
        End If
    End Sub

    '取消
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
