' Shows and evaluates the results of two hardware checks on four acquisition channels: a stability
' test and a frequency test. Their raw figures come from shared state: Stability, CountFrequency,
' r_DisplayData, r_DisplayDataIndex and the *_End flags. Load displays those figures. Button2
' stores the collection time, raises a start flag for the test on the selected tab and hands
' control to frmAcquisition. Button1 compares each ticked channel's measured frequency with the
' entered standard frequency, and its average amplitude with a fixed 300 reference, to build
' Frequency_result. ReportOutput fills a copied Excel template from these arrays and result
' strings, while SignalOutput exports the collected data.
Imports Microsoft.Office.Interop

Public Class frmHardwareDiagnose
    '-----全局变量
    Dim instfrmAcquisition As frmAcquisition
    ''' <summary>
    ''' Index i stands for channel i+1. Only the CheckBox1–4 handlers set it, and Button1 reads it,
    ''' so an unticked channel gets no new result.
    ''' </summary>
    Dim channels_select(3) As Boolean
    Dim instclspublic As clsPublic
    Dim instfrmHardProgressbar As frmHardProgressbar
    '----两个测试得到的 reprot 数据
    Dim DiscrepancyValue(3) As Single
    Dim average(3) As Single
    Dim AmplitudeValidity(3) As Single
    Private Sub frmHardwareDiagnose_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load   '窗体加载
        '------频率稳定度数据显示
        TextBox1.Text = Math.Round(Stability(0), 2).ToString("0.00")
        TextBox2.Text = Math.Round(Stability(1), 2).ToString("0.00")
        TextBox3.Text = Math.Round(Stability(2), 2).ToString("0.00")
        TextBox4.Text = Math.Round(Stability(3), 2).ToString("0.00")
        '-----频率显示
        TextBox8.Text = Math.Round(CountFrequency(0), 2).ToString("0.00")
        TextBox7.Text = Math.Round(CountFrequency(1), 2).ToString("0.00")
        TextBox6.Text = Math.Round(CountFrequency(2), 2).ToString("0.00")
        TextBox5.Text = Math.Round(CountFrequency(3), 2).ToString("0.00")

        If CollectionTime > 0 Then
            ' CollectionTime is kept in seconds and shown in minutes. CInt rounds to even, so 150
            ' s gives 2.5, which shows as 2.
            cbbCollectionTime.Text = CInt(CollectionTime / 60).ToString
        End If

        ' This flag is set before the check below, so here the export buttons depend only on
        ' Stability_End.
        FrequencyReport_Disp = True
        If Stability_End = True And FrequencyReport_Disp = True Then
            ReportOutput.Enabled = True
            SignalOutput.Enabled = True
            instclspublic = New clsPublic
            ' DiagnoseHardwareReport receives the texts of both rich text boxes, and a False
            ' return is reported as a failed analysis.
            If instclspublic.DiagnoseHardwareReport(RichTextBox1.Text, RichTextBox2.Text) = False Then
                If Stability_End = False Then
                    MsgBox("稳定性测试未接受，诊断数据分析异常")
                Else
                    MsgBox("诊断数据分析异常")
                End If
            End If
        End If

        ' Opens the tab of the test that finished, preferring stability when both flags are set.
        If Stability_End = True Then
            TabControl1.SelectedIndex = 0
        ElseIf Frequency_End = True Then
            TabControl1.SelectedIndex = 1
        End If

    End Sub



    '--------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            If LinkDeviceOK = False Then
                MsgBox("未发现胃电图连接设备")
                Exit Sub
            End If
            ' Minutes typed into the box become seconds. Text that CInt cannot convert falls into
            ' the Catch, and the device check runs first, so its message comes before any input
            ' error.
            CollectionTime = CInt(cbbCollectionTime.Text) * 60
        Catch ex As Exception
            MsgBox("请输入大于1的字数！")
            Exit Sub
        End Try

        ' The minimum is two minutes, that is 120 seconds.
        If CollectionTime >= 2 * 60 Then                    '采集时间设置

            ' Tab 0 requests a stability run and any other tab a frequency run; a frequency run
            ' also clears FrequencyReport_Disp.
            If TabControl1.SelectedIndex = 0 Then
                Stability_Start = True
            Else
                Frequency_Start = True
                FrequencyReport_Disp = False
            End If
            ' The flags set above are the only hand-off to frmAcquisition, which is shown modally
            ' once this form is closed.
            Me.Close()                                      '关闭当前窗体
            instfrmAcquisition = New frmAcquisition
            instfrmAcquisition.ShowDialog()

        Else
            MsgBox("采集时间至少2分钟或以上！")
            Exit Sub
        End If
    End Sub


    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            channels_select(0) = True
        Else
            channels_select(0) = False
        End If
    End Sub
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        If CheckBox2.Checked = True Then
            channels_select(1) = True
        Else
            channels_select(1) = False
        End If
    End Sub
    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
        If CheckBox3.Checked = True Then
            channels_select(2) = True
        Else
            channels_select(2) = False
        End If
    End Sub
    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        If CheckBox4.Checked = True Then
            channels_select(3) = True
        Else
            channels_select(3) = False
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim AmpValidity(3) As Single
        ' Text that is not a number is refused here, before the old conclusion is cleared.
        Try
            StandardFreq = tbStandardFreq.Text
        Catch ex As Exception
            MsgBox("标准频率必须大于零！")
            Exit Sub
        End Try

        '清空报告数据
        rtbConclusion_cpm.Text = ""
        Frequency_result = ""

        ' When the frequency test has not ended, the Else branch shows the same standard-frequency
        ' message even if the value is positive.
        If StandardFreq > 0 And Frequency_End = True Then
            For i As Integer = 0 To 3                               '循环采集四个频率下的标准差数据          
                If channels_select(i) = True Then
                    '计算频率差值和差值百分比
                    DiscrepancyValue(i) = (((CountFrequency(i) - StandardFreq) * 1000) \ 1) / 1000
                    ' Relative frequency deviation in percent to one decimal, with the same
                    ' rounding: 0.046 / 3 × 1000 = 15.33, which becomes 15 and then 1.5.
                    AmpValidity(i) = (((DiscrepancyValue(i) / StandardFreq) * 1000) \ 1) / 10
                    '求平均幅值
                    instclspublic = New clsPublic
                    ' Each case passes the channel number equal to i, so the average comes from
                    ' that channel's samples in r_DisplayData up to r_DisplayDataIndex.
                    Select Case i
                        Case 0
                            average(i) = instclspublic.AverageAmplitude2(r_DisplayData, r_DisplayDataIndex, tbStandardFreq.Text, 0)
                        Case 1
                            average(i) = instclspublic.AverageAmplitude2(r_DisplayData, r_DisplayDataIndex, tbStandardFreq.Text, 1)
                        Case 2
                            average(i) = instclspublic.AverageAmplitude2(r_DisplayData, r_DisplayDataIndex, tbStandardFreq.Text, 2)
                        Case 3
                            average(i) = instclspublic.AverageAmplitude2(r_DisplayData, r_DisplayDataIndex, tbStandardFreq.Text, 3)
                    End Select

                    If i = 0 Then
                        tbDiscrepancyValue1.Text = Math.Round(AmpValidity(i), 2).ToString("0.00")
                        TBAmplitude1.Text = Math.Round(average(i), 2).ToString("0.00")
                        ' Deviation of the average amplitude from the fixed 300 reference in
                        ' percent to one decimal. For example, 318 gives 18/300×1000 = 60, which
                        ' becomes 6.0. The formatted string is converted back to Single on
                        ' assignment.
                        AmplitudeValidity(i) = Math.Round((((average(i) - 300) / 300 * 1000) \ 1) / 10, 2).ToString("0.00")
                        TBAmplitudeValidity1.Text = AmplitudeValidity(i).ToString
                    ElseIf i = 1 Then
                        tbDiscrepancyValue2.Text = Math.Round(AmpValidity(i), 2).ToString("0.00")
                        TBAmplitude2.Text = Math.Round(average(i), 2).ToString("0.00")
                        AmplitudeValidity(i) = Math.Round((((average(i) - 300) / 300 * 1000) \ 1) / 10, 2).ToString("0.00")
                        TBAmplitudeValidity2.Text = AmplitudeValidity(i).ToString
                    ElseIf i = 2 Then
                        tbDiscrepancyValue3.Text = Math.Round(AmpValidity(i), 2).ToString("0.00")
                        TBAmplitude3.Text = Math.Round(average(i), 2).ToString("0.00")
                        AmplitudeValidity(i) = Math.Round((((average(i) - 300) / 300 * 1000) \ 1) / 10, 2).ToString("0.00")
                        TBAmplitudeValidity3.Text = AmplitudeValidity(i).ToString
                    Else
                        tbDiscrepancyValue4.Text = Math.Round(AmpValidity(i), 2).ToString("0.00")
                        TBAmplitude4.Text = Math.Round(average(i), 2).ToString("0.00")
                        AmplitudeValidity(i) = Math.Round((((average(i) - 300) / 300 * 1000) \ 1) / 10, 2).ToString("0.00")
                        TBAmplitudeValidity4.Text = AmplitudeValidity(i).ToString
                    End If
                    '生成相应通道数据
                    If Math.Abs(AmpValidity(i)) > 5 Or Math.Abs(AmplitudeValidity(i)) > 5 Then
                        Dim num As Integer = 0
                        If Math.Abs(AmpValidity(i)) > 5 Then
                            Frequency_result = Frequency_result + "第" + (i + 1).ToString + "道主频不合格"
                            num = 1
                        End If
                        If Math.Abs(AmplitudeValidity(i)) > 5 Then
                            ' num records that a frequency failure was already written, so a power
                            ' failure on the same channel is joined to it with a comma.
                            If num = 0 Then
                                Frequency_result = Frequency_result + "第" + (i + 1).ToString + "道主功率不合格"
                            Else
                                Frequency_result = Frequency_result + "，第" + (i + 1).ToString + "道主功率不合格"
                            End If

                        End If
                    Else
                        Frequency_result = Frequency_result + "第" + (i + 1).ToString + "道合格"
                    End If
                    '分号隔开
                    If i <> 3 Then
                        Frequency_result = Frequency_result + "；" + Chr(10)
                    End If

                    ' The conclusion box is refreshed after each ticked channel, so it ends up
                    ' showing the whole string.
                    rtbConclusion_cpm.Text = Frequency_result
                End If
            Next
            FrequencyReport_Disp = True    '设置频率报告可显示
            If Stability_End = True Or FrequencyReport_Disp = True Then
                ReportOutput.Enabled = True
                SignalOutput.Enabled = True
            End If
        Else
            MsgBox("标准频率必须大于零！")
        End If
    End Sub
   
    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        If CheckBox5.Checked = True Then
            ' Setting CheckBox1–4 raises their handlers, which update channels_select. Assigning
            ' CheckBox5 its current value raises no further event.
            CheckBox1.Checked = True
            CheckBox2.Checked = True
            CheckBox3.Checked = True
            CheckBox4.Checked = True
            CheckBox5.Checked = True
        Else
            CheckBox1.Checked = False
            CheckBox2.Checked = False
            CheckBox3.Checked = False
            CheckBox4.Checked = False
            CheckBox5.Checked = False
        End If
    End Sub

    Private Sub SignalOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SignalOutput.Click
        instclspublic = New clsPublic
        Dim Result As Boolean
        ' Export runs only when more than 1200 samples have been collected.
        If r_DisplayDataIndex > 1200 Then
            ' FilterDataInputTxt gets an empty string, and a success message shows only when it
            ' returns True.
            Result = instclspublic.FilterDataInputTxt("")
            If Result = True Then
                MsgBox("硬件诊断数据导出成功！")
            End If
        Else
            MessageBox.Show("没有采集数据！", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    '导出报告
    Private Sub ReportOutput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportOutput.Click

        Try


            Dim sdf As New SaveFileDialog
            ' The template lives in the Data folder under the program directory, while the dialog
            ' starts in FileDat.
            Dim strRpointSampleFile As String = Application.StartupPath + "\Data\" + "硬件检测报告.xls"

            sdf.Filter = "xls files (*.xls)|*.xls|All files (*.*)|*.*"
            sdf.InitialDirectory = Application.StartupPath + "\FileDat"
            sdf.FilterIndex = 1
            sdf.RestoreDirectory = True
            If Not (IO.File.Exists(strRpointSampleFile)) Then

                MsgBox("硬件检测报告模板不存在")
                Exit Sub
            Else
                If sdf.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The template is copied over the chosen file, and only the copy is edited. A
                    ' failure here reaches the outer Catch.
                    IO.File.Copy(strRpointSampleFile, sdf.FileName, True)   '复制模板文件到指定的数据文件

                    Dim XApp As Excel.Application
                    Dim xlWorksheet1 As Excel.Worksheet
                    Dim xlWorkbook As Excel.Workbook
                    Dim Version As String
                    Dim aRow As Integer
                    Try
                        ' Excel is started hidden through COM interop, and the copied workbook is
                        ' opened in it.
                        XApp = New Excel.Application
                        Version = XApp.Application.Version
                        XApp.Visible = False
                        xlWorkbook = XApp.Workbooks.Open(sdf.FileName)
                        xlWorksheet1 = xlWorkbook.Sheets(1)

                        ' Header row 2 holds the collection minutes, the standard frequency and
                        ' the 300 amplitude reference used in Button1.
                        xlWorksheet1.Cells(2, 2).value = CollectionTime / 60
                        xlWorksheet1.Cells(2, 4).value = StandardFreq
                        xlWorksheet1.Cells(2, 6).value = 300
                        ' Rows 5–8 hold channels 1–4: stability, measured frequency, frequency
                        ' difference, average amplitude and amplitude deviation.
                        For aRow = 0 To 3
                            xlWorksheet1.Cells(aRow + 5, 2).value = Stability(aRow)
                            xlWorksheet1.Cells(aRow + 5, 3).value = CountFrequency(aRow)
                            xlWorksheet1.Cells(aRow + 5, 4).value = DiscrepancyValue(aRow)
                            xlWorksheet1.Cells(aRow + 5, 5).value = average(aRow)
                            xlWorksheet1.Cells(aRow + 5, 6).value = AmplitudeValidity(aRow)
                        Next
                        ' Conclusion strings come from shared state and go to column A of rows 10,
                        ' 12 and 14.
                        xlWorksheet1.Cells(10, 1).value = RecoveryRatio_result
                        xlWorksheet1.Cells(12, 1).value = Stability_result
                        xlWorksheet1.Cells(14, 1).value = Frequency_result

                        ' Save, Close and Quit, in this order, write the copy and end the Excel
                        ' process.
                        xlWorkbook.Save()
                        xlWorkbook.Close()
                        XApp.Quit()

                        MsgBox("报告数据导出成功!")

                    Catch ex As Exception
                        ' Errors raised while Excel is in use are shown with their own message
                        ' instead of the generic one below.
                        MessageBox.Show(ex.Message.ToString, "报告导出_Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                End If
            End If
        Catch
            MsgBox("数据导出出错！")
            Exit Sub
        End Try
    End Sub

End Class
