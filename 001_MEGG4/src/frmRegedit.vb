' Defines a registration form whose load handler does nothing.
Imports System.Windows.Forms
Public Class frmRegedit

    Private Sub frmRegedit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
