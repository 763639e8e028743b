' Toolbar handlers on the main form for starting an acquisition and for replaying recorded data.
' Acquisition runs only when the device flag is set, both doctor and operator names are filled in
' and the user confirms the current patient. It then opens a modal frmAcquisition, optionally
' refreshes the patient grid and reselects the patient, and reloads that patient's study rows. The
' two viewing handlers share state: View_dataPath, bView_data and OpenEggFilePath. They parse the
' chosen file through instclsPublic.Readfile_data and open frmDsp or frmRundsp only if parsing
' succeeds.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Sub tspbtnAcquisition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnAcquisition.Click


        ' When btab is False the handler stops before any other check or state change.
        If btab = False Then
            MsgBox("设备连接失败，请连接多通道胃电图检测仪")
            Exit Sub
        End If
        If cbdoctorName.Text = "" Or cboptionName.Text = "" Then
            MsgBox("医生和操作者不能为空")
            ' If both boxes are empty, focus ends on the operator box because it is focused last.
            If cbdoctorName.Text = "" Then
                cbdoctorName.Focus()
            End If
            If cboptionName.Text = "" Then
                cboptionName.Focus()
            End If
            Exit Sub
        End If


        ' Answering No cancels before any acquisition window is created.
        If MessageBox.Show("当前患者名字：" & p_name.ToString(), "信息提示", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        instfrmAcquisition = New frmAcquisition
        instfrmAcquisition.bSampling = True

        ' ShowDialog blocks, so the refresh below runs only after the acquisition window closes.
        instfrmAcquisition.ShowDialog()

        If AppendPatient = True Then
            ' The number is copied before btnCheck.PerformClick() and is then used to find the row
            ' again in the refreshed grid.
            Dim pNum As String = str_patientNum
            btnCheck.PerformClick()
            SetSelectPatient(pNum)
        End If
        ' Single quotes in the patient number are doubled so they stay inside the SQL literal.
        ' Only the two gastric test types are returned, with the highest 操作编号 first.
        Dim strsql As String = "select * from Study where 病人编号='" & str_patientNum.ToString().Replace("'", "''") & "' and (操作类型='胃电图检测' or 操作类型='胃肠电检测')" & "order by 操作编号 desc"
        inidgPatient(dgChild, strsql, "Study")

    End Sub

    Private Sub SetSelectPatient(ByVal str_patientNum As String)
        ' itm stays -1 when no row's first cell matches, and then the selection is left unchanged.
        ' For example, a match at row 3 makes that row current, and the selection handler is then
        ' called directly.
        Dim itm As Integer = -1
        For i As Integer = 0 To dgPatient.RowCount - 1
            If (str_patientNum = dgPatient(0, i).Value.ToString()) Then
                itm = i
                Exit For
            End If
        Next

        If (itm >= 0) Then
            dgPatient.CurrentCell = dgPatient(0, itm)
            dgPatient_SelectionChanged()
        End If
    End Sub

    Private Sub tspbtnDsp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnDsp.Click
        Dim str As String = ""
        Dim data, Array_Sigal As Stream
        ' The handler continues only when BrowseData returns True, and str is then used as the
        ' file path.
        Dim bisOpen As Boolean = BrowseData(str)
        If bisOpen Then      'bisOpen 为 true 代表成功 读到文件 可以看数据
            data = New FileStream(str, FileMode.Open)
            If Not data Is Nothing Then
                View_dataPath = data
                bView_data = True
                OpenEggFilePath = str
            End If
        End If
        If bView_data = True Then

            Array_Sigal = View_dataPath
            If Not Array_Sigal Is Nothing Then

                bViewSigal = instclsPublic.Readfile_data(Array_Sigal)
                If bViewSigal = True Then

                    instfrmDsp = New frmDsp
                    instfrmDsp.ShowDialog()
                    ' bView_data is reset only after the viewer dialog closes.
                    bView_data = False

                Else
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub tspbtnRundsp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnRundsp.Click
        Dim str As String = ""
        Dim data, Array_Sigal As Stream

        Dim bisOpen As Boolean = BrowseData(str)
        If bisOpen Then      'bisOpen 为 true 代表成功 读到文件 可以看数据
            data = New FileStream(str, FileMode.Open)
            If Not data Is Nothing Then
                View_dataPath = data
                bView_data = True
                OpenEggFilePath = str
            End If
        End If

        If bView_data = True Then

            Array_Sigal = View_dataPath
            If Not Array_Sigal Is Nothing Then
                ' Unlike the tspbtnDsp handler, this one creates a new clsPublic before reading.
                instclsPublic = New clsPublic()
                bViewSigal = instclsPublic.Readfile_data(Array_Sigal)
                If bViewSigal = True Then

                    instfrmRundsp = New frmRundsp
                    instfrmRundsp.ShowDialog()
                    bView_data = False

                Else
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Sub tspbtnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tspbtnExit.Click
        Me.Dispose()
    End Sub


End Class
