Imports System.IO
''' <summary>
''' 选择报告图片: up to two of the channels' analysis pictures that PictureRead loaded (pictb1 to
''' pictb4) go to the report as selected_pictb1 and selected_pictb2, in channel order. A slot left
''' free gets the blank report background (Data\ReportBackcolor.bmp), as when a file is opened.
''' </summary>
Public Class frmSelectReportPicture

    Private Sub frmSelectReportPicture_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ShowPicture(pic1, ckbPic1, 0, pictb1, pict1_selected)
        ShowPicture(pic2, ckbPic2, 1, pictb2, pict2_selected)
        ShowPicture(pic3, ckbPic3, 2, pictb3, pict3_selected)
        ShowPicture(pic4, ckbPic4, 3, pictb4, pict4_selected)
    End Sub

    Private Sub ShowPicture(ByVal pic As PictureBox, ByVal ckb As CheckBox, ByVal ichan As Integer, ByVal bytes() As Byte, ByVal bselected As Boolean)
        ' PictureRead fills a channel's bytes only when that channel is recorded, so the bytes of
        ' another channel may be left over from an earlier study.
        If bChannelSelectedSample(ichan) And bytes IsNot Nothing Then
            Try
                pic.Image = Image.FromStream(New MemoryStream(bytes))
            Catch ex As Exception
                MessageBox.Show("通道" & (ichan + 1).ToString & "分析图无法显示：" & ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Try
            ckb.Checked = bselected
        Else
            ckb.Enabled = False
        End If
    End Sub

    Private Sub ckbPic_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbPic1.CheckedChanged, ckbPic2.CheckedChanged, ckbPic3.CheckedChanged, ckbPic4.CheckedChanged
        Dim count As Integer = 0
        For Each ckb As CheckBox In New CheckBox() {ckbPic1, ckbPic2, ckbPic3, ckbPic4}
            If ckb.Checked Then count += 1
        Next
        ' The report has room for two pictures.
        If count > 2 Then
            CType(sender, CheckBox).Checked = False
            MessageBox.Show("报告最多选择两幅分析图!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    '确定
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim chosen As New List(Of Byte())
        If ckbPic1.Checked Then chosen.Add(pictb1)
        If ckbPic2.Checked Then chosen.Add(pictb2)
        If ckbPic3.Checked Then chosen.Add(pictb3)
        If ckbPic4.Checked Then chosen.Add(pictb4)
        Dim backcolor() As Byte = Nothing
        If chosen.Count < 2 And File.Exists(Application.StartupPath & "\Data\ReportBackcolor.bmp") Then
            backcolor = File.ReadAllBytes(Application.StartupPath & "\Data\ReportBackcolor.bmp")
        End If
        selected_pictb1 = If(chosen.Count > 0, chosen(0), backcolor)
        selected_pictb2 = If(chosen.Count > 1, chosen(1), backcolor)
        pict1_selected = ckbPic1.Checked
        pict2_selected = ckbPic2.Checked
        pict3_selected = ckbPic3.Checked
        pict4_selected = ckbPic4.Checked
        Me.Close()
    End Sub

    '取消
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
