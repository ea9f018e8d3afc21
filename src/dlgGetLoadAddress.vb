''' <summary>
''' Asks for one address (decimal or $hex). The caller may set Text and Label1.Text, and reads
''' m_nLoadAddress after ShowDialog returns OK.
''' </summary>
Public Class dlgGetLoadAddress

    ' public class members
    Public m_nLoadAddress As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If GetNumber(txtAddress.Text, 0, 65535, "Enter a valid address (0-65535)", m_nLoadAddress) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
