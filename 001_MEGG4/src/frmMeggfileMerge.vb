''' <summary>
''' Runs the merge as three steps in order: the first button reads the before-meal recording into d1
''' to d4, the second reads the after-meal recording into d12 to d42, and the third saves. Each
''' button is enabled only after the previous read succeeds, and a failed read disables the next
''' step again. Success is reported through bMergeOK, which is set to True just before the form
''' closes.
''' </summary>
Public Class frmMeggfileMerge
    Dim clsdata As dataMeggfileMerge
    Public bMergeOK = False   '数据合并是否成功
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click '餐前数据

        If clsdata.Readfile_data(d1, d2, d3, d4, lLength1, "餐前") Then
            RichTextBox1.Clear()


            RichTextBox1.AppendText("餐前数据:" + OpenEggFilePath)
            Button2.Enabled = True
        Else
            Button2.Enabled = False
            MsgBox("文件打开失败", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click  '餐后数据
        If clsdata.Readfile_data(d12, d22, d32, d42, lLength2, "餐后") Then
            RichTextBox1.AppendText(vbCr)
            RichTextBox1.AppendText("餐后数据:" + OpenEggFilePath)
            Button3.Enabled = True
        Else
            Button3.Enabled = False
            MsgBox("文件打开失败", MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click  '数据拼接
        ' Each read stores its ID separately, so a mismatch stops here before any file is written.
        If r_ID_before <> r_ID_After Then
            MsgBox("餐前餐后数据可能不是同一个患者，请确认！", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim result As Boolean
        result = clsdata.FSavefile()
        If result Then
            MsgBox("文件保存成功", MsgBoxStyle.Information)
            bMergeOK = True
            Me.Close() ''数据合并成功，关闭 
        Else
            MsgBox("文件保存失败", MsgBoxStyle.Information)
        End If
    End Sub
    Private Sub frmMeggfileMerge_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button2.Enabled = False
        Button3.Enabled = False
        clsdata = New dataMeggfileMerge
    End Sub

    
End Class
