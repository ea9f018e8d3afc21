''' <summary>Asks for the address the SYS call jumps to; the caller reads m_nLoadAddress after OK.</summary>
Public Class dlgGetStartAddress

    Public m_nLoadAddress As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Not GetNumber(txtStartAddr.Text, 0, 65535, "Enter a valid start address (0-65535)", m_nLoadAddress) Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
