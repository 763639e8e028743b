Imports System.Data
Imports System.Reflection
Imports System.Windows.Forms
Imports MEGG_4

''' <summary>
''' The analysis of a recording: the spectra, the running spectrum and its rhythm classes, the
''' periodograms, and the jobs of the viewer that rest on them (信号参数设置, 运行频谱 with its 报告,
''' 周期图, 检查结论, 主频). Recordings are sines of known frequency, 30 minutes before the meal
''' and 30 after; the spectra resolve 60 / 256 cpm.
''' </summary>
Public Class AnalysisTests
    ''' <summary>
    ''' One spectral bin in cpm, 60/256 ≈ 0.234, used as the tolerance either side of an expected
    ''' frequency: a 3 cpm sine passes when its peak lies between 2.766 and 3.234.
    ''' </summary>
    Private Const Bin As Single = 60.0F / 256
    Private Const Patient As String = "A001"
    Private Const Study As String = "20261201-1"

    ''' <summary>
    ''' Runs before every test, so each one starts on a new database and UI driver.
    ''' </summary>
    Public Sub New()
        TestDb.Fresh()
        UiDriver.Start()
        ' These are shared program settings that other tests overwrite, such as the
        ' damaged-settings test, so they are set back to a 2–4 cpm normal band each time.
        NormalPLow = 2 : NormalPHigh = 4 : signal_type = 0 : animal_type = 0
    End Sub

    ''' <summary>Four channels, before(c) cpm for nBefore samples, then after(c) cpm.</summary>
    Private Shared Function Sines(ByVal before As Double(), ByVal after As Double(), ByVal nBefore As Integer, ByVal nAfter As Integer) As Single(,)
        ' Four rows by nBefore + nAfter columns; the meal falls at column nBefore.
        Dim s(3, nBefore + nAfter - 1) As Single
        Dim b = EggFile.Sines(nBefore, before)
        Dim a = EggFile.Sines(nAfter, after)
        For c = 0 To 3
            ' The before-meal sines fill columns 0 to nBefore - 1, and the after-meal sines follow
            ' from column nBefore on. With nBefore = 3000, after(c) starts at column 3000.
            For i = 0 To nBefore - 1 : s(c, i) = b(c, i) : Next
            For i = 0 To nAfter - 1 : s(c, nBefore + i) = a(c, i) : Next
        Next
        Return s
    End Function

    ''' <summary>Reads a recording into the program's signal arrays as the viewer does.</summary>
    Private Shared Sub Read(ByVal samples(,) As Single, ByVal nBefore As Integer)
        ' The Guid makes the temporary file name unique, so the tests never share a file.
        Dim p = Path.Combine(Path.GetTempPath(), "megg-analysis-" & Guid.NewGuid().ToString("N") & ".egg")
        EggFile.Write(p, Patient, "李四", samples, "Version 1.2.0.1", nBefore)
        ' The read result is kept in the program's own flag bViewSigal, and the assertion stops
        ' the test if the file was refused.
        bViewSigal = New clsPublic().Readfile_data(File.OpenRead(p))
        Assert.True(bViewSigal)
        Dim fir As New clsFIR
        ' The filter parameters are read before all channels are filtered, so the filtering uses
        ' the settings on disk.
        Call New clsPublic().ReadFirParameter()
        fir.GetAllChannelFilterSingal()
    End Sub

    ''' <summary>
    ''' Opens the recording as a user does: the patient and the study chosen in the main window,
    ''' the study double-clicked. act runs in the viewer once it shows; what it throws is thrown
    ''' here after the windows close.
    ''' </summary>
    Private Shared Sub View(ByVal samples(,) As Single, ByVal nBefore As Integer, ByVal act As Action(Of frmAcquisition))
        ' The patient and study rows must exist so that the main window's grids have a first row
        ' to select below.
        TestDb.AddPatient(Patient, "李四")
        TestDb.AddStudy(Patient, Study)
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "FileDat"))
        ' The recording is written under FileDat and named by the same study number that was given
        ' to AddStudy.
        EggFile.Write(Path.Combine(Application.StartupPath, "FileDat", Study & ".egg"), Patient, "李四", samples, "Version 1.2.0.1", nBefore)
        Dim failure As Exception = Nothing
        ' BeginInvoke defers act until the viewer's message loop runs, so it sees a shown window.
        ' The exception is caught there because it would otherwise be thrown inside the UI loop
        ' rather than to the test.
        UiDriver.OnForm("frmAcquisition") = Sub(f) f.BeginInvoke(Sub()
                                                                    Try
                                                                        act(CType(f, frmAcquisition))
                                                                    Catch ex As Exception
                                                                        failure = ex
                                                                    End Try
                                                                    ' The viewer is closed whether act succeeded or not,
                                                                    ' so no window stays open after the test.
                                                                    f.Close()
                                                                End Sub)
        Using main As New Form1()
            main.Show()
            ' This selects the single patient and the single study added above.
            main.dgPatient.CurrentCell = main.dgPatient(0, 0)
            main.dgChild.CurrentCell = main.dgChild(0, 0)
            ' OnMouseDoubleClick is not public, so it is invoked by reflection with a left-button,
            ' two-click event at (5, 5), as if the study row were double-clicked.
            main.dgChild.GetType().GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.dgChild, {New MouseEventArgs(MouseButtons.Left, 2, 5, 5, 0)})
        End Using
        ' The viewer's exception is wrapped as the inner exception, so the test failure shows
        ' where it happened.
        If failure IsNot Nothing Then Throw New Exception("in the viewer", failure)
    End Sub

    ''' <summary>Clicks a button that opens a dialog; act runs in the dialog once it shows, then it closes.</summary>
    Friend Shared Sub InDialog(ByVal button As ToolStripItem, ByVal form As String, ByVal act As Action(Of Form))
        Dim failure As Exception = Nothing
        UiDriver.OnForm(form) = Sub(f) f.BeginInvoke(Sub()
                                                         Try
                                                             act(f)
                                                         Catch ex As Exception
                                                             failure = ex
                                                         End Try
                                                         ' act may already have closed or disposed the
                                                         ' dialog, for example by clicking its OK or Close
                                                         ' button, so Close is called only on a live form.
                                                         If Not f.IsDisposed Then f.Close()
                                                     End Sub)
        button.PerformClick()
        ' failure is only checked after PerformClick returns.
        If failure IsNot Nothing Then Throw New Exception("in " & form, failure)
    End Sub

    ''' <summary>运行频谱 in the viewer: the analysis is made, drawn and stored.</summary>
    Friend Shared Sub RunningSpectrum(ByVal viewer As frmAcquisition)
        ' The dialog is kept open for 300 ms of message pumping so that its analysis, drawing and
        ' storing get to run before it is closed.
        InDialog(viewer.tspbtnRundsp, "frmRundsp", Sub(f) UiDriver.Pump(300))
    End Sub

    ''' <summary>
    ''' Finds the strongest bin from index 1 to half the spectrum's length, which skips bin 0 and
    ''' the upper half. It returns that bin's frequency times 60; for example, 0.05 Hz gives 3 cpm.
    ''' Because the comparison is strict, a tie keeps the lower bin.
    ''' </summary>
    Private Shared Function Peak(ByVal ds() As Single, ByVal fs() As Single) As Single
        Dim best = 1
        For i = 1 To ds.Length \ 2 - 1
            If ds(i) > ds(best) Then best = i
        Next
        Return fs(best) * 60
    End Function

    <Fact>
    Public Sub WelchSpectrumPeaksAtEachSinesFrequency()
        ' 18000 samples on each side of the meal, with every channel at the same frequency before
        ' and after.
        Read(Sines({3, 6, 1.5, 4.5}, {3, 6, 1.5, 4.5}, 18000, 18000), 18000)
        Dim expected = {3, 6, 1.5, 4.5}
        For ch = 0 To 3
            Dim data() As Single = Nothing, ds() As Single = Nothing, fs() As Single = Nothing
            Dim mx, mn As Single
            Dim cp As New clsPublic
            ' Index 0 and BeforeEatDataIndex pick out the pre-meal part of channel ch, and the
            ' spectrum is made from those BeforeEatDataIndex samples.
            cp.getAnalysisSignal(pSignal, 0, BeforeEatDataIndex, data, ch)
            cp.GetDspSignal(data, BeforeEatDataIndex, ds, fs, mx, mn)
            Assert.InRange(Peak(ds, fs), expected(ch) - Bin, expected(ch) + Bin)
        Next
    End Sub

    <Fact>
    Public Sub RunningSpectrumClassesThreeAsNormalAndThreeThenSixAsPartlyFast()
        ' Only the second channel changes, from 3 to 6 cpm at the meal, with 3600 samples on each
        ' side.
        Read(Sines({3, 3, 3, 3}, {3, 6, 3, 3}, 3600, 3600), 3600)
        Dim sr() As Single = Nothing, pct() As Single = Nothing, fic() As Single = Nothing
        Dim cp As New clsPublic
        ' The first argument 1 selects the channel that stays at 3 cpm, whose samples all fall in
        ' class 0.
        Assert.Equal(1, cp.GetRundspData2018(1, sr, pct, fic, 0, r_DisplayDataIndex))
        Assert.Equal({100.0F, 0, 0, 0}, pct)

        ' Argument 2 selects the channel that moves to 6 cpm. About half its time falls in class 0
        ' and half in class 2, and none in class 1.
        Assert.Equal(1, cp.GetRundspData2018(2, sr, pct, fic, 0, r_DisplayDataIndex))
        Assert.InRange(pct(0), 30, 70)
        Assert.InRange(pct(2), 30, 70)
        Assert.Equal(0.0F, pct(1))
        Assert.True(fic(2) > 1, "the dominant frequency moves from 3 to 6")
    End Sub

    <Fact>
    Public Sub PeriodogramsOfTheSpectrumWindowsTakeTheWholeSignal()
        ' 10 minutes at 3 cpm, then 50 at 6: the whole recording's dominant frequency is 6.
        Read(Sines({3, 3, 3, 3}, {6, 6, 6, 6}, 6000, 30000), 6000)
        ' The value is read inside the dialog callback, because the form's private field is gone
        ' once the dialog closes.
        Dim maxCpm() As Single = Nothing
        UiDriver.OnForm("frmDsp") = Sub(f) f.BeginInvoke(Sub()
                                                            ' The button handler and _MaxCPM are private, so
                                                            ' they are reached by reflection. The handler runs
                                                            ' the periodogram over the whole recording, where 50
                                                            ' of the 60 minutes are at 6 cpm.
                                                            f.GetType().GetMethod("ToolStripButton2_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
                                                            maxCpm = CType(f.GetType().GetField("_MaxCPM", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Single())
                                                            f.Close()
                                                        End Sub)
        Using f As New frmDsp
            ' ShowDialog runs its own message loop, so the deferred handler runs inside it and the
            ' dialog closes itself.
            f.ShowDialog()
        End Using
        For ch = 0 To 3
            ' The allowed error is 0.03 cpm, far tighter than the 0.234 cpm Bin used for the
            ' spectra.
            Assert.InRange(maxCpm(ch), 6 - 0.03F, 6 + 0.03F)
        Next

        ' The arguments for getPSD_period are the samples, the count 1200, channel 0, the ps
        ' output and the cpm output. Reflection copies ByRef results back into this array, which
        ' is why args(4) can be read after the call.
        Dim args As Object() = {New Single(1199) {}, 1200, 0, Nothing, 0.0F}
        Dim three = EggFile.Sines(1200, 3, 3, 3, 3)
        ' Only channel 0 of the 3 cpm sines is copied into the sample argument.
        For i = 0 To 1199 : CType(args(0), Single())(i) = three(0, i) : Next
        UiDriver.OnForm("frmFFTRun") = Sub(f) f.BeginInvoke(Sub()
                                                               f.GetType().GetMethod("getPSD_period", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, args)
                                                               f.Close()
                                                           End Sub)
        Dim run As New frmFFTRun
        run.Show()
        ' The window is shown without a modal loop, so messages are pumped for 500 ms to let the
        ' deferred call run before args(4) is checked.
        UiDriver.Pump(500)
        Assert.InRange(CSng(args(4)), 3 - 0.03F, 3 + 0.03F)
    End Sub

    <Fact>
    Public Sub DamagedMainFrequencySettingsFallBackToTheStomachAndIntestineBands()
        ' The file's contents are kept so the Finally block can restore them for the tests that
        ' follow.
        Dim ini = Path.Combine(Application.StartupPath, "MedIni", "MainFreParameter")
        Dim keep = File.ReadAllText(ini)
        ' A version line followed by a non-numeric value, so the settings cannot be parsed.
        File.WriteAllText(ini, "V2023.11.17" & vbCrLf & "two" & vbCrLf)
        Try
            Using f As New Form1
                f.SetMainFreParameter()
            End Using
            ' On the damaged file the bands fall back to 2–4 cpm and 9–12 cpm, and the second
            ' normal-wave percentage to 65.
            Assert.Equal({2.0F, 4, 9, 12}, {NormalPLow, NormalPHigh, NormalPLow2, NormalPHigh2})
            Assert.Equal(65.0F, NormalWavePercent2)
        Finally
            File.WriteAllText(ini, keep)
        End Try
    End Sub

    <Fact>
    Public Sub FilterParametersAreSavedAndFilterTheOpenedRecording()
        ' Both parameter files are saved first and written back in Finally, because the dialog
        ' below rewrites them on disk.
        Dim ini = Path.Combine(Application.StartupPath, "MedIni")
        Dim keepFir = File.ReadAllText(Path.Combine(ini, "FirParameter"))
        Dim keepSignal = File.ReadAllText(Path.Combine(ini, "SignalParameter"))
        ' Channel 2 at 60 cpm (1 Hz) lies above the 0.2 Hz low-pass and below a 2 Hz one.
        Dim rms = Function(ch As Integer) As Double
                      ' The RMS is taken over samples 1000 to 2999, 2000 in all, of the signal
                      ' that is showing.
                      Dim sum As Double = 0
                      For i = 1000 To 2999 : sum += pSignal(ch, i) ^ 2 : Next
                      Return Math.Sqrt(sum / 2000)
                  End Function
        Dim before, after As Double, kept As Boolean
        Try
            View(Sines({3, 60, 3, 3}, {3, 60, 3, 3}, 3000, 3000), 3000, Sub(viewer)
                                                                              ' Filtering is switched on before the first
                                                                              ' measurement, so the before value is taken under
                                                                              ' the settings already saved.
                                                                              viewer.滤波ToolStripMenuItem.PerformClick()
                                                                              before = rms(1)
                                                                              InDialog(viewer.参数设置ToolStripMenuItem, "frmFIRParameter", Sub(f)
                                                                                                                                   Dim d = CType(f, frmFIRParameter)
                                                                                                                                   ' Refused values leave the settings as they are.
                                                                                                                                   Dim avg = iAverageMin, meal = BeforeEat, order = m_nFilterOrder, ch5 = d.Ch5.Checked, time = d.txtStartTime.Text
                                                                                                                                   ' 60 is over the limit of 50, so this OK is refused
                                                                                                                                   ' with the first expected message.
                                                                                                                                   d.txtAverageMin.Text = "60"
                                                                                                                                   d.btnOK.PerformClick()
                                                                                                                                   ' The minimum is put back to a valid value so that
                                                                                                                                   ' only the meal time causes the next refusal.
                                                                                                                                   d.txtAverageMin.Text = avg.ToString()
                                                                                                                                   d.txtFirOrder.Text = "40"
                                                                                                                                   d.Ch5.Checked = True
                                                                                                                                   ' A 5-minute start time is under the 10-minute
                                                                                                                                   ' minimum, so this OK is refused even though order
                                                                                                                                   ' 40 and Ch5 are set.
                                                                                                                                   d.txtStartTime.Text = "5"
                                                                                                                                   d.btnOK.PerformClick()
                                                                                                                                   ' After both refusals, neither the minimum average,
                                                                                                                                   ' nor the meal flags, nor the filter order may have
                                                                                                                                   ' changed.
                                                                                                                                   kept = iAverageMin = avg AndAlso BeforeEat.brun = meal.brun AndAlso BeforeEat.bacquisition = meal.bacquisition AndAlso m_nFilterOrder = order
                                                                                                                                   d.Ch5.Checked = ch5
                                                                                                                                   d.txtStartTime.Text = time
                                                                                                                                   ' The checkbox and start time are restored so this
                                                                                                                                   ' last OK is accepted, with order 40 still typed in
                                                                                                                                   ' and the new value 2 entered.
                                                                                                                                   d.txtWl.Text = "2"
                                                                                                                                   d.btnOK.PerformClick()
                                                                                                                               End Sub)
                                                                              ' This measures the same channel again, now filtered
                                                                              ' with the accepted setting of 2.
                                                                              after = rms(1)
                                                                          End Sub)
            ' The saved file holds the 40 and the 2 from the accepted OK.
            Assert.Equal({"1", "3", "40", "2", "0.5"}, File.ReadAllLines(Path.Combine(ini, "FirParameter")))
            ' Only the two refusal messages are picked out, and they must appear in this order.
            Assert.Equal({"最小绝对平均值不能大于50", "餐前采集时间要大于10分钟,请重新输入！"}, UiDriver.Messages.Where(Function(m) m.Contains("不能大于") OrElse m.Contains("大于10分钟")).ToArray())
            Assert.True(kept, "the refused minimum average, meal time and filter order are not kept")
            Assert.True(before < 10, "1 Hz is filtered out below 0.2 Hz: " & before)
            Assert.True(after > 60, "1 Hz passes below 2 Hz: " & after)
        Finally
            File.WriteAllText(Path.Combine(ini, "FirParameter"), keepFir)
            File.WriteAllText(Path.Combine(ini, "SignalParameter"), keepSignal)
        End Try
    End Sub

    <Fact>
    Public Sub RunningSpectrumFindsEachChannelsFrequencyStoresAndReportsIt()
        ' Channel 4 is flat: it is not analysed, and its power ratio is 0.
        Dim report As Form = Nothing
        ' Channels 1 and 2 move up at the meal, from 3 to 3.5 and from 6 to 7 cpm, while channel 3
        ' stays at 1.5.
        View(Sines({3, 6, 1.5, 0}, {3.5, 7, 1.5, 0}, 18000, 18000), 18000, Sub(viewer)
                                                                                   InDialog(viewer.tspbtnRundsp, "frmRundsp", Sub(f)
                                                                                                                                  UiDriver.Pump(300)
                                                                                                                                  ' The report is looked up among the open forms and
                                                                                                                                  ' closed here, because it is opened from inside the
                                                                                                                                  ' running-spectrum dialog.
                                                                                                                                  CType(f, frmRundsp).ToolStripButton4.PerformClick()
                                                                                                                                  report = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) TypeOf x Is frmRundspReport)
                                                                                                                                  If report IsNot Nothing Then report.Close()
                                                                                                                              End Sub)
                                                                               End Sub)
        ' Apart from the file-association notice, no message box may appear during the whole run.
        Assert.Empty(UiDriver.Messages.Where(Function(m) m <> "胃电图检测文件双击打开关联成功！"))
        Assert.NotNull(report)
        Dim before = {3, 6, 1.5}, after = {3.5, 7, 1.5}
        For ch = 0 To 2
            Assert.InRange(BeforeEat_cpm(ch), before(ch) - Bin, before(ch) + Bin)
            Assert.InRange(AfterEat_cpm(ch), after(ch) - Bin, after(ch) + Bin)
        Next
        ' In this grid, the channel that stays at 3 cpm has all 100% in column 0.
        Assert.Equal({"100", "0", "0", "0"}, {myArr(0, 0), myArr(0, 1), myArr(0, 2), myArr(0, 3)})
        ' The 6–7 cpm channel has all 100% in column 2, and the 1.5 cpm channel all 100% in column
        ' 1.
        Assert.Equal("100", myArr(1, 2))
        Assert.Equal("100", myArr(2, 1))
        ' The flat channel gets a power ratio of 0.
        Assert.Equal(0.0F, RP(3))

        ' The analysis row stored under the study number has to match the values computed above.
        Dim row = TestDb.Rows("select * from AnalyseData where 操作编号=?", Study)(0)
        Assert.Equal("100", row("NormalB1"))
        Assert.Equal("100", row("TahcyA2"))
        ' The stored dominant frequency is the program's own value turned to text, not a rounded
        ' copy.
        Assert.Equal(CStr(AfterEat_cpm(1)), row("DFA2"))
        ' Exactly one picture row is stored for the study.
        Assert.Equal(1, TestDb.Rows("select 操作编号 from picture where 操作编号=?", Study).Count)
    End Sub

    <Fact>
    Public Sub PeriodogramWindowShowsTheStoredDominantFrequencies()
        Dim shown As Boolean
        Dim analysed() As Single = Nothing
        View(Sines({3, 6, 1.5, 4.5}, {3.5, 7, 1.5, 4}, 18000, 18000), 18000, Sub(viewer)
                                                                                     RunningSpectrum(viewer)
                                                                                     ' A copy is taken before clearing, because
                                                                                     ' Array.Clear zeroes this same array. The copy is
                                                                                     ' what the periodogram window must put back.
                                                                                     analysed = CType(BeforeEat_cpm.Clone(), Single())
                                                                                     Array.Clear(BeforeEat_cpm, 0, 4)
                                                                                     InDialog(viewer.tspbtnDsp, "frmDsp", Sub(f)
                                                                                                                              UiDriver.Pump(300)
                                                                                                                              shown = True
                                                                                                                          End Sub)
                                                                                 End Sub)
        Assert.True(shown)
        ' The window must refill BeforeEat_cpm with the stored values, not recompute or leave them
        ' cleared.
        Assert.Equal(analysed, BeforeEat_cpm)
        Assert.InRange(BeforeEat_cpm(3), 4.5 - Bin, 4.5 + Bin)
    End Sub

    <Fact>
    Public Sub ConclusionNamesTheRhythmAndIsSaved()
        Dim text As String = ""
        ' All channels at 6 cpm before the meal (fast), at 3 after it (normal).
        View(Sines({6, 6, 6, 6}, {3, 3, 3, 3}, 18000, 18000), 18000, Sub(viewer)
                                                                             RunningSpectrum(viewer)
                                                                             InDialog(viewer.tsbShowConclusion, "frmExamineConclusion", Sub(f)
                                                                                                                                            Dim c = CType(f, frmExamineConclusion)
                                                                                                                                            text = c.rtbDiagnose_result.Text
                                                                                                                                            c.Update.PerformClick()
                                                                                                                                        End Sub)
                                                                         End Sub)
        ' Fast sines before the meal give 0% normal rhythm, reported as abnormal (fast). The 3 cpm
        ' sines after the meal give 100%, reported as normal.
        Assert.Contains("餐前" & vbLf & "    整体胃胃电正常节律百分比为0%（参考值≥65%），表现为异常（胃动过速）。", text)
        Assert.Contains("餐后" & vbLf & "    整体胃胃电正常节律百分比为100%（参考值≥65%），表现为正常。", text)
        Assert.Contains("数据保存成功！", UiDriver.Messages)
        ' The saved diagnosis must equal the text shown in the dialog.
        Assert.Equal(text, TestDb.Rows("select 诊断结果 from DiagnoseReport where 操作编号=?", Study)(0)(0))
    End Sub

    <Fact>
    Public Sub DominantFrequencyPanelTurnsOnAndOffAndFindsEachChannel()
        Dim shownAtStart, hidden, timerOff, shownAgain As Boolean
        Dim cpm(3) As Single
        View(Sines({3, 6, 1.5, 4.5}, {3, 6, 1.5, 4.5}, 3000, 3000), 3000, Sub(viewer)
                                                                                  shownAtStart = viewer.Panel2.Visible
                                                                                  viewer.tspbtnMaindsp.PerformClick()
                                                                                  hidden = Not viewer.Panel2.Visible
                                                                                  timerOff = Not viewer.Timer_psd.Enabled
                                                                                  viewer.tspbtnMaindsp.PerformClick()
                                                                                  ' And evaluates both sides, so the panel and the
                                                                                  ' timer must both be on again.
                                                                                  shownAgain = viewer.Panel2.Visible And viewer.Timer_psd.Enabled
                                                                                  For ch = 0 To 3
                                                                                      Dim x(1199) As Single
                                                                                      ' Each channel's first 1200 displayed samples are
                                                                                      ' passed straight to the viewer's getPSD_period.
                                                                                      For i = 0 To 1199 : x(i) = r_DisplayData(ch, i) : Next
                                                                                      Dim ps() As Single = Nothing
                                                                                      viewer.getPSD_period(x, 1200, ch, ps, cpm(ch))
                                                                                  Next
                                                                              End Sub)
        Assert.True(shownAtStart And hidden And timerOff And shownAgain)
        Dim expected = {3, 6, 1.5, 4.5}
        For ch = 0 To 3
            Assert.InRange(cpm(ch), expected(ch) - 0.03F, expected(ch) + 0.03F)
        Next
    End Sub
End Class
