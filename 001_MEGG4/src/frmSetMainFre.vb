Imports System.IO
''' <summary>
''' 参数设置: the analysis and recording parameters of MedIni\MainFreParameter (signal type,
''' subject, normal frequency bands, meal times, the live dominant-frequency panel). OK sets the
''' globals and writes the whole file back in the layout Form1.SetMainFreParameter reads.
''' </summary>
Public Class frmSetMainFre

    ''' <summary>
    ''' Any signal_type other than 1 or 2 shows as stomach and any animal_type other than 1 as
    ''' human, so pressing OK then stores 0 for them.
    ''' </summary>
    Private Sub frmSetMainFre_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Select Case signal_type
            Case 1
                rdbIntestine.Checked = True
            Case 2
                rdbBoth.Checked = True
            Case Else
                rdbStomach.Checked = True
        End Select
        If animal_type = 1 Then
            rdbAnimal.Checked = True
        Else
            rdbHuman.Checked = True
        End If
        ' Each stored value passes through SetNumeric, so one outside a control's range is shown,
        ' and saved on OK, as that control's nearest limit.
        SetNumeric(numStomachLow, NormalPLow)
        SetNumeric(numStomachHigh, NormalPHigh)
        SetNumeric(numIntestineLow, NormalPLow2)
        SetNumeric(numIntestineHigh, NormalPHigh2)
        SetNumeric(numWavePercent, NormalWavePercent)
        SetNumeric(numBeforeEat, BeforeEatTime)
        SetNumeric(numAfterEat, AfterEatTime)
        ckbAfterEat.Checked = AfterEatCollectionBool
        ' Setting Checked above fires ckbAfterEat_CheckedChanged only when the value changes, so
        ' this line sets the enabled state when it does not.
        numAfterEat.Enabled = AfterEatCollectionBool
        ckbDispFrePic.Checked = DispFrePic
        ckbCheckChannelDown.Checked = CheckChannelDown
    End Sub

    ' A value outside the control's range would throw, so it is pulled to the nearest limit.
    Private Sub SetNumeric(ByVal num As NumericUpDown, ByVal value As Single)
        ' Clamps with Min and then Max: with Minimum 0 and Maximum 10, a value of 12.5 becomes 10
        ' and -1 becomes 0.
        num.Value = Math.Max(num.Minimum, Math.Min(num.Maximum, CDec(value)))
    End Sub

    Private Sub ckbAfterEat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ckbAfterEat.CheckedChanged
        numAfterEat.Enabled = ckbAfterEat.Checked
    End Sub

    '确定
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Both bands are checked before any global is changed, so a rejected OK leaves every
        ' setting as it was; equal limits are rejected too.
        If numStomachLow.Value >= numStomachHigh.Value Or numIntestineLow.Value >= numIntestineHigh.Value Then
            MessageBox.Show("正常频率范围的下限必须小于上限!", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' Uses the same codes that Load reads: 1 for intestine, 2 for both, 0 for stomach.
        If rdbIntestine.Checked Then
            signal_type = 1
        ElseIf rdbBoth.Checked Then
            signal_type = 2
        Else
            signal_type = 0
        End If
        If rdbAnimal.Checked Then
            animal_type = 1
        Else
            animal_type = 0
        End If
        NormalPLow = CSng(numStomachLow.Value)
        NormalPHigh = CSng(numStomachHigh.Value)
        NormalPLow2 = CSng(numIntestineLow.Value)
        NormalPHigh2 = CSng(numIntestineHigh.Value)
        NormalWavePercent = CSng(numWavePercent.Value)
        ' If the control allows decimals, CInt rounds to the nearest whole number, with halves
        ' going to even (2.5 gives 2, 3.5 gives 4).
        BeforeEatTime = CInt(numBeforeEat.Value)
        AfterEatTime = CInt(numAfterEat.Value)
        AfterEatCollectionBool = ckbAfterEat.Checked
        DispFrePic = ckbDispFrePic.Checked
        CheckChannelDown = ckbCheckChannelDown.Checked
        ' The globals are already updated at this point, so a failed write keeps the form open
        ' while the new values stay in effect for this session.
        If WriteMainFreParameter() Then
            Me.Close()
        End If
    End Sub

    '取消
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Writes MedIni\MainFreParameter from the globals, line for line as Form1.SetMainFreParameter
    ''' reads it (header V2023.11.17). frmSetChannel saves its part of the file through this too.
    ''' </summary>
    Friend Shared Function WriteMainFreParameter() As Boolean
        Try
            Dim sw As StreamWriter
            If File.Exists(Application.StartupPath & "/MedIni/MainFreParameter") Then
                File.Delete(Application.StartupPath & "/MedIni/MainFreParameter")
            End If
            ' The order of these lines is the file format, so a value added here must be read at
            ' the same position.
            sw = File.CreateText(Application.StartupPath & "/MedIni/MainFreParameter")
            sw.WriteLine("V2023.11.17")
            ' Single.ToString uses the current culture, so the decimal separator follows the
            ' machine's regional settings.
            sw.WriteLine(NormalPLow.ToString)
            sw.WriteLine(NormalPHigh.ToString)
            sw.WriteLine(NormalPLow2.ToString)
            sw.WriteLine(NormalPHigh2.ToString)
            sw.WriteLine(BeforeEatTime.ToString)
            sw.WriteLine(AfterEatTime.ToString)
            ' Booleans are written as True or False.
            sw.WriteLine(DispFrePic.ToString)
            sw.WriteLine(AfterEatCollectionBool.ToString)
            ' Written as the 0-based channel index, 0 to 3.
            sw.WriteLine(Weidou_channel.ToString)
            For i As Integer = 0 To 3
                sw.WriteLine(EntireStomach_channel(i).ToString)
            Next
            sw.WriteLine(signal_type.ToString)
            sw.WriteLine(animal_type.ToString)
            For i As Integer = 0 To 3
                sw.WriteLine(AnalyseChannel(i).ToString)
            Next
            sw.WriteLine(NormalWavePercent.ToString)
            ' This form has no control for NormalWavePercent2, so the line keeps whatever value
            ' the global holds.
            sw.WriteLine(NormalWavePercent2.ToString)
            sw.WriteLine(CheckChannelDown.ToString)
            sw.Close()
            ' True lets both callers, this form and frmSetChannel, close their window; on False
            ' the error has already been shown and the window stays open.
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try
    End Function
End Class
