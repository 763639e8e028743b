' Lets the user edit report print settings: main title and subtitle, whether to show
' recommendations and warning info, paper size, doctor signature mode and a no-rate option. On
' load, the controls are filled from values held outside the form, plus a signature bitmap from
' the Report folder. On confirm, the inputs are checked, those values are updated, the signature
' picture is saved as a bitmap, and all settings are written as lines to a MedIni parameter file.
' GetSignEnabled keeps the signature controls consistent after each change to the signature
' checkbox or radios, and the title box can lock the paper-size group.
Imports System.Drawing
Imports System.IO

Public Class frmSetReportParameter
    ''' <summary>
    ''' The checks run in order (titles, paper size, signature type), and each failure shows a
    ''' message and exits before anything is stored.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If TextBox1.Text = "" Or txtReportSubTitle.Text = "" Then
            MessageBox.Show("报告主标题和副标题不能为空!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If Not rdb16K.Checked And Not rdbA4.Checked And Not rdbB5.Checked Then
            MessageBox.Show("请选择报告打印纸张大小!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If ckbDoctorSign.Checked Then
            If (Not rdbTxtSign.Checked And Not rdbPicSign.Checked) Then
                MessageBox.Show("请选择医生签名类型!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
        End If

        If TextBox1.Text <> "" Then
            ReportTitelValue = TextBox1.Text
            ReportSubTitleValue = txtReportSubTitle.Text
            ' Flags are stored as 1 or 0 integers, which is how the load handler reads them back.
            If cbRecommended.Checked = True Then
                ReportiRecommanded = 1
            Else
                ReportiRecommanded = 0
            End If
            If chWaringInfo.Checked = True Then
                ReportiWarningInfo = 1
            Else
                ReportiWarningInfo = 0
            End If
            ' If no paper radio were checked, validation would already have exited, so the Else
            ' branch means A4.
            If rdb16K.Checked Then
                ReportPageSize = "16K"
            ElseIf rdbB5.Checked Then
                ReportPageSize = "B5"
            Else
                ReportPageSize = "A4"
            End If

            ' The background image is redrawn onto a new bitmap of the same size, and that bitmap
            ' is saved as Report/doctorsign.bmp, the file the load handler reads back next time.
            If ckbDoctorSign.Checked = True And rdbPicSign.Checked Then
                If picSign.BackgroundImage IsNot Nothing Then
                    Dim fileStr As String = Application.StartupPath & "/Report/"
                    If Not Directory.Exists(fileStr) Then
                        Directory.CreateDirectory(fileStr)
                    End If

                    Dim img As Bitmap = New Bitmap(picSign.BackgroundImage.Width, picSign.BackgroundImage.Height)
                    Dim g As Graphics = Graphics.FromImage(img)
                    g.DrawImage(picSign.BackgroundImage, 0, 0)
                    img.Save(fileStr + "doctorsign.bmp", System.Drawing.Imaging.ImageFormat.Bmp)

                    g.Dispose()
                    img.Dispose()
                Else
                    ' When this exits, the title, flags and page size above have already been
                    ' updated, though nothing is written to the file.
                    MessageBox.Show("医生签名图片不能为空，请导入医生签名图片!", "信息提示...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub

                End If
            End If

            ' Text signing only requires non-empty text; the text itself is written to the file
            ' below.
            If ckbDoctorSign.Checked = True And rdbTxtSign.Checked Then
                If txtSign.Text = "" Then
                    MessageBox.Show("医生签名文字不能为空，请输入医生签名！", "信息提示...", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
            End If


            ' Unlike the Report folder, MedIni is not created here, so CreateText needs that
            ' folder to exist already.
            If File.Exists(Application.StartupPath & "/MedIni/ReportParameter") = True Then
                File.Delete(Application.StartupPath & "/MedIni/ReportParameter")
            End If
            Dim objWrite As StreamWriter
            objWrite = File.CreateText(Application.StartupPath & "/MedIni/ReportParameter")
            Dim VersionValue As String
            VersionValue = "V1.3"
            ' The file is eleven lines in a fixed order: version tag, title, subtitle, recommended
            ' and warning flags as 0/1, page size, then the doctor-sign, text-sign and
            ' picture-sign checks as True/False, the signature text and the no-rate check.
            objWrite.WriteLine(VersionValue)
            objWrite.WriteLine(ReportTitelValue)
            objWrite.WriteLine(ReportSubTitleValue)
            objWrite.WriteLine(ReportiRecommanded.ToString)
            objWrite.WriteLine(ReportiWarningInfo.ToString)
            objWrite.WriteLine(ReportPageSize)
            ' The signature and no-rate settings go straight from the controls to the file; the
            ' shared values that the load handler reads for them are not updated here.
            objWrite.WriteLine(ckbDoctorSign.Checked)
            objWrite.WriteLine(rdbTxtSign.Checked)
            objWrite.WriteLine(rdbPicSign.Checked)
            objWrite.WriteLine(txtSign.Text)
            objWrite.WriteLine(ckbNoRate.Checked)

            objWrite.Close()
            MessageBox.Show("报告参数设置成功。", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        Else
            MessageBox.Show("请输入标题内容。", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    Private Sub frmSetReportParameter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception stops filling the remaining controls and is ignored, so the form still
        ' opens.
        Try

            ' Setting the title first can raise TextChanged, which may disable the page-size
            ' group; the restore below then skips the radios and keeps the forced B5 or A4.
            TextBox1.Text = ReportTitelValue

            txtReportSubTitle.Text = ReportSubTitleValue

            If ReportiRecommanded = 1 Then
                cbRecommended.Checked = True
            Else
                cbRecommended.Checked = False
            End If
            If ReportiWarningInfo = 1 Then
                chWaringInfo.Checked = True
            Else
                chWaringInfo.Checked = False
            End If

            If grpPageSize.Enabled Then
                If ReportPageSize = "16K" Then
                    rdb16K.Checked = True
                ElseIf ReportPageSize = "B5" Then
                    rdbB5.Checked = True
                Else
                    rdbA4.Checked = True
                End If
            End If


            ckbDoctorSign.Checked = ReportSign
            rdbTxtSign.Checked = ReportTextSign
            rdbPicSign.Checked = ReportPictureSign
            txtSign.Text = ReportTextSignContent

            ckbNoRate.Checked = ReportNoRate

            ' The saved signature is loaded as a copy, so the bmp file is not held open and can be
            ' overwritten on the next save.
            Dim backgrounName As String = Application.StartupPath & "/Report/doctorsign.bmp"
            If File.Exists(backgrounName) Then
                picSign.BackgroundImageLayout = ImageLayout.Zoom
                picSign.BackgroundImage = LoadImageFromStream(backgrounName)

            End If


            ' Runs last so the enabled states reflect the restored checks.
            GetSignEnabled()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns Nothing if the file exists but cannot be decoded, because the stream overload
    ''' catches that; a missing file throws from the FileStream constructor, which is why the load
    ''' handler checks File.Exists first.
    ''' </summary>
    Public Function LoadImageFromStream(ByVal filePath As String) As Image
        Dim fileStream As Stream = New FileStream(filePath, FileMode.Open, FileAccess.Read)
        Dim img As Image = LoadImageFromStream(fileStream)
        fileStream.Close()
        fileStream.Dispose()

        Return img
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Only resets the controls to defaults; nothing is saved until Button1 is clicked.
        TextBox1.Text = "XXXXXXXX医院"
        txtReportSubTitle.Text = "胃电图检测报告"
        cbRecommended.Checked = True
        chWaringInfo.Checked = True
        ckbDoctorSign.Checked = False
        ckbNoRate.Checked = False

        rdbA4.Checked = True

    End Sub

    Private Sub btnPatient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPatient.Click
        Dim frm As New formPatientFieldSet
        frm.ShowDialog()
    End Sub

    Private Sub btnResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResult.Click
        Dim frm As New formReportResultModel
        frm.ShowDialog()
    End Sub

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' For example, a title containing "ralnera" forces B5 and locks the group, and Return
        ' skips the signal_type check. Otherwise, a signal_type above zero forces A4 and locks the
        ' group, while zero or less unlocks it without changing the selection.
        If (TextBox1.Text.Contains("ralnera") Or TextBox1.Text.Contains("pelberex")) Then
            rdbB5.Checked = True
            grpPageSize.Enabled = False
            Return
        End If

        If (signal_type > 0) Then
            rdbA4.Checked = True
            grpPageSize.Enabled = False
        Else
            grpPageSize.Enabled = True
        End If
    End Sub

    Private Sub ckbDoctorSign_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckbDoctorSign.CheckStateChanged
        GetSignEnabled()

    End Sub
    ''' <summary>
    ''' txtSign and picSign are enabled only for the checked radio and only while signing is on. For
    ''' example, signing checked with picture chosen enables picSign and disables txtSign.
    ''' </summary>
    Private Sub GetSignEnabled()
        rdbTxtSign.Enabled = ckbDoctorSign.Checked
        rdbPicSign.Enabled = ckbDoctorSign.Checked
        txtSign.Enabled = ckbDoctorSign.Checked And rdbTxtSign.Enabled And rdbTxtSign.Checked
        picSign.Enabled = ckbDoctorSign.Checked And rdbPicSign.Enabled And rdbPicSign.Checked

    End Sub

    Private Sub picSign_DoubleClick(sender As Object, e As System.EventArgs) Handles picSign.DoubleClick
        ' Double-clicking picks an image file; the filter lists four patterns and starts on jpg.
        Dim openFileDialog As New OpenFileDialog()
        Dim dataPath As Stream = Nothing
        View_dataPath = dataPath
        openFileDialog.Filter = "Picture files (*.jpg)|*.jpg|(*.jpeg)|*.jpeg|(*.png)|*.png|(*.bmp)|*.bmp"
        openFileDialog.FilterIndex = 1
        openFileDialog.RestoreDirectory = True

        If openFileDialog.ShowDialog() = DialogResult.OK Then
            Try
                dataPath = openFileDialog.OpenFile()

                If dataPath IsNot Nothing Then
                    picSign.BackgroundImageLayout = ImageLayout.Zoom

                    ' The copy returned here outlives the stream closed in Finally; Nothing means
                    ' the file could not be decoded.
                    Dim loaded As Image = LoadImageFromStream(dataPath)
                    If loaded Is Nothing Then
                        MessageBox.Show("无法打开文件:" + openFileDialog.FileName)
                    Else
                        picSign.BackgroundImage = loaded
                    End If
                End If
            Catch ex As Exception
                MessageBox.Show("无法打开文件:" + ex.Message)
            Finally
                If dataPath IsNot Nothing Then
                    dataPath.Close()
                    dataPath.Dispose()
                End If
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Failures are written to the console and return Nothing instead of throwing, so both callers
    ''' test for Nothing or rely on the file already existing.
    ''' </summary>
    Public Function LoadImageFromStream(ByVal stream As System.IO.Stream) As System.Drawing.Image
        Dim image As System.Drawing.Image = Nothing
        Try
            ' A copy, so the image does not depend on the stream, which the callers close.
            Using loaded As System.Drawing.Image = System.Drawing.Image.FromStream(stream)
                image = New Bitmap(loaded)
            End Using
        Catch ex As Exception
            Console.WriteLine("Error loading image: " + ex.Message)
        End Try
        Return image
    End Function

    ''' <summary>
    ''' Both radios refresh the enabled states, so switching the signature type toggles between
    ''' txtSign and picSign.
    ''' </summary>
    Private Sub rdbTxtSign_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbTxtSign.CheckedChanged
        GetSignEnabled()
    End Sub

    Private Sub rdbPicSign_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbPicSign.CheckedChanged
        GetSignEnabled()

    End Sub
End Class
