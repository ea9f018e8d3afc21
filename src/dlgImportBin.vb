''' <summary>
''' Asks how a binary file becomes DATA lines. The caller sets m_nFileSize before ShowDialog and
''' reads m_nStartLine, m_nIncrement, m_nDATAValsPerLine and m_nSkipBytes after OK.
''' </summary>
Public Class dlgImportBin

    ''' <summary>
    ''' Must be set before ShowDialog: Load shows it, and OK uses it as the bound for skipped bytes,
    ''' so if it is 0 every skip count fails and OK never closes the dialog.
    ''' </summary>
    Public m_nFileSize As Integer
    Public m_nStartLine As Integer
    Public m_nIncrement As Integer
    Public m_nDATAValsPerLine As Integer
    Public m_nSkipBytes As Integer

    Private Sub dlgImportBin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblFileSize.Text = "File size: " & m_nFileSize & " bytes"
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' Every check runs, so each bad field shows its own message before the dialog stays open.
        Dim bContinue As Boolean = True

        ' Val reads the leading number of the text, so text that is not a number reads as 0.
        If Val(txtStartLine.Text) < 0 Or Val(txtStartLine.Text) > 63999 Then
            MessageBox.Show("Enter a valid start line number (0-63999)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            bContinue = False
        End If
        If Val(txtIncrement.Text) < 1 Or Val(txtIncrement.Text) > 100 Then
            MessageBox.Show("Enter a valid line number increment (1-100)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            bContinue = False
        End If
        If Val(txtValsPerLine.Text) < 1 Or Val(txtValsPerLine.Text) > 20 Then
            MessageBox.Show("Use between 1 and 20 for data values per line.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            bContinue = False
        End If
        ' At least one byte must be left after the skipped ones.
        If Val(txtSkipBytes.Text) < 0 Or Val(txtSkipBytes.Text) >= m_nFileSize Then
            ' With a 100-byte file the skip count runs 0-99, which always leaves at least one byte
            ' to turn into DATA.
            MessageBox.Show("Enter a number of bytes to skip below the file size (0-" & (m_nFileSize - 1) & ")", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            bContinue = False
        End If
        If bContinue Then
            ' CInt rounds Val's Double to even, so an increment of "2.5" becomes 2.
            m_nStartLine = CInt(Val(txtStartLine.Text))
            m_nIncrement = CInt(Val(txtIncrement.Text))
            m_nDATAValsPerLine = CInt(Val(txtValsPerLine.Text))
            m_nSkipBytes = CInt(Val(txtSkipBytes.Text))
            ' The fields change only when every check passes, so a failed OK leaves their earlier
            ' values.
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
