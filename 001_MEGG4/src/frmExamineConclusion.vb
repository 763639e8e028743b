' Builds, shows and stores the written diagnostic conclusion for one examination. On load the form
' looks up a saved DiagnoseReport row for the current operation and patient IDs. When there is
' none, or the user agrees to regenerate after a new analysis, it reloads the analysis data and
' EGGDiagnosis composes the text from channel averages computed by GetAverageParameter and
' GetDspRP over the shared result arrays. Save and Update write the text back through
' quote-escaped SQL and mark the matching study row as analysed. The finddata field is False while
' a generated conclusion is unsaved, and the closing handler asks for confirmation in that state.
Imports System
Imports System.Data
Imports System.Math
Imports System.Data.OleDb
Public Class frmExamineConclusion
    Dim instclsPublic As clsPublic
    Dim instfrmDiagnoseReportPrint As frmDiagnoseReportPrint
    ''' <summary>
    ''' True means there is nothing unsaved to warn about on close. Load sets it False when it
    ''' generates a conclusion, and Update sets it from whether the result text is empty.
    ''' </summary>
    Dim finddata As Boolean = True
    ''' <summary>
    ''' Passed to the per-channel diagnosis and power-ratio calls. Load sets it to 1 when
    ''' Weidou_channel is 0 or 1 and to 3 when it is 2 or 3; any other channel leaves it at 0.
    ''' </summary>
    Dim iGastria As Integer = 0


    ''' <summary>
    ''' Rewrites rtbDiagnose_result from scratch, apart from the header read first. The gastric
    ''' section runs for signal_type 0 or 2 and the intestinal section for 1 or 2, so type 2 gets
    ''' both, in that order. Each averaging call receives variables already zeroed or holding
    ''' earlier results, because the helpers leave an output untouched when no channel qualifies.
    ''' </summary>
    Private Function EGGDiagnosis()
        Dim avg_normal, avg_brady, avg_tahcy, avg_arrhythima As Single
        Dim _avg_beforeeat_ds As Single
        Dim _avg_After_ds As Single
        avg_normal = 0
        avg_brady = 0
        avg_tahcy = 0
        avg_arrhythima = 0
        _avg_beforeeat_ds = 0
        _avg_After_ds = 0
        Dim ObjParamter
        Dim _normal As Single
        Dim value As String = ""
        If signal_type = 0 Or signal_type = 2 Then
            ' Read once and reused for the before-meal, after-meal and power-ratio channel lines.
            ' It can only be True when signal_type is 0.
            Dim bweidouSatus As Boolean = GetWeidouState()
            Call GetAverageParameter(0, 3, myArr, avg_normal, avg_brady, avg_tahcy, avg_arrhythima)
            Dim xmlstr As String = instclsPublic.ReportResultRead("胃电", "")
            If xmlstr <> "" Then
                rtbDiagnose_result.Text = xmlstr & vbLf
            End If
            ' The four averaged figures are divided by 100 before the call, so an average of 70 is
            ' passed as 0.7. The text comes back through value and is appended after the
            ' before-meal heading.
            instclsPublic.EGG_Diagnoise(avg_normal / 100, avg_brady / 100, avg_tahcy / 100, avg_arrhythima / 100, 0, value, False, "胃电")
            rtbDiagnose_result.Text = rtbDiagnose_result.Text & "餐前" & vbLf & "    " & value
            If bweidouSatus = True And myArr(Weidou_channel, 0) <> "" Then

                instclsPublic.EGG_Diagnoise(CSng(myArr(Weidou_channel, 0)) / 100, CSng(myArr(Weidou_channel, 1)) / 100, CSng(myArr(Weidou_channel, 2)) / 100, CSng(myArr(Weidou_channel, 3)) / 100, iGastria, value, False, "胃电")
                rtbDiagnose_result.Text = rtbDiagnose_result.Text & value
            End If

            ' The after-meal part, including the power ratio, is added only when AfterEatDataIndex
            ' has reached 1200. Below that the text ends after the before-meal lines.
            If AfterEatDataIndex >= 1200 Then
                ' The same four averaging variables are reused. A category with no qualifying
                ' entry in myArr keeps its before-meal average here.
                Call GetAverageParameter(0, 3, myArr2, avg_normal, avg_brady, avg_tahcy, avg_arrhythima)
                instclsPublic.EGG_Diagnoise(avg_normal / 100, avg_brady / 100, avg_tahcy / 100, avg_arrhythima / 100, 0, value, True, "胃电")
                rtbDiagnose_result.Text = rtbDiagnose_result.Text & vbLf & "餐后" & vbLf & "    " & value
                If bweidouSatus = True Then
                    instclsPublic.EGG_Diagnoise(CSng(myArr2(Weidou_channel, 0)) / 100, CSng(myArr2(Weidou_channel, 1)) / 100, CSng(myArr2(Weidou_channel, 2)) / 100, CSng(myArr2(Weidou_channel, 3)) / 100, iGastria, value, True, "胃电")
                    rtbDiagnose_result.Text = rtbDiagnose_result.Text & value
                End If
                ' Both averages start at 0 above, so when no whole-stomach channel is selected
                ' EGG_PR receives 0 and 0.
                Call GetDspRP(0, 3, _avg_beforeeat_ds, _avg_After_ds)
                instclsPublic.EGG_PR(_avg_beforeeat_ds, _avg_After_ds, _normal, True, value, "胃电", 0)
                rtbDiagnose_result.Text = rtbDiagnose_result.Text & vbLf & "功率比" & vbLf & "    " & value
                If bweidouSatus = True Then

                    instclsPublic.EGG_PR(BeforeEat_ds(Weidou_channel), AfterEat_ds(Weidou_channel), _normal, True, value, "胃电", iGastria)
                    rtbDiagnose_result.Text = rtbDiagnose_result.Text & vbLf & "    " & value
                End If

                rtbDiagnose_result.Text = rtbDiagnose_result.Text & vbLf
            End If
        End If

        If signal_type = 1 Or signal_type = 2 Then

            ' The intestinal text is added only when channel 0 or 1 was selected for sampling.
            ' Otherwise signal_type 1 leaves only the report header, if any.
            If bChannelSelectedSample(0) = True Or bChannelSelectedSample(1) = True Then
                Dim channel0 As String = instclsPublic.ReportResultRead("肠电", "")
                rtbDiagnose_result.Text = rtbDiagnose_result.Text & vbLf & channel0 & vbLf & instclsPublic.GetElectroonDiagnosis()

            End If

        End If
        Return ObjParamter
    End Function

    ''' <summary>
    ''' Averages BeforeEat_ds and AfterEat_ds over channels _down to _up that are both whole-stomach
    ''' channels and selected. For example, channels 1 and 3 with before values 2.0 and 4.0 give
    ''' 3.0. A negative bound or no qualifying channel leaves both ByRef outputs as the caller set
    ''' them.
    ''' </summary>
    Private Sub GetDspRP(ByVal _down As Integer, ByVal _up As Integer, ByRef avg_BeforeEat_ds As Single, ByRef avg_AfterEat_ds As Single)
        Dim i As Integer
        Dim _lsum_BeforeEat_ds As Single = 0
        Dim _lsum_After_ds As Single = 0
        Dim count As Integer = 0

        If (_down < 0 Or _up < 0) Then
            Exit Sub
        End If
        For i = _down To _up
            If (EntireStomach_channel(i)) And bChannelSelectedSample(i) Then
                _lsum_BeforeEat_ds = _lsum_BeforeEat_ds + BeforeEat_ds(i)
                _lsum_After_ds = _lsum_After_ds + AfterEat_ds(i)
                count += 1
            End If
        Next
        If count > 0 Then
            avg_BeforeEat_ds = _lsum_BeforeEat_ds / (count)
            avg_AfterEat_ds = _lsum_After_ds / count
        End If
    End Sub

    ''' <summary>
    ''' Averages the four columns of farray over selected whole-stomach channels, each column with
    ''' its own count. The test for a usable entry reads myArr, not farray: a blank or "-" cell in
    ''' myArr skips that channel's farray value. For example, normal cells "60" and "80" on two
    ''' channels give 70. A column with no usable entry leaves its output unchanged.
    ''' </summary>
    Private Sub GetAverageParameter(ByVal _down As Integer, ByVal _up As Integer, ByVal farray(,) As String, ByRef avg_normal As Single, ByRef avg_brady As Single, ByRef avg_tahcy As Single, ByRef avg_arrhythima As Single)
        Dim _lsum_normal, _lsum_brady, _lsum_tahcy, _lsum_arrhythima As Single
        _lsum_normal = 0
        _lsum_brady = 0
        _lsum_tahcy = 0
        _lsum_arrhythima = 0
        Dim i As Integer
        Dim count_Normal, count_Brady, count_Tahcy, count_arr_Arrhythima As Integer
        count_Normal = 0
        count_Brady = 0
        count_Tahcy = 0
        count_arr_Arrhythima = 0
        Dim __value As String = ""
        Dim i_1 As Integer
        ' The Case 0, 1 and Case 2 branches do the same work. Any other signal_type leaves all
        ' four outputs untouched.
        Select Case signal_type
            Case 0, 1

                For i = _down To _up
                    If EntireStomach_channel(i) And bChannelSelectedSample(i) = True Then

                        __value = Trim(myArr(i, 0))
                        If (__value <> "") And (__value <> "-") Then

                            ' CSng here must succeed on farray even though only myArr was checked,
                            ' so both arrays need matching filled cells.
                            _lsum_normal = CSng(farray(i, 0)) + _lsum_normal
                            count_Normal = count_Normal + 1
                        End If
                        __value = Trim(myArr(i, 1))
                        If (__value <> "") And (__value <> "-") Then

                            _lsum_brady = CSng(farray(i, 1)) + _lsum_brady
                            count_Brady = count_Brady + 1
                        End If


                        __value = Trim(myArr(i, 2))
                        If (__value <> "") And (__value <> "-") Then

                            _lsum_tahcy = CSng(farray(i, 2)) + _lsum_tahcy
                            count_Tahcy = count_Tahcy + 1
                        End If


                        __value = Trim(myArr(i, 3))
                        If (__value <> "") And (__value <> "-") Then

                            _lsum_arrhythima = CSng(farray(i, 3)) + _lsum_arrhythima
                            count_arr_Arrhythima += 1
                        End If

                    End If

                Next
                If count_Normal <> 0 Then
                    avg_normal = _lsum_normal / (count_Normal)
                End If

                If (count_Brady <> 0) Then
                    avg_brady = _lsum_brady / (count_Brady)
                End If

                If (count_Tahcy <> 0) Then
                    avg_tahcy = _lsum_tahcy / (count_Tahcy)
                End If

                If (count_arr_Arrhythima <> 0) Then
                    avg_arrhythima = _lsum_arrhythima / (count_arr_Arrhythima)
                End If

            Case 2

                For i_1 = _down To _up
                    If EntireStomach_channel(i_1) And bChannelSelectedSample(i_1) = True Then

                        __value = Trim(myArr(i_1, 0))
                        If (__value <> "") And (__value <> "-") Then

                            _lsum_normal = CSng(farray(i_1, 0)) + _lsum_normal
                            count_Normal = count_Normal + 1
                        End If
                        __value = Trim(myArr(i_1, 1))
                        If (__value <> "") And (__value <> "-") Then

                            _lsum_brady = CSng(farray(i_1, 1)) + _lsum_brady
                            count_Brady = count_Brady + 1
                        End If


                        __value = Trim(myArr(i_1, 2))
                        If (__value <> "") And (__value <> "-") Then

                            _lsum_tahcy = CSng(farray(i_1, 2)) + _lsum_tahcy
                            count_Tahcy = count_Tahcy + 1
                        End If


                        __value = Trim(myArr(i_1, 3))
                        If (__value <> "") And (__value <> "-") Then

                            _lsum_arrhythima = CSng(farray(i_1, 3)) + _lsum_arrhythima
                            count_arr_Arrhythima += 1
                        End If

                    End If

                Next
                If count_Normal <> 0 Then
                    avg_normal = _lsum_normal / (count_Normal)
                End If

                If (count_Brady <> 0) Then
                    avg_brady = _lsum_brady / (count_Brady)
                End If

                If (count_Tahcy <> 0) Then
                    avg_tahcy = _lsum_tahcy / (count_Tahcy)
                End If

                If (count_arr_Arrhythima <> 0) Then
                    avg_arrhythima = _lsum_arrhythima / (count_arr_Arrhythima)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Doubles every single quote so the value can sit inside a single-quoted SQL literal, for
    ''' example it's becomes it''s. A null value becomes an empty string through Convert.ToString.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' The columns are read by position, 0 to 6 in the order the insert statements use. This
    ''' assumes the DiagnoseReport table keeps that column order and holds no null in those fields.
    ''' </summary>
    Private Sub frmExamineConclusion_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bre As Boolean = False
        Dim sSQL As String
        sSQL = "select * from DiagnoseReport where  操作编号='" & SqlText(option_ID) & "'" & " and 病人编号='" & SqlText(PatientID) & "'"
        instclsPublic = New clsPublic
        oleDbReader = instclsPublic.DataReader(oleDbConnection1, sSQL)
        If oleDbReader.Read = True Then
            tbOption_ID.Text = oleDbReader.GetValue(0)
            tbP_ID.Text = oleDbReader.GetValue(1)
            tbP_Name.Text = oleDbReader.GetValue(2)
            tbDoctor_Name.Text = oleDbReader.GetValue(3)
            tbOption_Date.Text = oleDbReader.GetValue(4)
            rtbDiagnose_result.Text = oleDbReader.GetValue(5)
            rtbDoctor_advice.Text = oleDbReader.GetValue(6)
        Else
            ' With no saved report, the header fields come from the shared examination values and
            ' the result box stays empty, so a conclusion is generated below.
            tbOption_ID.Text = option_ID
            tbP_ID.Text = r_ID
            tbP_Name.Text = r_name
            tbDoctor_Name.Text = doctor_name
            tbOption_Date.Text = option_date
        End If
        oleDbReader.Close()
        If Weidou_channel = 0 Or Weidou_channel = 1 Then
            iGastria = 1
        ElseIf Weidou_channel = 2 Or Weidou_channel = 3 Then
            iGastria = 3
        End If

        Dim _clearstate As Boolean = False
        ' A fresh analysis only offers to replace an existing conclusion. Cancel keeps the saved
        ' text, and nothing is regenerated.
        If bAnalysisData = True And rtbDiagnose_result.Text <> "" Then
            If MessageBox.Show("数据已重新分析，重新生成结论吗？", "信息提示...", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.OK Then
                _clearstate = True
                rtbDiagnose_result.Text = ""
            End If
        End If
        ' Set here from NormalWavePercent, as a fraction, before EGGDiagnosis can run later in
        ' this handler.
        instclsPublic.m_NORMALHZ = NormalWavePercent / 100
        If rtbDiagnose_result.Text = "" Or _clearstate = True Then
            ' Marked unsaved before generation, so closing without saving prompts the user.
            finddata = False
            bre = instclsPublic.AnalyseDataRead()

            If bre = True Then
                Call EGGDiagnosis()
            Else
                ' When the analysis data cannot be read, finddata is set True so the closing
                ' handler does not ask about an unsaved result before the form closes.
                finddata = True
                Me.Close()
                Return
            End If
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Inserts a new report only. An existing row for the same IDs is refused, and the user is
    ''' pointed to the modify button. Success is reported only when the linked study row is also
    ''' switched from 否 to 是.
    ''' </summary>
    Private Sub Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save.Click
        instclsPublic = New clsPublic
        Dim result As Integer
        Dim sSQL As String
        sSQL = "select * from DiagnoseReport where 操作编号='" & SqlText(tbOption_ID.Text) & "'" & " and 病人编号='" & SqlText(tbP_ID.Text) & "'"
        oleDbReader = instclsPublic.DataReader(oleDbConnection1, sSQL)
        If oleDbReader.Read = True Then
            MessageBox.Show("此病人信息已经存在，请选择修改！", "提示信息", MessageBoxButtons.OK, MessageBoxIcon.Information)
            oleDbReader.Close()
        Else
            oleDbReader.Close()
            sSQL = "insert into DiagnoseReport(操作编号,病人编号,病人姓名,医生姓名,诊断日期,诊断结果,医生建议) " & "values('" & SqlText(tbOption_ID.Text) & "','" & SqlText(tbP_ID.Text) & "','" & SqlText(tbP_Name.Text) & "','" & SqlText(tbDoctor_Name.Text) & "','" & SqlText(tbOption_Date.Text) & "','" & SqlText(rtbDiagnose_result.Text) & "','" & SqlText(rtbDoctor_advice.Text) & "')"
            result = instclsPublic.DataExecuteNonQuery(oleDbConnection1, sSQL)
            If result >= 1 Then
                sSQL = "select * from study where 操作编号='" & SqlText(tbOption_ID.Text) & "'" & " and 病人编号='" & SqlText(tbP_ID.Text) & "'"
                oleDbReader = instclsPublic.DataReader(oleDbConnection1, sSQL)
                If oleDbReader.Read = True Then
                    If oleDbReader.GetValue(8) = "否" Then
                        ' The study row's IDs are read by position, with column 1 as 操作编号 and
                        ' column 0 as 病人编号, which is the reverse of DiagnoseReport. Column 8 holds
                        ' the 分析 flag.
                        sSQL = "update study set 分析='是' where 操作编号='" & SqlText(oleDbReader.GetValue(1)) & "'" & "  and 病人编号='" & SqlText(oleDbReader.GetValue(0)) & "'"
                        ' The reader is closed before the update runs on the same connection. The
                        ' later Close call then acts on a reader that is already closed.
                        oleDbReader.Close()
                        result = instclsPublic.DataExecuteNonQuery(oleDbConnection1, sSQL)
                        If result >= 1 Then
                            MsgBox("数据保存成功！")
                        End If
                    End If
                End If
                oleDbReader.Close()
            Else
                MsgBox("数据保存失败！")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Updates the existing report or inserts one if none exists. Only the update path enforces the
    ''' doctor-advice limits.
    ''' </summary>
    Private Sub Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Update.Click
        instclsPublic = New clsPublic
        Dim result, arrRow, len As Integer
        Dim arr() As String
        Dim sSQL As String
        sSQL = "select * from DiagnoseReport where 操作编号='" & SqlText(tbOption_ID.Text) & "' " & " and 病人编号='" & SqlText(tbP_ID.Text) & "'"
        oleDbReader = instclsPublic.DataReader(oleDbConnection1, sSQL)
        If oleDbReader.Read = True Then

            oleDbReader.Close()
            sSQL = "update DiagnoseReport set 诊断结果='" & SqlText(rtbDiagnose_result.Text) & "'" & ",医生建议='" & SqlText(rtbDoctor_advice.Text) & "'" & " where 操作编号='" & SqlText(tbOption_ID.Text) & "'" & " and 病人编号='" & SqlText(tbP_ID.Text) & "'"
            ' Lines are counted by splitting on vbLf, so five lines give arr.Length 5 and are
            ' rejected. Empty advice still counts as one line.
            arr = Split(rtbDoctor_advice.Text, vbLf)
            arrRow = arr.Length
            len = rtbDoctor_advice.Text.Length
            If arrRow > 4 Or len > 200 Then
                MessageBox.Show("医生建议内容不能超过4行或200个字符", "信息保存失败", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                instclsPublic = New clsPublic
                result = instclsPublic.DataExecuteNonQuery(oleDbConnection1, sSQL)
                If result >= 1 Then
                    MsgBox("修改成功！")
                    ' An empty result counts as nothing to save, so the close prompt comes back.
                    If rtbDiagnose_result.Text = "" Then
                        finddata = False
                    Else
                        finddata = True
                    End If
                Else
                    MsgBox("修改失败！")
                End If

            End If

        Else
            oleDbReader.Close()

            sSQL = "insert into DiagnoseReport(操作编号,病人编号,病人姓名,医生姓名,诊断日期,诊断结果,医生建议) " & "values('" & SqlText(tbOption_ID.Text) & "','" & SqlText(tbP_ID.Text) & "','" & SqlText(tbP_Name.Text) & "','" & SqlText(tbDoctor_Name.Text) & "','" & SqlText(tbOption_Date.Text) & "','" & SqlText(rtbDiagnose_result.Text) & "','" & SqlText(rtbDoctor_advice.Text) & "')"
            result = instclsPublic.DataExecuteNonQuery(oleDbConnection1, sSQL)
            If result >= 1 Then
                ' The study lookup on this insert path matches on the shared p_ID, while the
                ' report itself was stored under tbP_ID.
                sSQL = "select * from study where 操作编号='" & SqlText(tbOption_ID.Text) & "'" & " and 病人编号='" & SqlText(p_ID) & "'"
                oleDbReader = instclsPublic.DataReader(oleDbConnection1, sSQL)
                If oleDbReader.Read = True Then
                    If oleDbReader.GetValue(8) = "否" Then
                        sSQL = "update study set 分析='是' where 操作编号='" & SqlText(oleDbReader.GetValue(1)) & "'" & "  and 病人编号='" & SqlText(oleDbReader.GetValue(0)) & "'"
                        oleDbReader.Close()
                        result = instclsPublic.DataExecuteNonQuery(oleDbConnection1, sSQL)
                        If result >= 1 Then
                            MsgBox("数据保存成功！")
                            If rtbDiagnose_result.Text = "" Then
                                finddata = False
                            Else
                                finddata = True
                            End If
                        End If
                    End If
                End If
                oleDbReader.Close()
            Else
                MsgBox("数据保存失败！")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads the analysis data, clears the shared diagnose_result and doctor_advice before
    ''' DiagnoseResultRead refills them, and then shows the analysis report modally. It relies on
    ''' instclsPublic having been created by Load or a save handler.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim bresult As Boolean
        bresult = instclsPublic.AnalyseDataRead()

        If bresult = True Then
            diagnose_result = ""
            doctor_advice = ""
            instclsPublic.DiagnoseResultRead()
            Dim form As New frmDataAnalyseReport
            form.ShowDialog()
        End If
    End Sub

    Private Sub frmExamineConclusion_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Reset on every close attempt, even one the user cancels below, so the regenerate prompt
        ' is offered only once per new analysis.
        bAnalysisData = False
        If finddata = False Then
            If MessageBox.Show("诊断结果未存储，您是否要退出！", "信息提示", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                e.Cancel = False
            Else
                e.Cancel = True
            End If
        Else
            e.Cancel = False
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when all four channels 0 to 3 are selected for sampling and signal_type is
    ''' neither 1 nor 2. One unselected channel is enough to make it False.
    ''' </summary>
    Private Function GetWeidouState() As Boolean
        Dim weidouState As Boolean = True
        For i As Integer = 0 To 3
            If bChannelSelectedSample(i) = False Then
                weidouState = False
                Exit For
            End If
        Next
        Return weidouState And (Not (signal_type = 1 Or signal_type = 2))
    End Function
End Class
