Imports System.IO
Imports MeggfileMerge

''' <summary>The merge tool's window: 餐前数据, 餐后数据, 数据合并.</summary>
Public Class MergeToolTests
    ''' <summary>
    ''' A GUID folder for each test instance keeps the files of different tests apart.
    ''' </summary>
    Private ReadOnly dir As String = Path.Combine(Path.GetTempPath(), "megg-merge-" & Guid.NewGuid().ToString("N"))

    Private Function Recording(ByVal name As String, ByVal id As String, ByVal n As Integer, ByVal cpm As Double) As String
        Directory.CreateDirectory(dir)
        Dim p = Path.Combine(dir, name)
        EggFile.Write(p, id, "张三", EggFile.Sines(n, cpm, cpm, cpm, cpm))
        Return p
    End Function

    <Fact>
    Public Sub MergesBeforeAndAfterMealOfOnePatient()
        ' 1300 before-meal samples at 3 cycles a minute and 1500 after-meal samples at 6.
        Dim before = Recording("before.egg", "P001", 1300, 3)
        Dim after = Recording("after.egg", "P001", 1500, 6)
        Dim merged = Path.Combine(dir, "merged.egg")
        UiDriver.Start()
        Using f As New Form1()
            f.Show()
            ' Each button takes the next queued path as its file dialog's answer, so the paths
            ' must be queued in the order the buttons are pressed.
            UiDriver.Files.Enqueue(before) : f.Button1.PerformClick()
            UiDriver.Files.Enqueue(after) : f.Button2.PerformClick()
            UiDriver.Files.Enqueue(merged) : f.Button3.PerformClick()
            Assert.Contains("餐后数据:" & after, f.RichTextBox1.Text)
        End Using
        Assert.Contains("文件保存成功", UiDriver.Messages)

        Using br As New BinaryReader(File.OpenRead(merged))
            Assert.Equal(EggFile.Title, br.ReadString())
            Assert.Equal("Version 1.2.0.1", br.ReadString())
            Assert.Equal("P001", br.ReadString())
            ' Seven strings follow the id: the name and the six fixed fields that EggFile.Write
            ' puts after it.
            For i = 1 To 7 : br.ReadString() : Next
            br.ReadSingle() : br.ReadInt32()
            For i = 0 To 3 : Assert.Equal(3500, br.ReadInt32()) : Next
            br.ReadInt32() : br.ReadInt32() : br.ReadInt32() : br.ReadString() : br.ReadBoolean()
            ' The total is 1300 + 1500 = 2800, followed by the two parts: 1300 before and 1500
            ' after.
            Assert.Equal(2800, br.ReadInt32())
            Assert.Equal(1300, br.ReadInt32())
            Assert.Equal(1500, br.ReadInt32())
            Dim expectBefore = EggFile.Sines(1300, 3, 3, 3, 3)
            Dim expectAfter = EggFile.Sines(1500, 6, 6, 6, 6)
            For i = 0 To 2799
                For c = 0 To 3
                    ' Merged sample i is before-meal i while i < 1300, else after-meal i - 1300;
                    ' for example, i = 1300 is after-meal sample 0.
                    Assert.Equal(If(i < 1300, expectBefore(c, i), expectAfter(c, i - 1300)), br.ReadSingle())
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub RefusesTwoPatientsAndForeignFiles()
        Dim before = Recording("a.egg", "P001", 1300, 3)
        Dim other = Recording("b.egg", "P002", 1300, 3)
        Dim foreign = Path.Combine(dir, "note.egg")
        File.WriteAllText(foreign, String.Join(vbCrLf, Enumerable.Repeat("notes of a visit, not a recording", 20)))
        Dim merged = Path.Combine(dir, "merged.egg")
        UiDriver.Start()
        Using f As New Form1()
            f.Show()
            ' The text file is refused with two messages, and Button2 stays disabled until a real
            ' recording has been opened.
            UiDriver.Files.Enqueue(foreign) : f.Button1.PerformClick()
            Assert.False(f.Button2.Enabled)
            UiDriver.Files.Enqueue(before) : f.Button1.PerformClick()
            ' The ids P001 and P002 differ, so the merge warns, and Button3 then writes nothing.
            UiDriver.Files.Enqueue(other) : f.Button2.PerformClick()
            UiDriver.Files.Enqueue(merged) : f.Button3.PerformClick()
            ' Clearing the queue makes foreign the next path handed out, whether or not Button3
            ' took merged; after the refusal Button3 is disabled.
            UiDriver.Files.Clear() : UiDriver.Files.Enqueue(foreign) : f.Button1.PerformClick()
            Assert.False(f.Button3.Enabled)
        End Using
        Assert.Equal({"不是迈达数据!", "文件打开失败", "餐前餐后数据可能不是同一个患者，请确认！", "不是迈达数据!", "文件打开失败"}, UiDriver.Messages.ToArray())
        Assert.False(File.Exists(merged))
    End Sub
End Class
