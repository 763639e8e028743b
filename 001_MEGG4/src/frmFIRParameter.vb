''' <summary>
''' Edits the FIR filter settings and signal-acquisition settings, which live in shared variables,
''' and saves them to two text files under MedIni. On load, the radio buttons, check boxes and text
''' boxes are filled from those shared values. The radio handlers turn the selected filter type and
''' window into codes kept in firtype and firwindow. OK validates the order, average minimum,
''' channels and meal-phase times, writes each accepted value back to the shared state, rewrites
''' FirParameter and SignalParameter, and closes. The PSD check box writes its shared flag as soon
''' as it changes, so that flag changes even when the form is left with Close.
''' </summary>
Public Class frmFIRParameter

    Dim instclsFIR As clsFIR

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' firtype holds the filter-type code 1 to 4 and firwindow the window code 1 to 5; the radio
    ''' handlers set them and btnOK copies them into m_nFilterType and m_nWindowType.
    ''' </summary>
    Dim firtype As Integer
    Dim firwindow As Integer

    Private Sub frmFIRParameter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' These defaults stand whenever a stored code falls outside the Select cases below, e.g.
        ' an m_nFilterType of 0 leaves RbtnBL ticked and txtWh disabled.
        RbtnBL.Checked = True
        RbtnHamming.Checked = True

        txtFirOrder.Text = m_nFilterOrder.ToString
        txtWl.Text = m_dblWl.ToString
        txtWh.Text = m_dblWh.ToString

        Select Case m_nFilterType
            Case 1
                RbtnBL.Checked = True
            Case 2
                RbtnBH.Checked = True
            Case 3
                RbtnBP.Checked = True
            Case 4
                RbtnBS.Checked = True
        End Select

        Select Case m_nWindowType
            Case 1
                Rbtnboxcar.Checked = True
            Case 2
                BbtnBartlett.Checked = True
            Case 3
                RbtnHanning.Checked = True
            Case 4
                RbtnHamming.Checked = True
            Case 5
                RbtnBlackman.Checked = True
        End Select

        ' Ch1 to Ch4 mirror bChannelStatue indexes 0 to 3, while Ch5 and Ch6 show the before-meal
        ' and after-meal run flags.
        Ch1.Checked = bChannelStatue(0)
        Ch2.Checked = bChannelStatue(1)
        Ch3.Checked = bChannelStatue(2)
        Ch4.Checked = bChannelStatue(3)
        Ch5.Checked = BeforeEat.brun
        Ch6.Checked = AfterEat.brun
        txtStartTime.Text = BeforeEat.bacquisition.ToString
        txtEndTime.Text = AfterEat.bacquisition.ToString

        txtAverageMin.Text = iAverageMin.ToString

        ' Changing FIR_PSD.Checked here runs FIR_PSD_CheckedChanged, which writes the same value
        ' back to FIR_PSD_bool.
        If FIR_PSD_bool Then
            FIR_PSD.Checked = True
        Else
            FIR_PSD.Checked = False
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim m_ParameterFile As IO.StreamWriter
        Dim SignalParameter As IO.StreamWriter

        Dim intOrder As Integer
        Dim intChannelNumber As Integer
        Dim sngWl As Single
        Dim sngWh As Single

        Dim i As Integer


        Try
            ' The text is converted implicitly, so a non-numeric order throws here; the Catch at
            ' the end shows the message and the form stays open.
            intOrder = txtFirOrder.Text
            ' Only even orders pass: 32 Mod 2 is 0 and is accepted, while 31 and -3 give 1 and -1
            ' and are rejected; 0 also passes.
            If intOrder Mod 2 <> 0 Then
                MsgBox("请输入滤波阶数为偶数")
                Exit Sub
            End If

            sngWl = txtWl.Text
            sngWh = txtWh.Text
            ' iAverageMin is assigned after its limit check, so a rejected value never reaches the
            ' shared variable. Any value up to 50 passes, including zero and negatives.
            If (CInt(txtAverageMin.Text) > 50) Then
                MsgBox("最小绝对平均值不能大于50")
                Exit Sub
            End If
            iAverageMin = txtAverageMin.Text

            'Save
            intChannelNumber = 0
            ' Each ticked box adds one to the count and its flag goes into bChannelStatue at once,
            ' so the shared array changes even if a later check exits before the files are saved.
            If Ch1.Checked Then
                intChannelNumber = intChannelNumber + 1
                bChannelStatue(0) = True
            Else
                bChannelStatue(0) = False
            End If
            If Ch2.Checked Then
                intChannelNumber = intChannelNumber + 1
                bChannelStatue(1) = True
            Else
                bChannelStatue(1) = False
            End If
            If Ch3.Checked Then
                intChannelNumber = intChannelNumber + 1
                bChannelStatue(2) = True
            Else
                bChannelStatue(2) = False
            End If
            If Ch4.Checked Then
                intChannelNumber = intChannelNumber + 1
                bChannelStatue(3) = True
            Else
                bChannelStatue(3) = False
            End If

            ' Past this check the count is between 1 and 4, and that is what ChannelNumber
            ' receives.
            If intChannelNumber = 0 Then
                MsgBox("你还未选中信号采集通道，请选择...")
                Exit Sub
            End If

            ChannelNumber = intChannelNumber

            If Ch5.Checked Then
                ' Exactly 10 minutes passes. Below that the method returns before any file is
                ' written, and brun and the time keep their values.
                If (CInt(txtStartTime.Text) < 10) Then
                    MsgBox("餐前采集时间要大于10分钟,请重新输入！")
                    Exit Sub
                End If
                BeforeEat.brun = True
                BeforeEat.bacquisition = txtStartTime.Text
            Else
                ' An unticked phase is switched off and its time reset to 30, whatever the text
                ' box holds.
                BeforeEat.brun = False
                BeforeEat.bacquisition = 30
            End If

            If Ch6.Checked Then
                If (CInt(txtEndTime.Text) < 10) Then
                    MsgBox("餐后采集时间要大于10分钟,请重新输入！")
                    Exit Sub
                End If
                AfterEat.brun = True
                AfterEat.bacquisition = txtEndTime.Text
            Else
                AfterEat.brun = False
                AfterEat.bacquisition = 30
            End If

            'Save
            m_nFilterOrder = intOrder
            ' The filter values are stored after the channel and time checks, so an Exit Sub there
            ' leaves them as the files hold them.
            m_nWindowType = firwindow
            m_nFilterType = firtype
            m_dblWh = sngWh
            m_dblWl = sngWl

            ' The old file is removed and rebuilt; if the MedIni folder is absent, CreateText
            ' throws and the Catch reports it, with the shared values above already changed.
            If IO.File.Exists(Application.StartupPath & "/MedIni/FirParameter") = True Then
                IO.File.Delete(Application.StartupPath & "/MedIni/FirParameter")
            End If

            m_ParameterFile = IO.File.CreateText(Application.StartupPath & "/MedIni/FirParameter")
            ' FirParameter gets five lines in this order: type code, window code, order, m_dblWl,
            ' m_dblWh; whatever reads it back must expect the same order.
            m_ParameterFile.WriteLine(m_nFilterType.ToString)
            m_ParameterFile.WriteLine(m_nWindowType.ToString)
            m_ParameterFile.WriteLine(m_nFilterOrder.ToString)
            m_ParameterFile.WriteLine(m_dblWl.ToString)
            m_ParameterFile.WriteLine(m_dblWh.ToString)
            m_ParameterFile.Close()

            If IO.File.Exists(Application.StartupPath & "/MedIni/SignalParameter") = True Then
                IO.File.Delete(Application.StartupPath & "/MedIni/SignalParameter")
            End If

            SignalParameter = IO.File.CreateText(Application.StartupPath & "/MedIni/SignalParameter")
            ' Label lines precede their values, so with channels 1 and 3 ticked the file starts
            ' "ChannelNumber", "2", "ChannelStatue", "True", "False", "True", "False".
            SignalParameter.WriteLine("ChannelNumber")
            SignalParameter.WriteLine(ChannelNumber.ToString)
            SignalParameter.WriteLine("ChannelStatue")
            For i = 0 To 3
                SignalParameter.WriteLine(bChannelStatue(i).ToString)
            Next
            SignalParameter.WriteLine("BeforeEat")
            SignalParameter.WriteLine(BeforeEat.brun.ToString)
            SignalParameter.WriteLine(BeforeEat.bacquisition.ToString)
            SignalParameter.WriteLine("AfterEat")
            SignalParameter.WriteLine(AfterEat.brun.ToString)
            SignalParameter.WriteLine(AfterEat.bacquisition.ToString)
            ' The PSD flag and average minimum follow without labels, as the 14th and 15th lines
            ' of the file.
            SignalParameter.WriteLine(FIR_PSD_bool.ToString)
            SignalParameter.WriteLine(iAverageMin.ToString)
            SignalParameter.Close()
            ' The form closes only after both files are written; every rejected check above leaves
            ' it open for correction.
            Me.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message.ToString, "Error", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try

    End Sub

    Private Sub RbtnBL_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnBL.CheckedChanged
        ' The filter-type handlers don't test Checked, so they also run when a button is cleared,
        ' and firtype keeps the code from whichever handler ran last; only RbtnBL disables txtWh.
        txtWh.Enabled = False
        firtype = 1
    End Sub

    Private Sub RbtnBH_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnBH.CheckedChanged
        txtWh.Enabled = True
        firtype = 2
    End Sub

    Private Sub RbtnBP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnBP.CheckedChanged
        txtWh.Enabled = True
        firtype = 3
    End Sub

    Private Sub RbtnBS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnBS.CheckedChanged
        txtWh.Enabled = True
        firtype = 4
    End Sub

    Private Sub Rbtnboxcar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Rbtnboxcar.CheckedChanged
        ' The window handlers act only for the button being ticked, so clearing the previous
        ' choice leaves firwindow untouched.
        If Rbtnboxcar.Checked = True Then
            firwindow = 1
        End If
    End Sub

    Private Sub BbtnBartlett_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BbtnBartlett.CheckedChanged
        If BbtnBartlett.Checked = True Then
            firwindow = 2
        End If
    End Sub

    Private Sub RbtnHanning_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnHanning.CheckedChanged
        If RbtnHanning.Checked = True Then
            firwindow = 3
        End If
    End Sub

    Private Sub RbtnHamming_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnHamming.CheckedChanged
        If RbtnHamming.Checked = True Then
            firwindow = 4
        End If
    End Sub

    Private Sub RbtnBlackman_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RbtnBlackman.CheckedChanged
        If RbtnBlackman.Checked = True Then
            firwindow = 5
        End If
    End Sub

    Private Sub FIR_PSD_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FIR_PSD.CheckedChanged
        ' The shared flag follows the box immediately, without waiting for OK, and btnOK saves its
        ' current value to SignalParameter.
        If FIR_PSD.Checked Then
            FIR_PSD_bool = True
        Else
            FIR_PSD_bool = False
        End If

    End Sub


End Class
