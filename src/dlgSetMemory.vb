''' <summary>
''' Asks for a range and the value Memory > Set fills it with. The caller reads the fields after
''' ShowDialog returns OK.
''' </summary>
Public Class dlgSetMemory

    ' public class members
    Public m_nStartAddr As Integer
    Public m_nEndAddr As Integer
    Public m_nValue As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If GetRange(txtStartAddr, txtEndAddr, m_nStartAddr, m_nEndAddr) AndAlso
           GetNumber(txtValue.Text, 0, 255, "Enter a valid value (0-255)", m_nValue) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
