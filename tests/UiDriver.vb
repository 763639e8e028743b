Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' Answers the program's modal windows while a test runs: message boxes are recorded and closed,
''' open and save dialogs get the next queued path (Cancel when none is queued), and a handler
''' queued for a form type runs once when such a form is shown.
''' </summary>
Public Class UiDriver
    Public Shared ReadOnly Messages As New List(Of String)
    Public Shared ReadOnly Files As New Queue(Of String)
    Public Shared ReadOnly OnForm As New Dictionary(Of String, Action(Of Form))
    Public Shared MessageAnswer As DialogResult = DialogResult.Yes
    Private Shared timer As Timer
    Private Shared seen As New HashSet(Of Form)
    ''' <summary>
    ''' The font families of every window shown, kept for the whole run: on this Mono with libgdiplus
    ''' 6.1, a font that was drawn with, finalized together with its family, now and then ends the
    ''' process with a double free, and the tests show far more windows than one session does.
    ''' </summary>
    Private Shared ReadOnly families As New HashSet(Of Object)(New SameObject)

    ''' <summary>Starts answering on the calling thread, forgetting what an earlier test left.</summary>
    Public Shared Sub Start()
        Messages.Clear() : Files.Clear() : OnForm.Clear() : seen.Clear()
        MessageAnswer = DialogResult.Yes
        If timer IsNot Nothing Then timer.Dispose()
        timer = New Timer With {.Interval = 50}
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
    End Sub

    ''' <summary>Lets the message loop run for a while, so timers of the program fire.</summary>
    Public Shared Sub Pump(ByVal milliseconds As Integer)
        Dim until = DateTime.Now.AddMilliseconds(milliseconds)
        Do While DateTime.Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Private Shared Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            Keep(f)
            Dim kind = f.GetType()
            If kind.Name = "MessageBoxForm" Then
                Messages.Add(CStr(kind.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                Dim buttons = CType(kind.GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), MessageBoxButtons)
                If buttons = MessageBoxButtons.YesNo OrElse buttons = MessageBoxButtons.YesNoCancel Then
                    f.DialogResult = MessageAnswer
                Else
                    f.DialogResult = If(MessageAnswer = DialogResult.No, DialogResult.Cancel, DialogResult.OK)
                End If
            ElseIf kind.Name = "DialogForm" AndAlso f.Visible Then
                Dim accept = f.Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = "Open" OrElse b.Text = "Save")
                If accept Is Nothing Then Continue For
                If Files.Count = 0 Then
                    f.DialogResult = DialogResult.Cancel
                Else
                    Dim label = f.Controls.OfType(Of Label)().First(Function(l) l.Text = "File name:")
                    Dim box = f.Controls.OfType(Of ComboBox)().OrderBy(Function(c) Math.Abs(c.Top - label.Top)).First()
                    box.Text = Files.Dequeue()
                    accept.PerformClick()
                End If
            ElseIf f.Visible AndAlso Not seen.Contains(f) AndAlso OnForm.ContainsKey(kind.Name) Then
                seen.Add(f)
                Dim act = OnForm(kind.Name)
                OnForm.Remove(kind.Name)
                ' Run from the message queue, not inside this tick: the timer does not tick again
                ' while its handler runs, so a message box the handler opens would never close.
                f.BeginInvoke(act, f)
            End If
        Next
    End Sub

    Private Shared Sub Keep(ByVal c As Control)
        families.Add(c.Font.FontFamily)
        If TypeOf c Is ToolStrip Then
            For Each item As ToolStripItem In CType(c, ToolStrip).Items
                families.Add(item.Font.FontFamily)
            Next
        End If
        For Each child As Control In c.Controls
            Keep(child)
        Next
    End Sub

    ''' <summary>Equal when the same object: a FontFamily equals any other of the same name.</summary>
    Private Class SameObject
        Implements IEqualityComparer(Of Object)

        Public Shadows Function Equals(ByVal x As Object, ByVal y As Object) As Boolean Implements IEqualityComparer(Of Object).Equals
            Return x Is y
        End Function

        Public Shadows Function GetHashCode(ByVal o As Object) As Integer Implements IEqualityComparer(Of Object).GetHashCode
            Return Runtime.CompilerServices.RuntimeHelpers.GetHashCode(o)
        End Function
    End Class
End Class
