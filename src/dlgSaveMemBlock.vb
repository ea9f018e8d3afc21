''' <summary>
''' Asks what Memory > Save writes: a range, with or without its start address in front, or the
''' BASIC block. The caller reads the fields after ShowDialog returns OK.
''' </summary>
Public Class dlgSaveMemBlock

    ' public class members
    Public m_bSaveBASICBlock As Boolean
    Public m_nStartAddress As Integer
    Public m_nEndAddress As Integer
    Public m_bIncludeAddress As Boolean

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' The addresses are only checked for a range.
        m_bSaveBASICBlock = optBASIC.Checked
        m_bIncludeAddress = chkIncludeAddress.Checked
        If m_bSaveBASICBlock OrElse GetRange(txtStartAddr, txtEndAddr, m_nStartAddress, m_nEndAddress) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
