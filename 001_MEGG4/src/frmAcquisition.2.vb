' Runs the acquisition side of the form. Each TimeAcquisition tick pulls new samples, derives
' elapsed whole seconds from DisplayDataIndex and fz, and uses them to end the pre-meal and
' post-meal phases. Every 120 seconds the tick also checks amplitude, autosaves, copies the file
' and records it in the database. In stability or frequency test mode the tick instead stops after
' CollectionTime, filters the channels, analyses them and opens the diagnosis form.
' ViewParameterSet sizes the review controls from the recorded length r_DisplayDataIndex.
Imports System.IO
Imports System.Math
Imports MedFFT
Imports MedARMA
Partial Public Class frmAcquisition
    Inherits System.Windows.Forms.Form

#Region "提示用户哪个通道的波形幅度过小，可能是电极脱落"
    ''' <summary>
    ''' Reached only through BeginInvoke from the tick, so it runs outside the Tick handler. The
    ''' parameter is an Object, so the comparison with "" and the string concatenation are
    ''' late-bound.
    ''' </summary>
    Private Sub ShowingWaveError(ByVal channels As Object)
        If channels <> "" And CheckChannelDown Then
            ' The flag stays True while the modal box is open, and the tick checks it before
            ' queuing another warning. This keeps warnings from piling up while one is still
            ' displayed.
            bShowingWaveError = True
            MessageBox.Show("通道[" + channels + "]波形异常，请检查电极片是否脱离", "信息提示...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            bShowingWaveError = False
        End If

    End Sub
#End Region
#Region "检查哪个通道的波形幅度过小，可能是电极脱落"
    ''' <summary>检查哪个通道的波形幅度过小，可能是电极脱落</summary>
    Private Function CheckWaveError() As String

        ' The amplitude check needs a full 1200-sample window, so GetDataAverage never indexes
        ' below zero. An empty result means no channel is flagged.
        If DisplayDataIndex < 1200 Then Return ""
        Dim Channels As String = ""
        Dim dataAver As Double
        Dim chan As Integer
        ' Only the four channels that are both sampled and marked for analysis are tested.
        For index As Integer = 0 To 3
            If bChannelSelectedSample(index) And AnalyseChannel(index) Then
                dataAver = GetDataAverage(index)
                ' Channel numbers are reported 1-based and joined by commas. For example, if
                ' channels 0 and 2 fall below iAverageMin, the result is "1,3".
                If dataAver < iAverageMin Then
                    If Channels = "" Then
                        chan = index + 1
                        Channels = chan.ToString
                    Else
                        chan = index + 1
                        Channels = Channels + "," + chan.ToString
                    End If
                End If
            End If
        Next
        Return Channels
    End Function

    ''' <summary>计算指定通道的平均幅度值</summary>
    Private Function GetDataAverage(ByVal i As Integer)
        Dim value As Double = 0
        For index As Integer = DisplayDataIndex - 1200 To DisplayDataIndex - 1
            value = value + Abs(DisplayData(i, index))
        Next
        GetDataAverage = System.Math.Round(value / 1200.0, 2)
    End Function
#End Region
#Region " 设置滤波参数"
    Private Sub tspbtnFirSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnFirSet.Click
        instfrmFIRParameter = New frmFIRParameter
        instfrmFIRParameter.ShowDialog()

        ' When no signal is being viewed, it returns after the dialog without refiltering.
        If bViewSigal = False Then Return
        ' A new clsFIR is created after the dialog closes and is then applied to each sampled
        ' channel.
        instclsFir = New clsFIR


        For index As Integer = 0 To 3
            If bChannelSelectedSample(index) = False Then Continue For
            instclsFir.GetFilterSingal(index)
        Next
    End Sub
    Private Sub tspbtnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnClose.Click
        Me.Close()
    End Sub
#End Region


#Region "打开文件"
    Private Sub tspbtnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnOpen.Click
        tspbtnActiveX(tspbtnOpen)
        iniParameterFz()
    End Sub
#End Region

#Region "初始化采集图的参数"
    Private Sub ViewParameterSet()
        Try

            ' Switches to review mode: the display timer runs every 150 ms and acquisition stops.
            TimeView.Interval = 150
            TimeView.Enabled = True
            TimeAcquisition.Enabled = False
            ' Bardiv is the step between samples per scrollbar unit: 1 below 6000 samples, 5 up to
            ' 36000, and 10 above.
            Select Case r_DisplayDataIndex
                Case Is < 6000
                    Bardiv = 1
                Case 6000 To 36000
                    Bardiv = 5
                Case Is > 36000
                    Bardiv = 10
            End Select


            ' The integer division gives whole minutes. Recordings under 600 minutes allow the
            ' whole length as one page, while longer ones are capped at 600 minutes of samples.
            ' With an fz of 10, 36000 samples is 60 minutes.
            If r_DisplayDataIndex \ (60 * fz) < 600 Then
                NumericX.Maximum = r_DisplayDataIndex
            Else : NumericX.Maximum = fz * 600 * 60
            End If
            ' A saved page width larger than the new maximum falls back to 600 samples.
            If display_page_time > NumericX.Maximum Then
                NumericX.Value = 600
            Else : NumericX.Value = display_page_time
            End If

            ' Both the step and the lower bound are 10 seconds of samples.
            NumericX.Increment = fz * 10
            NumericX.Minimum = fz * 10


            NumericY.Increment = 100
            NumericY.Maximum = 10000
            ' Value is set before Minimum. A display_Max_V(0) outside 100–10000 raises an
            ' exception, which the Catch below shows as a message.
            NumericY.Value = display_Max_V(0)
            NumericY.Minimum = 100


            ' The maximum is chosen so that the highest reachable value, Maximum minus LargeChange
            ' plus 1, equals (r_DisplayDataIndex - page) \ Bardiv. For 10000 samples, a page of
            ' 2000 and Bardiv 5, the highest value is 1600, which maps to sample 8000, the start
            ' of the last page.
            HScrollBar1.Maximum = Convert.ToInt64(r_DisplayDataIndex - NumericX.Value) \ Bardiv - 1 + HScrollBar1.LargeChange
            HScrollBar1.Minimum = 0
            ' Converts the scroll position back to a sample index.
            r_dataStart = HScrollBar1.Value * Bardiv

        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region "定时器 采集"
    Private Sub TimeAcquisition_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimeAcquisition.Tick
        GetPressureData()
        ' Whole seconds recorded, because \ is integer division.
        CollectionTimeCount = DisplayDataIndex \ fz

        '''进餐的程序
        If Stability_Start = False And Frequency_Start = False Then
            ' The pre-meal phase ends once BeforeEatTime minutes have elapsed, and
            ' BeforeEatDataIndex marks the boundary sample. With post-meal collection, OK resumes
            ' into the post-meal phase and Cancel clicks Pause. Without it, recording stops with a
            ' post-meal length of zero.
            If BeforeCollectionEnd = False And CollectionTimeCount >= BeforeEatTime * 60 Then
                BeforeEatDataIndex = DisplayDataIndex
                If AfterEatCollectionBool = True Then
                    tspbtnActiveX(tspbtnPause)
                    If MessageBox.Show("餐前采集完成，请进餐后再按确定，开始餐后采集！如需现在暂停采集，请按取消", "进餐提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = _
                        DialogResult.OK Then
                        BeforeCollectionEnd = True
                        tspbtnActiveX(tspbtnStart)
                    Else
                        tspbtnPause.PerformClick()
                    End If
                Else
                    tspbtnActiveX(tspbtnStop)
                    AfterEatDataIndex = 0
                End If
            End If

            ' The post-meal length is the number of samples past the pre-meal boundary.
            If BeforeCollectionEnd = True And CollectionTimeCount >= (BeforeEatTime + AfterEatTime) * 60 Then
                AfterEatDataIndex = DisplayDataIndex - BeforeEatDataIndex
                tspbtnActiveX(tspbtnStop)
            End If
        End If


        ' Runs on every tick whose whole-second count is a nonzero multiple of 120, and only while
        ' bViewRun is set.
        If bViewRun = True And CollectionTimeCount <> 0 And CollectionTimeCount Mod 120 = 0 Then
            Dim StrErrorNum As String
            '''自动备份
            Const AutoFileName As String = "\FileDat\AutoSaveFile.egg"
            Const AutoFileName2 As String = "\FileDat\AutoSaveFile2.egg"

            '''波幅检测判断电极脱离提示
            StrErrorNum = CheckWaveError()
            If bShowingWaveError = False And StrErrorNum <> "" Then
                ' Shown once this tick has returned: a timer does not tick while its own Tick
                ' handler waits on a message box, so the recording would stall behind the warning.
                Me.BeginInvoke(New Action(Of Object)(AddressOf ShowingWaveError), StrErrorNum)
            End If

            ' Refreshes the phase boundary indices before the data is saved.
            If BeforeCollectionEnd = False Then
                BeforeEatDataIndex = DisplayDataIndex
            Else
                AfterEatDataIndex = DisplayDataIndex - BeforeEatDataIndex
            End If

            Dim FilePath As String = Application.StartupPath & AutoFileName
            Dim FilePath2 As String = Application.StartupPath & AutoFileName2
            ' The previous autosave is copied to the second file before being overwritten, which
            ' keeps a backup one step older. Copy errors, such as the first file not existing yet,
            ' are ignored.
            Try
                If System.IO.File.Exists(FilePath2) = True Then
                    System.IO.File.Delete(FilePath2)
                    System.IO.File.Copy(FilePath, FilePath2)
                Else
                    System.IO.File.Copy(FilePath, FilePath2)
                End If
            Catch ex As Exception
            End Try
            If instclsPublic.SaveEggFileData(DisplayDataIndex, FilePath) = True Then
                ' The patient file name, made of p_ID, p_name and a new OptionID, is built only on
                ' the first successful save and then reused.
                If OpenEggFilePath = "" Then
                    OptionID = instclsPublic.MakeOptionID()
                    OpenEggFilePath = Application.StartupPath + "\FileDat\" + p_ID + "-" + p_name + "-" + _
                        OptionID + ".egg"
                End If
                Try
                    If System.IO.File.Exists(OpenEggFilePath) = True Then
                        System.IO.File.Delete(OpenEggFilePath)
                        System.IO.File.Copy(FilePath, OpenEggFilePath)
                    Else
                        System.IO.File.Copy(FilePath, OpenEggFilePath)
                    End If

                    '''写入数据库
                    Dim strSQl As String = ""
                    OpenEggFileName = instclsPublic.GetEggFilePath(OpenEggFilePath)
                    ' Single quotes are doubled inside the literals. A study row is added only
                    ' when none exists for this operation and patient, so repeated autosaves do
                    ' not insert duplicates.
                    strSQl = "select * from study where 操作编号='" + Replace(OptionID, "'", "''") + "' and 病人编号='" + Replace(p_ID, "'", "''") + "'"
                    oleDbReader = instclsPublic.DataReader(oleDbConnection1, strSQl)
                    If Not oleDbReader.Read Then
                        instclsPublic.CollectionRecord()
                    End If
                    oleDbReader.Close()
                Catch ex As Exception
                    ' Any copy or database failure stops acquisition before the message is shown.
                    TimeAcquisition.Enabled = False
                    MessageBox.Show("数据保存出错！" + ex.Message.ToString, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End Try
            End If
        End If
        '''稳定性测试，频谱的创建
        If Stability_Start = True Or Frequency_Start = True Then
            ' The test ends on the tick whose elapsed seconds minus one equals CollectionTime. A
            ' CollectionTime of 0 never ends it here.
            If CollectionTime <> 0 And (CollectionTimeCount - 1) = CollectionTime Then
                TimeAcquisition.Enabled = False
                TimeAcquisition.Dispose()
                tspbtnStart.Enabled = True
                tspbtnOpen.Enabled = True
                tspbtnNew.Enabled = False
                tspbtnPause.Enabled = False
                tspbtnStop.Enabled = False
                PauseState = False
                tspbtnClose.Enabled = True
                ' The test data is saved to a fixed file and reopened through Open_file_Filter.
                ' Only on success is it copied over OpenEggFilePath, overwriting that file.
                Dim FilePath As String = Application.StartupPath & "\FileDat\StabilitySignal.egg"
                instclsPublic.SaveEggFileData(DisplayDataIndex, FilePath)
                If instclsPublic.Open_file_Filter(FilePath) = False Then

                    MsgBox("打开文件出错！")
                Else
                    Dim GetInstFilePath As String = OpenEggFilePath
                    System.IO.File.Copy(FilePath, GetInstFilePath, True)
                End If

                instclsFir = New clsFIR

                '''滤波
                For index As Integer = 0 To 3
                    If bChannelSelectedSample(index) = False Then Continue For
                    instclsFir.GetFilterSingal(index)
                Next

                ' An end flag is set only when its analysis returns True. Otherwise the form stays
                ' open.
                If Stability_Start = True Then
                    If instclsPublic.HardwareParameterAnalyse(r_DisplayDataIndex) = True Then
                        Stability_End = True
                        Stability_Start = False
                    End If
                End If

                If Frequency_Start = True Then
                    If PSD_CountFrequency() = True Then
                        Frequency_End = True
                        Frequency_Start = False
                    End If
                End If
                ' The acquisition form closes before the diagnosis form is shown. The message
                ' tells whether the stability analysis succeeded.
                If Stability_End = True Or Frequency_End = True Then
                    Me.Close()
                    Dim frmDiagnose As New frmHardwareDiagnose
                    frmDiagnose.Show()


                    Frequency_result = ""
                    Stability_result = ""
                    If instclsPublic.DiagnoseHardwareReport(frmDiagnose.RichTextBox1.Text, frmDiagnose.RichTextBox2.Text) = False Then

                        If Stability_End = False Then
                            MsgBox("稳定性测试未接受，诊断数据分析异常")
                        Else
                            MsgBox("诊断数据分析异常")
                        End If
                    End If

                End If
            End If
        End If


    End Sub
#End Region


End Class
