' Moves the four-channel signal in r_DisplayData and the results in fAnalysisWave out of the form,
' or trims that signal. One handler copies an Excel template and fills it through Office interop.
' Another prints the form's bitmap bmp. Deletion and region export both work on the span set by
' SingalRegionSelected and the DeleteSingal* fields. Deletion closes the gap in r_DisplayData and
' lowers its counters, while export copies the span into DisplayData before saving; both require
' more than 1200 samples to remain or be saved.
Imports MedFFT
Imports MedARMA
Imports ADODB
Imports Microsoft.office.core.msoControlType
Imports System.Math
Imports System.Resources
Imports Microsoft.Office.Interop

Partial Public Class frmAcquisition
    Inherits System.Windows.Forms.Form
#Region "\"

    Private Sub 数据导出ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 数据导出ToolStripMenuItem1.Click
        Try

            Dim subPatientsave As SaveFileDialog = New SaveFileDialog
            ' The template must exist under the startup folder; if it is missing, File.Copy throws
            ' into the outer Catch, which shows only a generic message.
            Dim strTemplateFile As String = Application.StartupPath + "\Data\胃电仪报告统计分析模板.xls"

            subPatientsave.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
            subPatientsave.InitialDirectory = Application.StartupPath + "\FileDat"
            subPatientsave.FilterIndex = 1
            subPatientsave.RestoreDirectory = True

            If subPatientsave.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Overwrite is True, so any file already at the chosen name is replaced and
                ' filling always starts from the template's contents.
                System.IO.File.Copy(strTemplateFile, subPatientsave.FileName, True)
                Dim app As Excel.Application = Nothing
                Dim book As Excel.Workbook = Nothing
                Try

                    Dim sheet As Excel.Worksheet
                    app = New Excel.ApplicationClass
                    ' Excel runs hidden, and the Quit calls on both paths keep a hidden Excel
                    ' process from staying alive after the handler.
                    app.Visible = False
                    book = app.Workbooks.Open(subPatientsave.FileName)
                    sheet = book.Sheets(1)

                    ' bView_data picks the r_ fields when True and the p_ fields otherwise for row
                    ' 2; the constant cells in rows 3 and 4 are written identically in both
                    ' branches.
                    If bView_data = True Then
                        sheet.Cells(2, 2).value = r_ID
                        sheet.Cells(2, 4).value = r_name
                        sheet.Cells(2, 6).value = r_gender
                        sheet.Cells(2, 8).value = r_age
                        sheet.Cells(3, 2).value = "11"
                        sheet.Cells(3, 4).value = "22"
                        sheet.Cells(3, 6).value = "33"
                        sheet.Cells(4, 2).value = "手机号"
                        sheet.Cells(4, 4).value = "宁波"

                    Else
                        sheet.Cells(2, 2).value = p_ID
                        sheet.Cells(2, 4).value = p_name
                        sheet.Cells(2, 6).value = p_gender
                        sheet.Cells(2, 8).value = p_age
                        sheet.Cells(3, 2).value = "11"
                        sheet.Cells(3, 4).value = "22"
                        sheet.Cells(3, 6).value = "33"
                        sheet.Cells(4, 2).value = "手机号"
                        sheet.Cells(4, 4).value = "宁波"
                    End If

                    ' Rows 7 to 16 take the same ten results for each of the four entries of
                    ' fAnalysisWave, with entry k in column 2k+2, e.g. fAnalysisWave(2) fills
                    ' column 6; fewer than four entries makes the indexing throw into the inner
                    ' Catch.
                    sheet.Cells(7, 2).value = fAnalysisWave(0).f_CVV.ToString
                    sheet.Cells(8, 2).value = fAnalysisWave(0).f_CVT.ToString
                    sheet.Cells(9, 2).value = fAnalysisWave(0).f_VerA.ToString
                    sheet.Cells(10, 2).value = fAnalysisWave(0).f_VerHz.ToString
                    sheet.Cells(11, 2).value = fAnalysisWave(0).f_EVerA.ToString
                    sheet.Cells(12, 2).value = fAnalysisWave(0).f_PR.ToString
                    sheet.Cells(13, 2).value = fAnalysisWave(0).f_SlowP.ToString
                    sheet.Cells(14, 2).value = fAnalysisWave(0).f_NormalP.ToString
                    sheet.Cells(15, 2).value = fAnalysisWave(0).f_QuickP.ToString
                    sheet.Cells(16, 2).value = fAnalysisWave(0).f_DFIC.ToString

                    sheet.Cells(7, 4).value = fAnalysisWave(1).f_CVV.ToString
                    sheet.Cells(8, 4).value = fAnalysisWave(1).f_CVT.ToString
                    sheet.Cells(9, 4).value = fAnalysisWave(1).f_VerA.ToString
                    sheet.Cells(10, 4).value = fAnalysisWave(1).f_VerHz.ToString
                    sheet.Cells(11, 4).value = fAnalysisWave(1).f_EVerA.ToString
                    sheet.Cells(12, 4).value = fAnalysisWave(1).f_PR.ToString
                    sheet.Cells(13, 4).value = fAnalysisWave(1).f_SlowP.ToString
                    sheet.Cells(14, 4).value = fAnalysisWave(1).f_NormalP.ToString
                    sheet.Cells(15, 4).value = fAnalysisWave(1).f_QuickP.ToString
                    sheet.Cells(16, 4).value = fAnalysisWave(1).f_DFIC.ToString

                    sheet.Cells(7, 6).value = fAnalysisWave(2).f_CVV.ToString
                    sheet.Cells(8, 6).value = fAnalysisWave(2).f_CVT.ToString
                    sheet.Cells(9, 6).value = fAnalysisWave(2).f_VerA.ToString
                    sheet.Cells(10, 6).value = fAnalysisWave(2).f_VerHz.ToString
                    sheet.Cells(11, 6).value = fAnalysisWave(2).f_EVerA.ToString
                    sheet.Cells(12, 6).value = fAnalysisWave(2).f_PR.ToString
                    sheet.Cells(13, 6).value = fAnalysisWave(2).f_SlowP.ToString
                    sheet.Cells(14, 6).value = fAnalysisWave(2).f_NormalP.ToString
                    sheet.Cells(15, 6).value = fAnalysisWave(2).f_QuickP.ToString
                    sheet.Cells(16, 6).value = fAnalysisWave(2).f_DFIC.ToString

                    sheet.Cells(7, 8).value = fAnalysisWave(3).f_CVV.ToString
                    sheet.Cells(8, 8).value = fAnalysisWave(3).f_CVT.ToString
                    sheet.Cells(9, 8).value = fAnalysisWave(3).f_VerA.ToString
                    sheet.Cells(10, 8).value = fAnalysisWave(3).f_VerHz.ToString
                    sheet.Cells(11, 8).value = fAnalysisWave(3).f_EVerA.ToString
                    sheet.Cells(12, 8).value = fAnalysisWave(3).f_PR.ToString
                    sheet.Cells(13, 8).value = fAnalysisWave(3).f_SlowP.ToString
                    sheet.Cells(14, 8).value = fAnalysisWave(3).f_NormalP.ToString
                    sheet.Cells(15, 8).value = fAnalysisWave(3).f_QuickP.ToString
                    sheet.Cells(16, 8).value = fAnalysisWave(3).f_DFIC.ToString

                    ' Saving before Close leaves no unsaved changes for Close to ask about, so the
                    ' hidden instance shuts down without a prompt.
                    book.Save()
                    book.Close()
                    app.Quit()

                Catch ex As Exception
                    ' On a failure while filling, the workbook closes without saving, so the
                    ' copied file keeps the unfilled template unless Save had already run.
                    MsgBox(ex.Message.ToString)
                    If book IsNot Nothing Then book.Close(False)
                    If app IsNot Nothing Then app.Quit()

                End Try

            End If
        Catch
            MsgBox("数据导出出错！")
        End Try

    End Sub

    Private Sub PrintDocumentAcq_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocumentAcq.PrintPage

        Dim circlePen As New Pen(Color.Black, 3)
        Dim myFont As Font = New Font("宋体 ", 16, FontStyle.Bold)
        Dim e1 As System.Drawing.Graphics
        e1 = e.Graphics

        ' The image is written to disk and read back; img is disposed right after scaling so the
        ' file is not left locked for the next page. Image.Save hands its path to GDI+ as it
        ' stands, so the paths here use "/", which Windows takes as well.
        Dim path As String = Application.StartupPath & "/aa.jpg"
        ' bmp is saved under a fixed name and reloaded each time a page prints, so every page
        ' overwrites the same file.
        bmp.Save(path)
        Dim img As Image = Image.FromFile(path)
        ' Width and height each shrink by 10 from the margin area with no aspect ratio kept; a 700
        ' by 1000 margin area gives a 690 by 990 bitmap.
        Dim printBmp As Bitmap = New Bitmap(img, e.MarginBounds.Width - 10, e.MarginBounds.Height - 10)
        img.Dispose()

        ' PicStr is a form field, so this JPEG path remains set for the rest of the form after
        ' printing.
        PicStr = Application.StartupPath & "/bmp001.jpg"
        printBmp.Save(PicStr, System.Drawing.Imaging.ImageFormat.Jpeg)
        Dim picgit As Image = New Bitmap(PicStr)
        ' The image is reloaded from the JPEG file, so the page shows the JPEG-compressed copy,
        ' drawn with its corner at page point (10,10) rather than at the margin origin.
        e1.DrawImage(picgit, 10, 10)
        picgit.Dispose()
        printBmp.Dispose()
        circlePen.Dispose()
        myFont.Dispose()

    End Sub

