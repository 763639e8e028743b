Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms
Imports MEGG_4

''' <summary>
''' The recorder: the device link, the packet decoding of GetPressureData, a live recording and the
''' hardware self-test, with the recorder stand-in set by EGG_DEVICE. A recording must hold more
''' than 1200 samples (two minutes at 10 a second) to be saved and read again, and the self-test
''' takes at least two minutes, so those two tests run for about two minutes each.
''' </summary>
Public Class RecordingTests
    Private Shared ReadOnly Request() As Byte = {&H55, &H55, &H4, &H0, &H0, &H0, &HAA, &HAA}
    Private Const Microvolt As Double = 59.921 / 3500 * 0.887   'one ADC count in the program's units

    <Fact>
    Public Sub LinkTimerFindsALateRecorderAndLeavesALinkedOneAlone()
        UiDriver.Start()
        Unlink()
        Environment.SetEnvironmentVariable("EGG_DEVICE", "absent")
        Using f As New Form1()
            f.tmLink.Enabled = True
            UiDriver.Pump(1500)
            Assert.Equal("设备连接失败!", f.tspDevice_statue.Text)
            f.tspbtnAcquisition.PerformClick()
            Assert.Equal({"设备连接失败，请连接多通道胃电图检测仪"}, UiDriver.Messages.ToArray())

            Environment.SetEnvironmentVariable("EGG_DEVICE", "3,3,6,6")
            UiDriver.Pump(1500)
            Assert.Equal("设备工作正常!", f.tspDevice_statue.Text)
            Assert.True(LinkDeviceOK)
            Dim handle = FT_Handle
            UiDriver.Pump(3500)
            f.tmLink.Enabled = False
            ' Linked, the timer leaves the recorder alone: it still holds a full backlog of samples
            ' (a reset each second would leave at most 10).
            Assert.Equal(handle, FT_Handle)
            Assert.Equal(32, SamplesInReply())
        End Using
    End Sub

    <Fact>
    Public Sub GoodPacketGivesMicrovolts()
        Dim f = Polling("3,3,6,6")
        f.GetPressureData()
        Array.Copy(Packet({&H8100, &H7F00, &H8000, &H8001}, {&H8000, &H8000, &H8000, &H8000}), dataCache, 73)
        dataCacheLength = 73
        f.GetPressureData()

        Dim data(,) As Single = Field(f, "tmpData")
        Assert.Equal("硬件传输数据正常!", f.tspError.Text)
        Assert.Equal(256 * Microvolt, data(0, 0), 3)
        Assert.Equal(-256 * Microvolt, data(1, 0), 3)
        Assert.Equal(0.0F, data(2, 0))
        Assert.Equal(Microvolt, data(3, 0), 4)
        Assert.Equal(0.0F, data(0, 1))
        Assert.True(CInt(Field(f, "tmpCount")) >= 2)
        Assert.Equal(dataCacheLength, readDataCacheLength)
    End Sub

    <Fact>
    Public Sub BadHeaderIsSkippedByteByByteUntilAPacketStarts()
        Dim f = Polling("3,3,6,6")
        f.GetPressureData()
        Dim echo(72) As Byte
        Array.Copy(Request, echo, 8)
        Array.Copy(echo, dataCache, 73)
        dataCacheLength = 73
        f.GetPressureData()
        Assert.Equal("硬件传输数据错误!", f.tspError.Text)
        Assert.Equal(1, readDataCacheLength)
        Assert.Equal(0, CInt(Field(f, "tmpCount")))

        For i = 2 To 73
            f.GetPressureData()
        Next
        Assert.Equal(73, readDataCacheLength)
        Assert.Equal("硬件传输数据错误!", f.tspError.Text)
        f.GetPressureData()
        Assert.Equal("硬件传输数据正常!", f.tspError.Text)
        Assert.Equal(dataCacheLength, readDataCacheLength)
    End Sub

    <Fact>
    Public Sub PacketReadInTwoPartsIsJoined()
        Dim f = Polling("3,3,6,6;200,200,100,0")
        f.GetPressureData()
        ' The first 30 bytes of a reply of about ten samples came with an earlier read; the rest
        ' waits in the driver.
        Threading.Thread.Sleep(1000)
        Dim sent, got As Integer
        Dim head(29) As Byte
        FT_Write(FT_Handle, Request, 8, sent)
        FT_Read(FT_Handle, head, 30, got)
        Array.Copy(head, dataCache, 30)
        dataCacheLength = 30
        f.GetPressureData()

        Dim n = CInt(Field(f, "tmpCount"))
        Dim data(,) As Single = Field(f, "tmpData")
        Assert.Equal("硬件传输数据正常!", f.tspError.Text)
        Assert.Equal(dataCacheLength, readDataCacheLength)
        Assert.InRange(n, 9, 20)
        AssertSine(data, 0, n, 3)
        AssertSine(data, 2, n, 6)
    End Sub

    <Fact>
    Public Sub RecordingIsDrawnAutosavedSavedListedAndReadAgain()
        Dim id = PatientReady("3,3,6,6;200,200,100,0")
        BeforeEatTime = 1   ' the shortest before-meal time the settings take: the meal prompt after a minute
        UiDriver.Start()
        Dim acq As New frmAcquisition With {.bSampling = True}
        Dim stopAt As New Timer With {.Interval = 126000}
        AddHandler stopAt.Tick, Sub()
                                    stopAt.Stop()
                                    UiDriver.MessageAnswer = DialogResult.No
                                    acq.Close()
                                    UiDriver.MessageAnswer = DialogResult.Yes
                                    acq.tspbtnStop.PerformClick()
                                    acq.Close()
                                End Sub
        UiDriver.OnForm("frmAcquisition") = Sub(form)
                                                acq.tspbtnStart.PerformClick()
                                                stopAt.Start()
                                            End Sub
        acq.ShowDialog()

        ' Answered at once, the warning comes again on the next ticks of its second.
        Assert.Equal({"餐前采集完成，请进餐后再按确定，开始餐后采集！如需现在暂停采集，请按取消", "通道[4]波形异常，请检查电极片是否脱离",
                      "正在采集数据，确定退出吗！", "确定要停止当前采集吗？", "采集完成！"}, UiDriver.Messages.Distinct().ToArray())
        ' The last page drawn shows each channel's pen in its row.
        Dim rowHeight = (iWave_high - 30) \ 4
        Dim pens = {Color.Blue, Color.Green, Color.Magenta, Color.Brown}
        For c = 0 To 3
            Assert.True(PixelsOf(bmp, pens(c), c * rowHeight, (c + 1) * rowHeight) > 300, "channel " & (c + 1) & " not drawn")
        Next

        Dim name = id & "-" & p_name & "-" & OptionID & ".egg"
        Dim reader As New clsPublic
        Dim studies = TestDb.Rows("select 操作编号, 数据路径, 操作类型 from study where 病人编号=?", id)
        Assert.Equal(1, studies.Count)
        Assert.Equal({OptionID, name, "胃电图检测"}, {studies(0)(0).ToString(), studies(0)(1).ToString(), studies(0)(2).ToString()})

        Assert.True(reader.Open_file_Filter(Path.Combine(Application.StartupPath, "FileDat", "AutoSaveFile.egg")))
        Dim autosaved = r_DisplayDataIndex
        Assert.InRange(autosaved, 1200, 1220)
        Dim head(3, autosaved - 1) As Single
        For c = 0 To 3
            For i = 0 To autosaved - 1
                head(c, i) = r_DisplayData(c, i)
            Next
        Next

        Assert.True(reader.Open_file_Filter(Path.Combine(Application.StartupPath, "FileDat", name)))
        Dim n = r_DisplayDataIndex
        Assert.InRange(n, 1230, 1270)
        Assert.InRange(BeforeEatDataIndex, 600, 620)
        Assert.Equal(n - BeforeEatDataIndex, AfterEatDataIndex)
        Assert.Equal(id, r_ID)
        For c = 0 To 3
            For i = 0 To n - 1
                Assert.Equal(DisplayData(c, i), r_DisplayData(c, i))
                If i < autosaved Then Assert.Equal(head(c, i), r_DisplayData(c, i))
            Next
        Next
        AssertSine(r_DisplayData, 0, n, 3, 200)
        AssertSine(r_DisplayData, 1, n, 3, 200)
        AssertSine(r_DisplayData, 2, n, 6, 100)
        AssertSine(r_DisplayData, 3, n, 6, 0)
    End Sub

    <Fact>
    Public Sub HardwareSelfTestReportsRateStabilityAndFrequencies()
        PatientReady("3,3,6,6;150,150,150,150")
        UiDriver.Start()
        Dim diag As New frmHardwareDiagnose
        diag.Show()
        diag.cbbCollectionTime.Text = "2"
        diag.TabControl1.SelectedIndex = 1
        ' One test recording serves both tabs: the first tab's 开始诊断 sets Stability_Start as this
        ' one sets Frequency_Start.
        Stability_Start = True
        diag.Button2.PerformClick()

        Dim result = Application.OpenForms.OfType(Of frmHardwareDiagnose)().Single()
        Assert.Empty(UiDriver.Messages)
        Assert.InRange(RecoveryRatio, 10.0F, 10.2F)
        Assert.Contains("采样频率：" & RecoveryRatio.ToString(), result.RichTextBox1.Text)
        Assert.Contains("结论：采样合格。", result.RichTextBox1.Text)
        ' A sine of 150 uV has a standard deviation of 106 uV: not the flat line a stable channel gives.
        Assert.InRange(CDbl(result.TextBox1.Text), 105.0, 107.2)
        Assert.Contains("第1道稳定度不合格", result.RichTextBox2.Text)
        Assert.InRange(CDbl(result.TextBox8.Text), 2.9, 3.1)
        Assert.InRange(CDbl(result.TextBox7.Text), 2.9, 3.1)
        Assert.InRange(CDbl(result.TextBox6.Text), 5.9, 6.1)
        Assert.InRange(CDbl(result.TextBox5.Text), 5.9, 6.1)

        result.TabControl1.SelectedIndex = 1
        result.CheckBox5.Checked = True
        result.tbStandardFreq.Text = "abc"
        result.Button1.PerformClick()
        result.tbStandardFreq.Text = "3.0"
        result.Button1.PerformClick()
        Assert.Equal("第1道合格；" & vbLf & "第2道合格；" & vbLf & "第3道主频不合格；" & vbLf & "第4道主频不合格", Frequency_result)
        Assert.Contains("第4道主频不合格", result.rtbConclusion_cpm.Text)

        Dim txt = Path.Combine(Path.GetTempPath(), "selftest-" & Guid.NewGuid().ToString("N") & ".txt")
        UiDriver.Files.Enqueue(txt)
        result.SignalOutput.PerformClick()
        Assert.Equal({"标准频率必须大于零！", "硬件诊断数据导出成功！"}, UiDriver.Messages.ToArray())
        Dim lines = File.ReadAllLines(txt)
        Assert.Equal(r_DisplayDataIndex, lines.Length)
        Assert.Equal(pSignal(2, 5).ToString(), lines(5).Split(ControlChars.Tab)(2))
        result.Close()
    End Sub

    ''' <summary>What Form1's start and patient list give a recording: settings, database, the link, a selected patient.</summary>
    Private Shared Function PatientReady(ByVal device As String) As String
        Environment.SetEnvironmentVariable("EGG_DEVICE", device)
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "FileDat"))
        Dim id = "R" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Using main As New Form1()
            main.SetMainFreParameter()
            main.SystemSetup(0, 0, 0, 0, "Read")
            Unlink()
            Assert.True(main.LinkDevice())
        End Using
        TestDb.Fresh()
        TestDb.AddPatient(id, "李四")
        p_ID = id : PatientID = id : p_name = "李四" : p_gender = "男" : p_age = "40" : p_high = ""
        p_bar = "" : p_mariage = "" : p_mainStatus = "" : p_IDNO = ""
        OpenEggFilePath = ""
        Return id
    End Function

    ''' <summary>A frmAcquisition as the 检测 link opens it, polled directly, with an empty byte cache.</summary>
    Private Shared Function Polling(ByVal device As String) As frmAcquisition
        Environment.SetEnvironmentVariable("EGG_DEVICE", device)
        Using main As New Form1()
            Unlink()
            Assert.True(main.LinkDevice())
        End Using
        dataCacheLength = 0
        readDataCacheLength = 0
        lastDataTime = Nothing
        Return New frmAcquisition With {.bSampling = True}
    End Function

    Private Shared Sub Unlink()
        If FT_Handle <> 0 Then FT_Close(FT_Handle)
        FT_Handle = 0
        LinkDeviceOK = False
    End Sub

    ''' <summary>One reply packet of the recorder: samples of four channels, each value + 32768.</summary>
    Private Shared Function Packet(ByVal ParamArray samples()() As Integer) As Byte()
        Dim p(72) As Byte
        p(0) = &H55 : p(1) = &H55 : p(2) = &H4 : p(3) = &H4
        p(4) = 1 : p(5) = 0 : p(6) = CByte(samples.Length * 8)
        For s = 0 To samples.Length - 1
            For c = 0 To 3
                p(7 + s * 8 + c * 2) = CByte(samples(s)(c) >> 8)
                p(8 + s * 8 + c * 2) = CByte(samples(s)(c) And &HFF)
            Next
        Next
        p(71) = &HAA : p(72) = &HAA
        Return p
    End Function

    ''' <summary>Asks the recorder once and counts the samples in its reply.</summary>
    Private Shared Function SamplesInReply() As Integer
        Dim sent, waiting, tx, ev, got As Integer
        FT_Write(FT_Handle, Request, 8, sent)
        FT_GetStatus(FT_Handle, waiting, tx, ev)
        Dim buffer(waiting - 1) As Byte
        FT_Read(FT_Handle, buffer, waiting, got)
        Dim n = 0
        For p = 0 To got - 73 Step 73
            n += buffer(p + 6) \ 8
        Next
        Return n
    End Function

    ''' <summary>
    ''' The samples are a sine of the set frequency and peak without a gap: every three neighbours
    ''' satisfy x(i-1) + x(i+1) = 2 cos(w) x(i) (within the ADC step); a whole period reaches the peak.
    ''' </summary>
    Private Shared Sub AssertSine(ByVal data(,) As Single, ByVal channel As Integer, ByVal n As Integer, ByVal cpm As Double, Optional ByVal peak As Double = -1)
        Dim k = 2 * Math.Cos(2 * Math.PI * cpm / 60 / 10)
        Dim top As Double = 0
        For i = 1 To n - 2
            Assert.InRange(data(channel, i - 1) + data(channel, i + 1) - k * data(channel, i), -0.1, 0.1)
            top = Math.Max(top, Math.Abs(data(channel, i)))
        Next
        If peak >= 0 Then Assert.InRange(top, peak * 0.97 - 0.01, peak + 0.1)
    End Sub

    Private Shared Function PixelsOf(ByVal picture As Bitmap, ByVal colour As Color, ByVal top As Integer, ByVal bottom As Integer) As Integer
        Dim n = 0
        For y = top To Math.Min(bottom, picture.Height) - 1
            For x = 0 To picture.Width - 1
                If picture.GetPixel(x, y).ToArgb() = colour.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    Private Shared Function Field(ByVal form As frmAcquisition, ByVal name As String) As Object
        Return GetType(frmAcquisition).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function
End Class
