''' <summary>
''' Shows where the tokenised BASIC program starts and ends in memory; the caller sets
''' m_nStartAddress and m_nEndAddress before ShowDialog.
''' </summary>
Public Class dlgProgStats

    Public m_nStartAddress As Integer
    Public m_nEndAddress As Integer

    Private Sub dlgProgStats_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblStartAddress.Text = m_nStartAddress & " ($" & Hex(m_nStartAddress).PadLeft(4, "0"c) & ")"
        lblEndAddress.Text = m_nEndAddress & " ($" & Hex(m_nEndAddress).PadLeft(4, "0"c) & ")"
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