#End Region


    Private Sub 页面设置ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 页面设置ToolStripMenuItem.Click
        PageSetupDlg.ShowDialog()

    End Sub

    Private Sub 数据删除ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles 数据删除ToolStripMenuItem.Click
        Dim N_BeforeEatDataIndex As Integer = 0
        Dim N_AfterEatDataIndex As Integer = 0


        If SingalRegionSelected Then

            ' The test is strict: leaving exactly 1200 samples is refused and nothing is changed.
            If r_DisplayDataIndex - DeleteSingalNumber > 2 * 10 * 60 Then '删除数据后长度大于2分钟
                ' Each sample from DeleteSingalEndPosition onward moves DeleteSingalNumber places
                ' left in all four channels; start 100, count 50, end 150 moves sample 150 to 100,
                ' which closes the gap only when end equals start plus count. Going upward never
                ' reads a slot already overwritten, since every destination lies below its source.
                For i As Integer = DeleteSingalEndPosition To r_DisplayDataIndex - 1

                    For j As Integer = 0 To 3
                        r_DisplayData(j, i - DeleteSingalNumber) = r_DisplayData(j, i)
                    Next
                Next

                ' The deleted samples are split around BeforeEatDataIndex, with the index equal to
                ' it counted as before; with BeforeEatDataIndex 120, deleting 100 to 149 gives 21
                ' before and 29 after, so BeforeEatDataIndex becomes 99 and AfterEatDataIndex
                ' drops by 29.
                For i As Integer = DeleteSingalStartPosition To DeleteSingalStartPosition + DeleteSingalNumber - 1
                    If i <= BeforeEatDataIndex Then
                        N_BeforeEatDataIndex += 1
                    Else
                        N_AfterEatDataIndex += 1
                    End If
                Next
                BeforeEatDataIndex += -N_BeforeEatDataIndex
                AfterEatDataIndex += -N_AfterEatDataIndex

                ' Old samples past the new count stay in the array but lie outside
                ' r_DisplayDataIndex.
                r_DisplayDataIndex += -DeleteSingalNumber

                取消选中ToolStripMenuItem_Click(Nothing, Nothing)

                ' Parameters are recomputed only after the counters shrink and the selection is
                ' cleared, so they see the shortened signal.
                ViewParameterSet()
                SingalSelected = False

                ' PictureBox1 keeps no context menu until other code assigns one again.
                PictureBox1.ContextMenuStrip = Nothing

            Else
                MessageBox.Show("删除信号过长，删除后信号量必需大于2分钟！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If


        End If

    End Sub

    Private Sub 数据导出ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数据导出ToolStripMenuItem2.Click

        If SingalRegionSelected Then

            Dim j As Integer = 0

            ' Samples from DeleteSingalStartPosition up to but not including
            ' DeleteSingalEndPosition land in DisplayData from index 0, so j ends as the span
            ' length.
            For i As Integer = DeleteSingalStartPosition To DeleteSingalEndPosition - 1
                DisplayData(0, j) = r_DisplayData(0, i)
                DisplayData(1, j) = r_DisplayData(1, i)
                DisplayData(2, j) = r_DisplayData(2, i)
                DisplayData(3, j) = r_DisplayData(3, i)
                j += 1
            Next

            ' DisplayDataIndex holds the sample count, which the saver writes.
            DisplayDataIndex = j

        End If
        ' This check runs even when no region is selected, in which case DisplayDataIndex keeps
        ' whatever value it held before; the 1200 limit is strict, as in deletion.
        If DisplayDataIndex > 20 * 60 Then
            Save_SingalRegionSelected(Nothing, Nothing)

        Else
            MsgBox("选择数据小于2分钟，不允许保存")
        End If

    End Sub

End Class
