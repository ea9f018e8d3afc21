''' <summary>
''' Asks for the text to find. The editor reads m_szFind through the default instance after
''' ShowDialog returns OK.
''' </summary>
Public Class dlgFind

    Public m_szFind As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If txtFind.Text = "" Then
            MessageBox.Show("Enter the text to find.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        m_szFind = txtFind.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
