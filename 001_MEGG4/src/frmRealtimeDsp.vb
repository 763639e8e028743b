' Defines a display form whose load handler does nothing.
Imports System.Windows.Forms

Public Class frmRealtimeDsp


    Private Sub frmRealtimeDsp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
