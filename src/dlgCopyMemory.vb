''' <summary>
''' Asks for a range and the address Memory > Copy copies it to. The caller reads the fields after
''' ShowDialog returns OK.
''' </summary>
Public Class dlgCopyMemory

    ' public class members
    Public m_nStartAddr As Integer
    Public m_nEndAddr As Integer
    Public m_nDestAddr As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The copy has to end at 65535 at the latest.
        If GetRange(txtStartAddr, txtEndAddr, m_nStartAddr, m_nEndAddr) AndAlso
           GetNumber(txtDestAddr.Text, 0, 65535 - (m_nEndAddr - m_nStartAddr),
                     "Enter a valid destination address (0-" & (65535 - (m_nEndAddr - m_nStartAddr)) & ")", m_nDestAddr) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
