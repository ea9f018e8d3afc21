''' <summary>
''' Asks for a new code snippet: its category, description and code lines. The result is handed
''' back in m_oSnippet.
''' </summary>
Public Class dlgNewSnippet

    ''' <summary>The new snippet, filled in when OK is pressed.</summary>
    Public m_oSnippet As CSnippet

    Private Sub dlgNewSnippet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The items follow the category nodes of dlgCodeSnippet, so the index is the type.
        cboType.SelectedIndex = Constants.SnippetTypes.snpMisc
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim i As Integer
        Dim szLines() As String = txtCode.Lines

        ' Snippets are found by their description, and the caller copies one line past the last.
        If Trim(txtDescription.Text) = "" Then
            MessageBox.Show("Enter a description.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If
        If szLines.Length < 1 Or szLines.Length > 50 Then
            MessageBox.Show("Enter between 1 and 50 lines of code.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        m_oSnippet = New CSnippet
        m_oSnippet.sDescription = Trim(txtDescription.Text)
        m_oSnippet.eType = cboType.SelectedIndex
        m_oSnippet.nLines = szLines.Length
        For i = 0 To szLines.Length - 1
            m_oSnippet.sCodeLine(i) = szLines(i)
        Next
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
