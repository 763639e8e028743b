' Stands in for AngstDumpsGradeLib, an anxiety and depression rating-scale library: the one call
' the program makes (behind a hidden menu item) shows the scale asked for and the patient details
' passed in; and the types MedFFTLib and MedARMALib that only an Imports line names.

Namespace AngstDumpsGradeLib

    Public Class AngstDumpsGrade
        ''' <summary>gradeType names the scale ("SADS"); info holds the patient details in the caller's order.</summary>
        Public Sub frmAngstdumpsGradeShow(conn As Object, gradeType As String, info() As String)
            Using form As New Form With {.Text = gradeType, .Size = New Size(400, 300), .StartPosition = FormStartPosition.CenterScreen}
                form.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Fill,
                    .Text = gradeType & vbCrLf & String.Join(vbCrLf, info)})
                form.ShowDialog()
            End Using
        End Sub
    End Class

    ''' <summary>Named only by the Imports line of frmAcquisition.8.vb; nothing of it is used.</summary>
    Public Class MedFFTLib
    End Class

    ''' <summary>Named only by the Imports line of frmAcquisition.8.vb; nothing of it is used.</summary>
    Public Class MedARMALib
    End Class

End Namespace
