''' <summary>
''' 患者信息设置: which patient fields the analysis report shows (reportShow), one row per field
''' of MedIni\PatientFieldSet, read and written through clsPublic.PatientFieldSetRead/Write. The
''' require flag of each field is written back as it was read.
''' </summary>
Public Class formPatientFieldSet
    Private instclsPublic As New clsPublic()
    Private fieldList As List(Of clsPublic.patientFieldSet)

    Private Sub formPatientFieldSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        fieldList = instclsPublic.PatientFieldSetRead()
        ' Nothing means the read failed, and PatientFieldSetRead has already said so.
        If fieldList Is Nothing Then
            btnOK.Enabled = False
            Exit Sub
        End If
        For Each pFieldSet As clsPublic.patientFieldSet In fieldList
            dgField.Rows.Add(pFieldSet.fieldName, pFieldSet.reportShow)
        Next
    End Sub

    '确定
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        dgField.EndEdit()
        ' patientFieldSet is a Structure, so each changed copy is put back into the list.
        For i As Integer = 0 To fieldList.Count - 1
            Dim pFieldSet As clsPublic.patientFieldSet = fieldList(i)
            pFieldSet.reportShow = CBool(dgField.Rows(i).Cells(1).Value)
            fieldList(i) = pFieldSet
        Next
        If instclsPublic.PatientFieldSetWrite(fieldList) Then
            MessageBox.Show("患者信息设置成功。", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If
    End Sub

    '取消
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
