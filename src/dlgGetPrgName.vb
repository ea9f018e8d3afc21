''' <summary>
''' Asks for the name the program gets in a new D64 image's directory; the caller reads szName
''' after OK.
''' </summary>
Public Class dlgGetPrgName

    Public szName As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Trim(txtName.Text) = "" Then
            MessageBox.Show("Enter a program name (up to 16 characters)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            szName = Trim(txtName.Text)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
