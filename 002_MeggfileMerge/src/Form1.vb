' A window that merges two recordings of the same patient in three steps: a before-meal file, an
' after-meal file, then a save. Button2 and Button3 stay disabled until the step before them
' succeeds. The before-meal read fills d1–d4 and lLength1, and the after-meal read fills d12–d42
' and lLength2, all held in the shared module. Button3 checks that the two patient IDs match
' before it calls clsdata.FSavefile.
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.DateTime

Public Class Form1
    Dim clsdata As data
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Button2.Enabled = False
        Button3.Enabled = False
        ' Each button handler calls into clsdata, so it must be created here before any click.
        clsdata = New data()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If clsdata.Readfile_data(d1, d2, d3, d4, lLength1, "餐前") = True Then
            Me.RichTextBox1.Clear()

            Me.RichTextBox1.AppendText("餐前数据:" + OpenEggFilePath)

            Me.Button2.Enabled = True
        Else
            ' A failed before-meal read disables both later steps, so the after-meal file must be
            ' read again before saving is allowed.
            Me.Button2.Enabled = False
            Me.Button3.Enabled = False

            MsgBox("文件打开失败", vbInformation)
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If clsdata.Readfile_data(d12, d22, d32, d42, lLength2, "餐后") = True Then

            ' Chr(13) puts the after-meal path on its own line below the before-meal path.
            Me.RichTextBox1.AppendText(Chr(13))
            Me.RichTextBox1.AppendText("餐后数据:" + OpenEggFilePath)

            Me.Button3.Enabled = True
        Else
            Me.Button3.Enabled = False
            MsgBox("文件打开失败", vbInformation)
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' The save is refused when the shared before-meal and after-meal IDs are not equal
        ' strings.
        If r_ID_before <> r_ID_After Then
            MsgBox("餐前餐后数据可能不是同一个患者，请确认！", vbInformation)
        Else
            If clsdata.FSavefile = True Then
                MsgBox("文件保存成功", vbInformation)
            Else
                MsgBox("文件保存失败", vbInformation)
            End If
        End If


    End Sub
End Class
