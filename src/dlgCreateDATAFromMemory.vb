''' <summary>
''' Asks for the range of memory Memory > Create DATA turns into DATA lines, and for their line
''' numbers and values per line. The caller reads the fields after ShowDialog returns OK.
''' </summary>
Public Class dlgCreateDATAFromMemory

    ' public class members
    Public m_nStartLine As Integer
    Public m_nIncrement As Integer
    Public m_nDATAValsPerLine As Integer
    Public m_nStartAddress As Integer
    Public m_nEndAddress As Integer

    Private Sub dlgCreateDATAFromMemory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Line numbers and values per line start from the sprite DATA settings.
        txtStartLine.Text = CStr(My.Settings.cfgLineNumber)
        txtIncrement.Text = CStr(My.Settings.cfgLineInc)
        txtValsPerLine.Text = CStr(My.Settings.cfgDATAValsPerLine)
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If GetRange(txtStartAddr, txtEndAddr, m_nStartAddress, m_nEndAddress) AndAlso
           GetNumber(txtStartLine.Text, 0, 63999, "Enter a valid start line number (0-63999)", m_nStartLine) AndAlso
           GetNumber(txtIncrement.Text, 1, 100, "Enter a valid line number increment (1-100)", m_nIncrement) AndAlso
           GetNumber(txtValsPerLine.Text, 1, 20, "Use between 1 and 20 for data values per line.", m_nDATAValsPerLine) Then
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
