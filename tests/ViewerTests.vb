Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports MEGG_4

''' <summary>
''' The recording viewer (frmAcquisition opened on a file) as the main window opens it, and the
''' edits it offers: select a region, export or delete it, the meal mark, save as.
''' </summary>
Public Class ViewerTests
    ''' <summary>
    ''' Recordings written by NewStudy go here, and a study row's 数据路径 holds a path relative to this
    ''' folder. The merge test below reads its file back with Path.Combine(FileDat, path).
    ''' TestDb.Fresh deletes only the database, so files from earlier tests stay in this folder.
    ''' </summary>
    Private Shared ReadOnly FileDat As String = Path.Combine(Application.StartupPath, "FileDat")

    Public Sub New()
        ' xUnit creates a new instance of the class for each test. Each test therefore starts from
        ' a newly created database and from UiDriver queues, message list and form handlers
        ' cleared by Start.
        TestDb.Fresh()
        UiDriver.Start()
    End Sub

    ''' <summary>A patient with one study whose recording lies in FileDat; returns the patient number.</summary>
    Private Function NewStudy(ByVal samples(,) As Single, ByVal beforeMeal As Integer) As String
        ' The patient number is "V" plus the first 8 hex digits of a new GUID, for example
        ' "V3f9a0c12". This keeps the file name unique even though FileDat keeps files from
        ' earlier tests.
        Dim id = "V" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim fileName = id & "-张三-20261201-1.egg"
        Directory.CreateDirectory(FileDat)
        ' The last argument is the before-meal sample count. DoubleClickOnAStudyShowsItsRecording
        ' reads it back as BeforeEatDataIndex (1800).
        EggFile.Write(Path.Combine(FileDat, fileName), id, "张三", samples, "Version 1.3.0.3", beforeMeal)
        TestDb.AddPatient(id, "张三")
        ' Doctor and operator are left empty, unlike TestDb.AddStudy. The study's 操作编号 is id &
        ' "-1", and 数据路径 holds only the file name, so the program resolves it under FileDat.
        TestDb.Exec("insert into study (病人编号,操作编号,操作类型,数据路径,医生,操作者,日期,分析,打印) values(?,?,'胃电图检测',?,'','','2026-12-01','否','否')", id, id & "-1", fileName)
        Return id
    End Function

    ''' <summary>Column 0 of each row a query gives, as text.</summary>
    Private Shared Function Rows(ByVal sql As String, ByVal ParamArray values() As Object) As String()
        ' Each value becomes a string, so the results can be compared with plain string arrays in
        ' Assert.Equal.
        Return TestDb.Rows(sql, values).Cast(Of Data.DataRow)().Select(Function(r) r(0).ToString()).ToArray()
    End Function

    ''' <summary>Shows the main window and, when id is given, selects that patient's first study.</summary>
    Private Function MainWindow(Optional ByVal id As String = Nothing) As Form1
        ' Form1 as the program's default instance, which its other windows refer to.
        Dim f = Global.MEGG_4.My.MyProject.Forms.Form1
        ' The folder is created here as well, so it exists before the window shows even in tests
        ' that write no study with NewStudy.
        Directory.CreateDirectory(FileDat)
        ' Show, not ShowDialog, so the test goes on while the main window stays open.
        f.Show()
        If id IsNot Nothing Then
            ' This scans column 0 of the patient grid and makes the row whose value equals id
            ' current. If no row matches, the current cell is left unchanged.
            For i = 0 To f.dgPatient.RowCount - 1
                If f.dgPatient(0, i).Value.ToString() = id Then f.dgPatient.CurrentCell = f.dgPatient(0, i)
            Next
            ' This requires that selecting the patient has filled dgChild with at least one study
            ' row. Otherwise the indexer throws for row 0.
            f.dgChild.CurrentCell = f.dgChild(0, 0)
        End If
        Return f
    End Function

    ''' <summary>Opens the study's recording with 浏览数据 and runs check in the viewer.</summary>
    Private Sub Browse(ByVal id As String, ByVal check As Action(Of frmAcquisition))
        Dim f = MainWindow(id)
        ' The viewer's open button is passed as the open action. InViewer runs check in the viewer
        ' that this button shows.
        InViewer(AddressOf f.tspbtnOpen.PerformClick, check)
        ' The main window is closed only after InViewer returns, which is after the viewer has
        ' closed.
        f.Close()
    End Sub

    ''' <summary>
    ''' Runs open, and check in the viewer that open shows once the viewer has loaded (no message box
    ''' or file dialog of its Load is left), then closes the viewer. The check runs from the viewer's
    ''' own message loop, so the dialogs it opens are answered; what it throws is thrown here.
    ''' </summary>
    Private Shared Sub InViewer(ByVal open As Action, ByVal check As Action(Of frmAcquisition))
        ' The closures below set this variable on the viewer's message loop. It is read only after
        ' open returns, which is after the viewer has closed.
        Dim failure As Exception = Nothing
        ' UiDriver runs this handler once, when a visible form of type frmAcquisition first
        ' appears. It runs through BeginInvoke, with the viewer as its argument.
        UiDriver.OnForm("frmAcquisition") = Sub(v)
                                                ' The viewer's Load may still show message boxes or
                                                ' file dialogs. This timer polls every 100 ms and
                                                ' holds the check back until none is visible.
                                                Dim wait As New Timer With {.Interval = 100}
                                                AddHandler wait.Tick, Sub()
                                                                          ' MessageBoxForm and DialogForm are the type names
                                                                          ' UiDriver answers. While one is visible, this tick
                                                                          ' returns and the next tick tries again.
                                                                          If Application.OpenForms.Cast(Of Form)().Any(Function(x) x.Visible AndAlso (x.GetType().Name = "MessageBoxForm" OrElse x.GetType().Name = "DialogForm")) Then Return
                                                                          ' The timer is disposed before the check is queued,
                                                                          ' so the check runs only once.
                                                                          wait.Dispose()
                                                                          ' The check is queued on the viewer's message loop
                                                                          ' instead of running inside this Tick handler. The
                                                                          ' handler then returns at once.
                                                                          v.BeginInvoke(New MethodInvoker(Sub()
                                                                                                              Try
                                                                                                                  ' The viewer's own timers and repaints get 300 ms to
                                                                                                                  ' run before anything is asserted.
                                                                                                                  UiDriver.Pump(300)
                                                                                                                  check(CType(v, frmAcquisition))
                                                                                                              Catch ex As Exception
                                                                                                                  ' An exception thrown on the message loop would not
                                                                                                                  ' reach the test method. It is kept here and thrown
                                                                                                                  ' again after open returns.
                                                                                                                  failure = ex
                                                                                                              Finally
                                                                                                                  ' Closing the viewer in every case is what lets open
                                                                                                                  ' return. If the check failed without this, the test
                                                                                                                  ' would wait on the viewer forever.
                                                                                                                  v.Close()
                                                                                                              End Try
                                                                                                          End Sub))
                                                                      End Sub
                                                wait.Start()
                                            End Sub
        open()
        ' The viewer's failure is wrapped so its message and inner exception reach the test
        ' runner.
        If failure IsNot Nothing Then Throw New Exception("in the viewer: " & failure.Message, failure)
    End Sub

    Private Shared Sub Mouse(ByVal v As frmAcquisition, ByVal handler As String, ByVal button As MouseButtons, ByVal x As Integer, ByVal y As Integer)
        ' The protected Control.OnMouseDown, OnMouseMove or OnMouseUp is invoked by name through
        ' reflection. This raises the PictureBox's mouse event as real input would, with one click
        ' and a wheel delta of 0.
        GetType(Control).GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(v.PictureBox1, {New MouseEventArgs(button, 1, x, y, 0)})
        ' Each mouse step is followed by 200 ms of message pumping, so the viewer's handlers,
        ' repaints and timers settle before the next step.
        UiDriver.Pump(200)
    End Sub

    ''' <summary>Drags a selection from x1 (through via, when given) to x2 with 选择波形 and picks it for the context menu.</summary>
    Private Shared Sub SelectRegion(ByVal v As frmAcquisition, ByVal x1 As Integer, ByVal x2 As Integer, Optional ByVal via As Integer = -1)
        ' The 选择波形 button puts the viewer into selection mode before the drag.
        v.tspbtnSelect.PerformClick()
        ' A move with no button pressed first places the pointer at x1, as a real pointer would be
        ' before pressing.
        Mouse(v, "OnMouseMove", MouseButtons.None, x1, 100)
        Mouse(v, "OnMouseDown", MouseButtons.Left, x1, 100)
        ' With via given, the drag first passes through that x.
        ' ExportedRegionReopensWithExactlyTheSelectedSamples uses via 100, left of its start 200.
        If via >= 0 Then Mouse(v, "OnMouseMove", MouseButtons.Left, via, 100)
        Mouse(v, "OnMouseMove", MouseButtons.Left, x2, 100)
        Mouse(v, "OnMouseUp", MouseButtons.Left, x2, 100)
        ' A click at the middle of the selection is used to pick it. With the integer division,
        ' 300 and 700 give 500, and 200 and 1000 give 600.
        Mouse(v, "OnMouseDown", MouseButtons.Left, (x1 + x2) \ 2, 100)
        Mouse(v, "OnMouseUp", MouseButtons.Left, (x1 + x2) \ 2, 100)
    End Sub

    Private Shared Function Read(ByVal file As String) As Boolean
        ' Readfile_data fills the program's shared recording state, such as r_DisplayData,
        ' r_DisplayDataIndex, BeforeEatDataIndex and AfterEatDataIndex. The assertions after each
        ' Read inspect that state.
        Return New clsPublic().Readfile_data(New FileStream(file, FileMode.Open))
    End Function

    <Fact>
    Public Sub DoubleClickOnAStudyShowsItsRecording()
        ' 3000 samples in four channels. The loops below index channels 0 to 3 and samples 0 to
        ' 2999.
        Dim samples = EggFile.Sines(3000, 3, 4, 5, 6)
        Dim id = NewStudy(samples, 1800)
        Dim held(,) As Single = Nothing
        Dim f = MainWindow(id)
        ' The double click calls DataGridView's protected OnMouseDoubleClick on dgChild through
        ' reflection, with a click count of 2 at (60, 30).
        Dim click As Action = Sub() GetType(DataGridView).GetMethod("OnMouseDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f.dgChild, {New MouseEventArgs(MouseButtons.Left, 2, 60, 30, 0)})
        InViewer(click, Sub(v)
                            Assert.True(bViewSigal)
                            Assert.True(v.BtPlay.Enabled)
                            Assert.Equal("| 病人编号：" & id & "  病人姓名：张三", v.PatientInformation.Text)
                            Assert.Equal(3000, r_DisplayDataIndex)
                            Assert.Equal(1800, BeforeEatDataIndex)
                            ' The count of channel rectangles with positive height is the number
                            ' of channels drawn. Here all four are drawn.
                            Assert.Equal(4, CType(Field(v, "chan_rect"), Drawing.Rectangle()).Count(Function(r) r.Height > 0))
                            ' Clone copies the Single array, so the later comparison sees the
                            ' samples as they were in the viewer. Changes the program makes to
                            ' r_DisplayData afterwards do not affect the copy.
                            held = CType(r_DisplayData.Clone(), Single(,))
                        End Sub)
        f.Close()
        Assert.NotNull(held)
        ' Every one of the 3000 × 4 samples must come back unchanged through the file and the
        ' viewer.
        For i = 0 To 2999
            For c = 0 To 3
                Assert.Equal(samples(c, i), held(c, i))
            Next
        Next
        ' The file-association message is the only message box allowed. Any other message shown
        ' during the double click fails the test.
        Assert.Empty(UiDriver.Messages.Where(Function(m) m <> "胃电图检测文件双击打开关联成功！"))
    End Sub

    Private Shared Function Field(ByVal v As frmAcquisition, ByVal name As String) As Object
        ' GetField returns Nothing for a name that is not a private instance field of
        ' frmAcquisition. GetValue then throws, so a wrong name fails loudly.
        Return GetType(frmAcquisition).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(v)
    End Function

    Private Shared Function NewDir() As String
        ' A new temporary folder per call keeps the outside recordings apart from FileDat and from
        ' one another.
        Dim d = Path.Combine(Path.GetTempPath(), "megg-view-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>运行谱, then 检查结论 → 确定, in the viewer.</summary>
    Private Shared Sub AnalyseAndConclude(ByVal v As frmAcquisition)
        AnalysisTests.RunningSpectrum(v)
        ' InDialog opens frmExamineConclusion from tsbShowConclusion, and the handler presses its
        ' Update button.
        AnalysisTests.InDialog(v.tsbShowConclusion, "frmExamineConclusion", Sub(c) CType(c, frmExamineConclusion).Update.PerformClick())
    End Sub

    <Fact>
    Public Sub FileOpenShowsAnOutsideRecordingUnderATemporaryPatient()
        ' No patient has been chosen in the main window since the start.
        p_BirthYear = Nothing
        ' A "W" prefix with a GUID fragment gives an unused patient number. The patient is never
        ' added to the database by the test itself.
        Dim id = "W" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim name = id & "-李四-20261201-7.egg"
        ' The file lies outside FileDat, which is what makes it an outside recording.
        Dim outside = Path.Combine(NewDir(), name)
        Dim samples = EggFile.Sines(6000, 3, 3, 6, 6)
        EggFile.Write(outside, id, "李四", samples, "Version 1.2.0.1", 3000)
        Dim held As Single = 0
        Dim reported = False
        Dim f = MainWindow()
        ' The queued path answers the open dialog that tspOpen shows. With nothing queued,
        ' UiDriver would cancel the dialog.
        UiDriver.Files.Enqueue(outside)
        InViewer(AddressOf f.tspOpen.PerformClick, Sub(v)
                                                       Assert.True(OpenExternalFile)
                                                       Assert.Equal(6000, r_DisplayDataIndex)
                                                       held = r_DisplayData(2, 700)
                                                       AnalyseAndConclude(v)
                                                       ' The report handler is registered before the print
                                                       ' menu is clicked, so it is in place when
                                                       ' frmDataAnalyseReport appears.
                                                       ReportTests.AfterShown("frmDataAnalyseReport", Sub(r)
                                                                                                          reported = True
                                                                                                          r.Close()
                                                                                                      End Sub)
                                                       v.打印报告ToolStripMenuItem.PerformClick()
                                                   End Sub)
        f.Close()
        Assert.True(reported)
        Assert.Equal(samples(2, 700), held)
        ' This message is the program's notice that it added the unknown patient itself.
        Assert.Contains("系统数据库中没有该病人信息，系统已自动添加该病人信息!", UiDriver.Messages)
        ' The single-element array means exactly one study exists for patient "temp-" & id. Its
        ' path is relative to FileDat, under TEMP.
        Assert.Equal({"TEMP\" & name}, Rows("select 数据路径 from study where 病人编号=?", "temp-" & id))
        ' The recording has been copied to FileDat\TEMP under its own file name.
        Assert.True(File.Exists(Path.Combine(FileDat, "TEMP", name)))
    End Sub

    <Fact>
    Public Sub OpenButtonOfTheViewerShowsAnotherRecording()
        Dim id = NewStudy(EggFile.Sines(1500, 3, 3, 3, 3), 1500)
        Dim other = Path.Combine(NewDir(), "other.egg")
        Dim samples = EggFile.Sines(6000, 4, 5, 6, 7)
        ' The other file belongs to patient "X" & id, so it does not match the study being
        ' browsed.
        EggFile.Write(other, "X" & id, "王五", samples, "Version 1.2.0.1", 3000)
        Dim held(3) As Single
        Browse(id, Sub(v)
                       ' The path is queued before the click, since the dialog opens inside
                       ' PerformClick.
                       UiDriver.Files.Enqueue(other)
                       v.tspbtnOpen.PerformClick()
                       UiDriver.Pump(300)
                       Assert.True(bViewSigal)
                       Assert.Equal(6000, r_DisplayDataIndex)
                       Assert.Equal("| 文件路径：" & other, v.EggFilePath.Text)
                       ' The last sample of each channel, index 5999 of 6000, shows the whole
                       ' second recording was loaded.
                       For c = 0 To 3 : held(c) = r_DisplayData(c, 5999) : Next
                       AnalyseAndConclude(v)
                   End Sub)
        For c = 0 To 3
            Assert.Equal(samples(c, 5999), held(c))
        Next
        ' The conclusion is stored under the study the opened file is listed as.
        Assert.Equal(Rows("select 操作编号 from study where 病人编号=?", "temp-X" & id), Rows("select 操作编号 from DiagnoseReport"))
    End Sub

    <Fact>
    Public Sub ExportedRegionReopensWithExactlyTheSelectedSamples()
        Dim samples = EggFile.Sines(6000, 3, 4, 5, 6)
        ' The before-meal count equals the length, so the whole recording is before the meal.
        Dim id = NewStudy(samples, 6000)
        Dim exported = Path.Combine(NewDir(), "part.egg")
        Dim first, last As Integer
        Browse(id, Sub(v)
                       ' NumericX is set before dragging. The check that last - first exceeds 1200
                       ' relies on this 900-pixel drag (from 100 to 1000) covering more than 1200
                       ' samples.
                       v.NumericX.Value = 3000
                       SelectRegion(v, 200, 1000, via:=100)
                       first = DeleteSingalStartPosition : last = DeleteSingalEndPosition
                       ' After the drag went left of its start through via, the start position
                       ' must still agree with its copy DeleteSingalStartPositionCopy.
                       Assert.Equal(DeleteSingalStartPositionCopy, first)
                       UiDriver.Files.Enqueue(exported)
                       ' The export menu shows a save dialog, which is answered with the queued
                       ' path.
                       v.数据导出ToolStripMenuItem2.PerformClick()
                   End Sub)
        Assert.Contains("文件保存成功！", UiDriver.Messages)
        Assert.True(last - first > 1200)
        Assert.True(Read(exported))
        ' The exported recording holds exactly the selected span, last - first samples. Sample i
        ' of it equals original sample first + i, checked below for all four channels.
        Assert.Equal(last - first, r_DisplayDataIndex)
        For i = 0 To r_DisplayDataIndex - 1
            For c = 0 To 3
                Assert.Equal(samples(c, first + i), r_DisplayData(c, i))
            Next
        Next
    End Sub

    <Fact>
    Public Sub DeletedRegionIsGoneAfterSaveAsAndReopen()
        Dim samples = EggFile.Sines(6000, 3, 4, 5, 6)
        Dim id = NewStudy(samples, 2000)
        Dim saved = Path.Combine(NewDir(), "cut.egg")
        Dim first, n As Integer
        Browse(id, Sub(v)
                       SelectRegion(v, 300, 700)
                       ' The start and the count of selected samples are captured before the
                       ' deletion changes the shared state.
                       first = DeleteSingalStartPosition : n = DeleteSingalNumber
                       v.数据删除ToolStripMenuItem.PerformClick()
                       Assert.Equal(6000 - n, r_DisplayDataIndex)
                       ' After a deletion the region's context menu is removed from the picture
                       ' box.
                       Assert.Null(v.PictureBox1.ContextMenuStrip)
                       UiDriver.Files.Enqueue(saved) : v.tspbtnSave.PerformClick()
                   End Sub)
        Assert.True(n > 0)
        Assert.True(Read(saved))
        Assert.Equal(6000 - n, r_DisplayDataIndex)
        ' The before-meal and after-meal counts must still add up to the shortened length. With
        ' AfterEatDataIndex kept at 6000 - 2000 = 4000, BeforeEatDataIndex is 2000 - n.
        Assert.Equal(6000 - n, BeforeEatDataIndex + AfterEatDataIndex)
        Assert.Equal(4000, AfterEatDataIndex)
        For i = 0 To r_DisplayDataIndex - 1
            ' Channel 1 is compared sample by sample. Indexes before first map to themselves, and
            ' later ones skip the n deleted samples, so i maps to i + n.
            Assert.Equal(samples(1, If(i < first, i, i + n)), r_DisplayData(1, i))
        Next
    End Sub

    <Fact>
    Public Sub SavingOverALongerRecordingLeavesNoTail()
        Dim dir = NewDir()
        Dim opened = Path.Combine(dir, "opened.egg")
        Dim over = Path.Combine(dir, "over.egg")
        Dim fresh = Path.Combine(dir, "fresh.egg")
        EggFile.Write(opened, "T1", "张三", EggFile.Sines(1500, 3, 3, 3, 3), "Version 1.3.0.3")
        EggFile.Write(over, "T1", "张三", EggFile.Sines(9000, 3, 3, 3, 3), "Version 1.3.0.3")
        ' The 1500-sample recording becomes the program's current data, which SaveFile writes out.
        Assert.True(Read(opened))
        Dim saver As New clsPublic
        ' A save to a new path gives the reference bytes for a 1500-sample file.
        saver.SaveFile(fresh, False)
        ' Saving the same data over the 9000-sample file must give identical bytes. This holds
        ' only if the old file's longer content is cut off.
        saver.SaveFile(over, False)
        Assert.Equal(File.ReadAllBytes(fresh), File.ReadAllBytes(over))
        Assert.True(Read(over))
        Assert.Equal(1500, r_DisplayDataIndex)
    End Sub

    <Fact>
    Public Sub MealMarkInsertedThenBeforeMealDataDeleted()
        Dim samples = EggFile.Sines(5000, 3, 4, 5, 6)
        ' The before-meal count equals the length, and the insert menu then shows the "no meal
        ' mark found" question. UiDriver answers it with Yes.
        Dim id = NewStudy(samples, 5000)
        Dim saved = Path.Combine(NewDir(), "meal.egg")
        Dim mark As Integer
        Browse(id, Sub(v)
                       ' OnMouseEnter is raised first, as it would be when the pointer enters the
                       ' picture, before the insert-mark mode is chosen.
                       GetType(Control).GetMethod("OnMouseEnter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(v.PictureBox1, {EventArgs.Empty})
                       v.tspMenuInsertFoodmark.PerformClick()
                       Mouse(v, "OnMouseMove", MouseButtons.None, 500, 100)
                       ' A left press at x = 500 places the mark. The resulting sample index must
                       ' lie between 100 and 400.
                       Mouse(v, "OnMouseDown", MouseButtons.Left, 500, 100)
                       mark = BeforeEatDataIndex
                       Assert.Equal(5000 - mark, AfterEatDataIndex)
                       ' Deleting the data before the mark must leave 5000 - mark samples.
                       v.tspMenuDeleteBefore.PerformClick()
                       Assert.Equal(5000 - mark, r_DisplayDataIndex)
                       UiDriver.Files.Enqueue(saved) : v.tspbtnSave.PerformClick()
                   End Sub)
        Assert.Contains("未发现用餐标记，请确定在此处插入用餐标记吗？", UiDriver.Messages)
        Assert.InRange(mark, 100, 400)
        Assert.True(Read(saved))
        Assert.Equal(5000 - mark, r_DisplayDataIndex)
        Assert.Equal(0, BeforeEatDataIndex)
        For c = 0 To 3
            ' After the deletion, the reopened file starts at the marked sample and ends at the
            ' original last sample, 4999.
            Assert.Equal(samples(c, mark), r_DisplayData(c, 0))
            Assert.Equal(samples(c, 4999), r_DisplayData(c, r_DisplayDataIndex - 1))
        Next
    End Sub

    <Fact>
    Public Sub ZeroLineDragYScaleAndPlayMoveTheView()
        Dim id = NewStudy(EggFile.Sines(5000, 3, 4, 5, 6), 5000)
        Browse(id, Sub(v)
                       GetType(Control).GetMethod("OnMouseEnter", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(v.PictureBox1, {EventArgs.Empty})
                       UiDriver.Pump(300)
                       ' ScaleZeroPos, chan_rect and chan_h are private fields of the viewer, read
                       ' through Field.
                       Dim zero = CType(Field(v, "ScaleZeroPos"), Integer())
                       Dim rows = CType(Field(v, "chan_rect"), Drawing.Rectangle())
                       Dim h = CSng(Field(v, "chan_h"))
                       Assert.Equal(50, rows(1).Width)
                       ' Channel 1's zero line sits at 1.5 channel heights. For example, with h =
                       ' 100 it is at y = 150.
                       Assert.Equal(CInt(h * 1.5), zero(1))
                       Mouse(v, "OnMouseMove", MouseButtons.None, 60, zero(1))
                       Mouse(v, "OnMouseDown", MouseButtons.Left, 60, zero(1))
                       ' Dragging the zero line down 20 pixels must move it by exactly 20, to 1.5h
                       ' + 20.
                       Mouse(v, "OnMouseMove", MouseButtons.Left, 60, zero(1) + 20)
                       Mouse(v, "OnMouseUp", MouseButtons.Left, 60, zero(1) + 20)
                       Assert.Equal(CInt(h * 1.5) + 20, CType(Field(v, "ScaleZeroPos"), Integer())(1))

                       v.NumericY.Value = 1000
                       UiDriver.Pump(300)
                       ' With NumericY at 1000, ampY(0) becomes chan_h divided by 1000.
                       Assert.Equal(h / 1000, CType(Field(v, "ampY"), Single())(0))

                       v.TBSpeed.Value = 6
                       v.BtPlay.PerformClick()
                       ' Playback runs for 600 ms at speed 6. The start index must then be at
                       ' least 6 × 3 = 18, with the scroll bar at that same position.
                       UiDriver.Pump(600)
                       v.BtPlay.PerformClick()
                       Assert.True(r_dataStart >= 6 * 3)
                       Assert.Equal(r_dataStart, v.HScrollBar1.Value)
                   End Sub)
    End Sub

    <Fact>
    Public Sub PatientAddedFromTheViewerIsListedInTheMainWindow()
        Dim id = NewStudy(EggFile.Sines(1500, 3, 3, 3, 3), 1500)
        Dim f = MainWindow(id)
        ' The add-patient window is filled in order: 新增 first, then the fields, then save, then
        ' close.
        UiDriver.OnForm("frmPatient") = Sub(p)
                                            Dim patient = CType(p, frmPatient)
                                            patient.btnAdd.PerformClick()
                                            patient.txtID.Text = "N001"
                                            patient.txtName.Text = "钱七"
                                            patient.cmbGender.Text = "女"
                                            patient.btnSave.PerformClick()
                                            patient.btnClose.PerformClick()
                                        End Sub
        InViewer(AddressOf f.tspbtnOpen.PerformClick, Sub(v)
                                                          SelectRegion(v, 300, 700)
                                                          v.tspAddPatient.PerformClick()
                                                          ' AppendPatient is set while the viewer's
                                                          ' add-patient action is in progress. After the
                                                          ' viewer closes it must be False again.
                                                          Assert.True(AppendPatient)
                                                      End Sub)
        ' The patient grid is read after the viewer has closed and before the main window closes.
        ' The added patient must appear in it.
        Dim listed = Enumerable.Range(0, f.dgPatient.RowCount).Select(Function(i) f.dgPatient(0, i).Value.ToString()).ToArray()
        f.Close()
        Assert.Contains("N001", listed)
        Assert.False(AppendPatient)
    End Sub

    ''' <summary>How many of the live dominant-frequency chart's rows show black text where the row's CPM text stands.</summary>
    Private Shared Function CpmTextRows(ByVal v As frmAcquisition, ByVal shown As Integer) As Integer
        Dim bmp = CType(Field(v, "gdsp_bmp"), Drawing.Bitmap)
        ' The chart height, less 30 pixels and the scroll bar's height, is split evenly among the
        ' shown rows. For example, a height of 430 with a 20-pixel scroll bar and 2 rows gives 190
        ' per row.
        Dim rowH = (bmp.Height - 30 - v.HScrollBar1.Height) \ shown
        Dim found = 0
        For row = 0 To shown - 1
            Dim dark = False
            ' This searches a band 48 to 66 pixels below each row's top, clipped to the bitmap,
            ' across x 50 to 150. A pixel counts as text when R, G and B are all below 90.
            For y = row * rowH + 48 To Math.Min(row * rowH + 66, bmp.Height - 1)
                For x = 50 To 150
                    Dim p = bmp.GetPixel(x, y)
                    If p.R < 90 AndAlso p.G < 90 AndAlso p.B < 90 Then dark = True
                Next
            Next
            If dark Then found += 1
        Next
        Return found
    End Function

    <Fact>
    Public Sub ChannelsChosenInSystemSetupAreRecordedAndAnalysedAfterARestart()
        Dim setup = Path.Combine(Application.StartupPath, "MedIni", "SysSetup")
        ' The setup file is kept as text and written back in Finally, so the unchecked channels do
        ' not affect later tests.
        Dim kept = File.ReadAllText(setup)
        ' The EGG_DEVICE variable is set before the device is linked again.
        Environment.SetEnvironmentVariable("EGG_DEVICE", "3,3,6,6")
        If FT_Handle <> 0 Then FT_Close(FT_Handle)
        ' Any open device handle is closed and the link state cleared, so the next main window
        ' links anew.
        FT_Handle = 0 : LinkDeviceOK = False
        Try
            Dim f = MainWindow()
            UiDriver.OnForm("frmSysSetup") = Sub(d)
                                                 Dim s1 = CType(d, frmSysSetup)
                                                 ' Channels 2 and 4 are unchecked, and OK stores the
                                                 ' choice.
                                                 s1.ckbChannel2.Checked = False
                                                 s1.ckbChannel4.Checked = False
                                                 s1.btnOK.PerformClick()
                                             End Sub
            f.系统设置ToolStripMenuItem.PerformClick()
            f.Close()
            ' Disposing the default instance makes My.Forms.Form1 create a new main window on the
            ' next access, as after a restart.
            f.Dispose()

            ' A restart: nothing of the first run is held in memory.
            bChannelSelectedSample = New Boolean(3) {}
            TestDb.AddPatient("S001", "孙八")
            ' A doctor and an operator row are added alongside the patient, in one multi-row
            ' insert.
            TestDb.Exec("insert into person (医生编号,医生姓名,职务,联系方式,住址,工作单位,备注) values('D001','李医生','医师','1','','',''),('D002','王操作','操作者','2','','','')")
            f = MainWindow()
            ' The channel choice must be read back from the setup file, because the in-memory
            ' flags were cleared just before.
            Assert.Equal({True, False, True, False}, bChannelSelectedSample)
            f.dgPatient.CurrentCell = f.dgPatient(0, 0)
            Dim rows = 0, cpmRows = 0
            UiDriver.OnForm("frmAcquisition") = Sub(a)
                                                    Dim acq = CType(a, frmAcquisition)
                                                    acq.tspbtnStart.PerformClick()
                                                    ' Recording runs for 125 s, past the two minutes
                                                    ' below which the program refuses recordings. Then
                                                    ' the channel rows and the dominant-frequency text
                                                    ' rows are counted and acquisition is stopped.
                                                    Dim stopAt As New Timer With {.Interval = 125000}
                                                    AddHandler stopAt.Tick, Sub()
                                                                                stopAt.Dispose()
                                                                                rows = CType(Field(acq, "chan_rect"), Drawing.Rectangle()).Count(Function(r) r.Height > 0)
                                                                                cpmRows = CpmTextRows(acq, 2)
                                                                                acq.tspbtnStop.PerformClick()
                                                                                acq.Close()
                                                                            End Sub
                                                    stopAt.Start()
                                                End Sub
            ' PerformClick returns only after the acquisition window has closed, so rows and
            ' cpmRows are set by then.
            f.tspbtnAcquisition.PerformClick()
            Assert.Equal(2, rows)
            Assert.Equal(2, cpmRows)
            Assert.Contains("采集完成！", UiDriver.Messages)

            ' The recording, opened again, holds and shows channels 1 and 3, the ones the analysis takes.
            bChannelSelectedSample = New Boolean(3) {True, True, True, True}
            ' The new recording is the first study of the selected patient.
            f.dgChild.CurrentCell = f.dgChild(0, 0)
            Dim shown = 0
            InViewer(AddressOf f.tspbtnOpen.PerformClick, Sub(v)
                                                              ' Opening the recording must set the channel flags
                                                              ' from the file, overriding the all-True values set
                                                              ' just before.
                                                              Assert.Equal({True, False, True, False}, bChannelSelectedSample)
                                                              shown = CType(Field(v, "chan_rect"), Drawing.Rectangle()).Count(Function(r) r.Height > 0)
                                                          End Sub)
            f.Close()
            Assert.Equal(2, shown)
        Finally
            File.WriteAllText(setup, kept)
            ' The shared channel flags are restored for later tests, whether or not this test
            ' passed.
            bChannelSelectedSample = New Boolean(3) {True, True, True, True}
        End Try
    End Sub

    <Fact>
    Public Sub MergeInsideTheProgramGivesFileStudyAndPatient()
        Dim id = "M" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Dim dir = NewDir()
        Dim before = Path.Combine(dir, "before.egg")
        Dim after = Path.Combine(dir, "after.egg")
        ' The two parts have 1300 and 1500 samples, with different sine parameters so the join can
        ' be told apart.
        EggFile.Write(before, id, "赵六", EggFile.Sines(1300, 3, 3, 3, 3))
        EggFile.Write(after, id, "赵六", EggFile.Sines(1500, 6, 6, 6, 6))
        Dim f = MainWindow()
        ' From the merge window's own message loop, so that its open dialogs are answered.
        UiDriver.OnForm("frmMeggfileMerge") = Sub(m) m.BeginInvoke(New MethodInvoker(
                                                  Sub()
                                                      Dim merge = CType(m, frmMeggfileMerge)
                                                      ' Each file is queued before its button is pressed,
                                                      ' since the open dialog shows inside that click.
                                                      UiDriver.Files.Enqueue(before) : merge.Button1.PerformClick()
                                                      UiDriver.Files.Enqueue(after) : merge.Button2.PerformClick()
                                                      ' Button3 runs the merge itself, after both input
                                                      ' files have been chosen.
                                                      merge.Button3.PerformClick()
                                                  End Sub))
        f.tspMenuDataMerge.PerformClick()
        ' Column 3 of the study grid shows the stored path, read while the main window is still
        ' open.
        Dim shown = f.dgChild(3, 0).Value.ToString()
        f.Close()
        Dim paths = Rows("select 数据路径 from study where 病人编号=?", id)
        Assert.Equal(1, paths.Length)
        Assert.Equal(paths(0), shown)
        Assert.StartsWith("merge-" & id & "-赵六-", paths(0))
        Assert.Equal({id}, Rows("select 病人编号 from patient where 病人编号=?", id))
        Assert.True(Read(Path.Combine(FileDat, paths(0))))
        ' The merged file holds 1300 + 1500 = 2800 samples, with the first part's 1300 before the
        ' meal.
        Assert.Equal(2800, r_DisplayDataIndex)
        Assert.Equal(1300, BeforeEatDataIndex)
        ' Sample 1310 of the merged file is sample 10 of the second part, since that part starts
        ' at index 1300.
        Assert.Equal(EggFile.Sines(1500, 6, 6, 6, 6)(0, 10), r_DisplayData(0, 1310))
    End Sub

    <Fact>
    Public Sub RecordingsAndCutsUnderTwoMinutesAreRefused()
        ' 1100 samples is short enough to be refused, while 1500 is accepted, as the first
        ' assertion shows.
        Dim shortId = NewStudy(EggFile.Sines(1100, 3, 3, 3, 3), 1100)
        Dim id = NewStudy(EggFile.Sines(1500, 3, 3, 3, 3), 1500)
        Dim exported = Path.Combine(NewDir(), "part.egg")
        Browse(shortId, Sub(v) Assert.False(bViewSigal))
        Browse(id, Sub(v)
                       ' The drag from 100 to 1200 selects too few samples. Both export and
                       ' deletion are then refused, and the length stays 1500.
                       SelectRegion(v, 100, 1200)
                       UiDriver.Files.Enqueue(exported)
                       v.数据导出ToolStripMenuItem2.PerformClick()
                       v.数据删除ToolStripMenuItem.PerformClick()
                       Assert.Equal(1500, r_DisplayDataIndex)
                       ' Cancelling the selection removes the region's context menu.
                       v.取消选中ToolStripMenuItem.PerformClick()
                       Assert.Null(v.PictureBox1.ContextMenuStrip)
                   End Sub)
        ' The three refusal messages must appear in this order: for opening, for exporting, then
        ' for deleting.
        Assert.Equal({"该文件数据小于2分钟，无法分析", "选择数据小于2分钟，不允许保存", "删除信号过长，删除后信号量必需大于2分钟！"},
                     UiDriver.Messages.Where(Function(m) m.Contains("2分钟")).ToArray())
        ' The refused export must not create the file, even though a save path had been queued.
        Assert.False(File.Exists(exported))
    End Sub
End Class
