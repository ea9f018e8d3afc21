' Fills the version label with the running assembly's version number when the splash form loads.
Imports System.Reflection

Public Class splshC64Gen

    Private Sub splashForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lblVersion.Text = Assembly.GetExecutingAssembly().GetName().Version.ToString()
    End Sub

End Class
