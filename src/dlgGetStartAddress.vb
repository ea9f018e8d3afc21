''' <summary>Asks for the address the SYS call jumps to; the caller reads m_nLoadAddress after OK.</summary>
Public Class dlgGetStartAddress

    Public m_nLoadAddress As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Decimal or $hex, read as the assembler reads a *= line (-4: not a number).
        Dim nAddress As Integer = New cAssembler().GetStartAddress("*=" & Trim(txtStartAddr.Text))

        If nAddress < 0 Or nAddress > 65535 Then
            MessageBox.Show("Enter a valid start address (0-65535)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        m_nLoadAddress = nAddress
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
