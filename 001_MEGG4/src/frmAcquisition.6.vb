' Handles the acquisition form's toolbar and menu actions: saving the recorded signal with its
' patient and filter fields to a binary .egg file, exporting the chart bitmap, starting a new
' record through clsPublic, printing, checking the device link, and storing the chart image in the
' SignalPic table before opening frmReport. The field bmp is shared by the export, the second
' printed page and the report handler, so each of them works from whatever the chart currently
' holds. Whether the save command writes a file or creates a record is decided by bViewSigal and
' bSave. The write order in the .egg save fixes the file layout, so any reader has to consume the
' fields in exactly the same order.
Imports System.IO

Partial Public Class frmAcquisition
    Inherits System.Windows.Forms.Form




#Region "工具条"
    Private Sub 保存ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存ToolStripMenuItem1.Click

        ''打开保存数据文件对话框  

        If bViewSigal = True Then
            Dim MySaveDlg As New SaveFileDialog()
            MySaveDlg.Filter = "egg files (*.egg)|*.egg|All files (*.*)|*.*"
            MySaveDlg.FilterIndex = 1
            MySaveDlg.RestoreDirectory = True
            MySaveDlg.InitialDirectory = Application.StartupPath & "\FileDat"
            MySaveDlg.FileName = ""
            If MySaveDlg.ShowDialog() = DialogResult.OK Then

                Dim FileStream As Stream = Nothing
                Try
                    Dim FilePath As String = MySaveDlg.FileName
                    FileStream = New FileStream(FilePath, FileMode.Create)
                    Dim BinWrite As BinaryWriter = New BinaryWriter(FileStream)
                    ' BinaryWriter writes each string with a length prefix, so these two header
                    ' strings can be read back with ReadString before the patient fields.
                    BinWrite.Write("Solmeno Inc EGEG-4(2010)")

                    BinWrite.Write("Version 1.0.0.1 a")

                    BinWrite.Write(r_ID)

                    BinWrite.Write(r_name)
                    BinWrite.Write(r_gender)
                    BinWrite.Write(r_age)
                    BinWrite.Write(r_bar)
                    BinWrite.Write(r_mariage)
                    BinWrite.Write(r_high)
                    BinWrite.Write(r_mainStatus)

                    BinWrite.Write(r_fz)
                    BinWrite.Write(r_channels)
                    ' Exactly four channel amplitude entries are written whatever r_channels
                    ' holds, so the layout keeps a fixed width here.
                    For i2 = 0 To 3
                        BinWrite.Write(r_channel_apm(i2))
                    Next
                    BinWrite.Write(r_filter_type)
                    BinWrite.Write(r_filter_jie)
                    BinWrite.Write(r_filter_max)
                    BinWrite.Write(r_CDtime)
                    ' The flag is always True and is stored as a single byte between the settings
                    ' and the sample block.
                    Dim saveSign As Boolean = True


                    BinWrite.Write(saveSign)


                    ' The count comes before the samples so a reader knows how many four-value
                    ' rows follow. Rows go out index by index with channels 0 to 3 inside each
                    ' one, so a count of 2 writes (0,0),(1,0),(2,0),(3,0),(0,1),(1,1),(2,1),(3,1).
                    BinWrite.Write(r_DisplayDataIndex)
                    For i1 = 0 To r_DisplayDataIndex - 1
                        For i2 = 0 To 3
                            BinWrite.Write(r_DisplayData(i2, i1))
                        Next
                    Next

                    ' The same count-then-items pattern is used for the event list, which may be
                    ' empty when the count is 0.
                    BinWrite.Write(r_Eventeat_index)
                    For i1 = 0 To r_Eventeat_index - 1
                        BinWrite.Write(r_Event_eat(i1))
                    Next
                    ' The filter settings come after both variable-length blocks, so a reader can
                    ' only reach them after consuming every sample and event.
                    BinWrite.Write(m_nFilterOrder)
                    BinWrite.Write(m_nWindowType)
                    BinWrite.Write(m_nFilterType)
                    BinWrite.Write(m_dblWh)
                    BinWrite.Write(m_dblWl)
                    ' Closing the writer also closes the underlying FileStream. The Catch closes
                    ' the stream directly because the writer may never have been reached.
                    BinWrite.Close()

                    MsgBox("文件保存成功！")
                Catch ex As Exception

                    If FileStream IsNot Nothing Then FileStream.Close()
                    MsgBox("文件保存出错！")
                End Try

            End If
        Else
            If bSave = False Then
                tspbtnNew_Click(Nothing, Nothing)
            End If
        End If
    End Sub
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Dim MySaveDlg As New SaveFileDialog()
        MySaveDlg.Filter = "jpg files (*.jpg)|*.jpg|bmp files (*.bmp)|*.bmp|All files (*.*)|*.*"
        MySaveDlg.FilterIndex = 1
        MySaveDlg.RestoreDirectory = True
        MySaveDlg.InitialDirectory = Application.StartupPath & "\Image"
        MySaveDlg.FileName = ""
        If MySaveDlg.ShowDialog() = DialogResult.OK Then
            ' The format follows the filter the user picked rather than the extension typed. The
            ' third filter saves without naming a format.
            If MySaveDlg.FilterIndex = 1 Then
                bmp.Save(MySaveDlg.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
            ElseIf MySaveDlg.FilterIndex = 2 Then
                bmp.Save(MySaveDlg.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
            Else
                bmp.Save(MySaveDlg.FileName)
            End If


        End If
    End Sub
    ''' <summary>
    ''' The graphic export menu item reuses the toolbar export handler.
    ''' </summary>
    Private Sub 图形导出ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 图形导出ToolStripMenuItem1.Click
        ToolStripButton1_Click(Nothing, Nothing)
    End Sub



    ''' <summary>
    ''' The save key is p_ID, a dash and the new option ID, so "P01" with "7" gives "P01-7". bSave
    ''' and the status labels change only when save_data reports success.
    ''' </summary>
    Private Sub tspbtnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnNew.Click
        Try
            instclsPublic = New clsPublic


            OptionID = instclsPublic.MakeOptionID
            OptionName = "胃电仪检测-4"
            If instclsPublic.save_data(p_ID + "-" + OptionID) Then
                bSave = True

                Me.PatientInformation.Text = "| 病人编号：" & r_ID & "  病人姓名：" & r_name
                Me.EggFilePath.Text = "| 文件路径：" & OpenEggFilePath
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Save As runs the same handler as the toolbar save button.
    ''' </summary>
    Private Sub 另存为ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 另存为ToolStripMenuItem.Click
        tspbtnSave_Click(Nothing, Nothing)

    End Sub


    Private Sub 退出ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出ToolStripMenuItem.Click
        Me.Close()
    End Sub
#End Region

#Region "打印代码"

#Region "打印图形"

    ''' <summary>
    ''' s is incremented on every call. The patient header is drawn when it reaches 1 and the chart
    ''' when it reaches 2. HasMorePages is set only on the first branch, so printing stops after the
    ''' chart page.
    ''' </summary>
    Private Sub printdoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles printdoc.PrintPage

        Dim bit As Bitmap
        Dim g As Graphics = e.Graphics
        Dim r As Image

        Dim pChart = New Pen(Color.Black, 3)

        Dim f As New Font("宋体 ", 16, System.Drawing.FontStyle.Bold)

        s = s + 1
        If s = 1 Then

            g = e.Graphics

            g.DrawString("胃电图谱分析报告单 ", f, Brushes.Black, 330.0F, 140.0F)

            g.DrawString("病人编号：", f, Brushes.Black, 50.0F, 185.0F)
            g.DrawString(r_ID, f, Brushes.Black, 200.0F, 185.0F)

            g.DrawString("病人姓名：", f, Brushes.Black, 350.0F, 185.0F)
            g.DrawString(r_name, f, Brushes.Black, 500.0F, 185.0F)

            g.DrawString("性  别：", f, Brushes.Black, 650.0F, 185.0F)
            g.DrawString(r_gender, f, Brushes.Black, 800.0F, 185.0F)

            g.DrawString("年  龄：", f, Brushes.Black, 50.0F, 225.0F)
            g.DrawString(r_age, f, Brushes.Black, 200.0F, 225.0F)

            g.DrawString("身  高：", f, Brushes.Black, 350.0F, 225.0F)
            g.DrawString(r_high, f, Brushes.Black, 500.0F, 225.0F)
            g.DrawString("体  重：", f, Brushes.Black, 650.0F, 225.0F)
            g.DrawString(r_bar, f, Brushes.Black, 800.0F, 225.0F)

            e.HasMorePages = True

        End If

        If s = 2 Then

            g = e.Graphics
            ' The chart goes through files: bmp is saved, reloaded, scaled to the margin bounds
            ' less 10 pixels each way, saved as JPEG, reloaded again and drawn at (10,10).
            Dim bellefile As String = Application.StartupPath & "\aa.jpg"
            bmp.Save(bellefile)
            r = Image.FromFile(bellefile)

            bit = New Bitmap(r, e.MarginBounds.Width - 10, e.MarginBounds.Height - 10)
            ' Images loaded from files keep those files locked until they are disposed. Disposing
            ' each one right after use lets the next print overwrite aa.jpg and bmp001.jpg.
            r.Dispose()


            Dim gwrk As String = Application.StartupPath & "\bmp001.jpg"

            bit.Save(gwrk, System.Drawing.Imaging.ImageFormat.Jpeg)
            bit.Dispose()

            Dim giv As Image

            giv = New Bitmap(gwrk)

            g.DrawImage(giv, 10, 10)
            giv.Dispose()


        End If
    End Sub


    ''' <summary>
    ''' printing, print and printpreviewer all drive printdoc, so each of them produces the two
    ''' pages drawn above.
    ''' </summary>
    Public Sub printing()
        Dim pdlg As New PrintDialog

        pdlg.Document = Me.printdoc
        If pdlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            printdoc.Print()
        End If
    End Sub
    Public Sub print()

        Me.printdoc.Print()
    End Sub
    Public Sub printpreviewer()

        Dim pprevdlg As New PrintPreviewDialog
        pprevdlg.Document = Me.printdoc
        '  设置窗体显示大小
        pprevdlg.SetBounds(0, 0, 768, 1024)

        pprevdlg.RightToLeft = RightToLeft.Inherit
        pprevdlg.ShowDialog()


    End Sub

#End Region


#End Region

#Region "打印代码按钮"
    ''' <summary>
    ''' This handler uses PrintDocumentAcq and PrintPreviewDlg, not printdoc, and sets landscape
    ''' before showing the preview.
    ''' </summary>
    Private Sub 打印设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印浏览ToolStripMenuItem.Click
        PrintDocumentAcq.DefaultPageSettings.Landscape = True
        PrintPreviewDlg.ShowDialog()
    End Sub

    Private Sub 打印ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 打印ToolStripMenuItem.Click
        PrintDocumentAcq.Print()
    End Sub
#End Region
#Region "连接采集仪"

    Private Sub 连接设备ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 连接设备ToolStripMenuItem.Click
        ' The LinkDevice result only changes the status text; no other state is touched.
        If Form1.LinkDevice = False Then
            Me.tspError.Text = "设备连接失败!"
            Exit Sub
        Else
            Me.tspError.Text = "设备工作正常!"
            Exit Sub
        End If
    End Sub
#End Region

    Private Sub 报告ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 报告ToolStripMenuItem1.Click
        ' 将信号的图形保存成字节数组，写入数据库图片字段
        Dim sigPicPath As String = Path.Combine(Path.GetTempPath(), "sigpic.jpg")
        bmp.Save(sigPicPath)
        Dim pic() As Byte
        Dim file As New IO.FileStream(sigPicPath, IO.FileMode.Open, IO.FileAccess.Read)
        ' VB array bounds are inclusive, so an upper bound of Length-1 gives exactly Length bytes
        ' for the whole file.
        ReDim pic(file.Length - 1)
        file.Read(pic, 0, file.Length)
        file.Close()
        file = Nothing

        Dim strsql As String
        Dim intResult As Integer

        ' Single quotes are doubled so the ID stays inside the SQL string literal.
        strsql = "select * from SignalPic where 操作编号='" + Replace(option_ID, "'", "''") + "'"
        instclsPublic = New clsPublic
        oleDbReader = instclsPublic.DataReader(oleDbConnection1, strsql)
        ' If a row already exists for this operation, it is deleted before the insert; the delete
        ' key is taken from the first column of the returned row. The reader is closed first
        ' because the delete runs on the same connection.
        If oleDbReader.Read() Then
            strsql = "delete from SignalPic where 操作编号='" & Replace(oleDbReader.GetValue(0).ToString, "'", "''") & "'"
            oleDbReader.Close()
            intResult = instclsPublic.DataExecuteNonQuery(oleDbConnection1, strsql)
            If intResult < 1 Then
                MsgBox("删除记录出错！")
            End If
        End If
        ' This covers the case where no row was found; when a row was found, the reader is already
        ' closed.
        oleDbReader.Close()

        Dim emd As New OleDbCommand

        emd.Connection = oleDbConnection1

        emd.CommandType = CommandType.Text

        emd.CommandText = "insert into SignalPic (操作编号,波形图片) values (@id,@img1)"

        ' OleDb binds parameters by position, so the Add calls must stay in the same order as the
        ' placeholders. A null option_ID is sent as an empty string.
        emd.Parameters.Add("@id", OleDbType.VarWChar).Value = If(option_ID, "")

        emd.Parameters.Add("@img1", OleDbType.Binary).Value = pic

        emd.ExecuteNonQuery()

        emd = Nothing

        Threading.Thread.Sleep(600)

        ' The report is shown modally, so this handler returns only after the report form closes.
        instfrmReport = New frmReport
        instfrmReport.ShowDialog()

    End Sub
End Class
