''' <summary>
''' About box, shown modeless from Help > About: the program's name and version.
''' </summary>
Public Class dlgHelpAboutBox

    Private Sub dlgHelpAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "About " & My.Settings.cfgAppName
        lblProductName.Text = My.Settings.cfgAppName
        lblVersion.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.Close()
    End Sub

End Class
