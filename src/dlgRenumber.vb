''' <summary>
''' Asks for the first line number and the step of Renumber; the caller reads StartLine and
''' LineInc after OK.
''' </summary>
Public Class dlgRenumber

    Public StartLine As Integer
    Public LineInc As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Dim nStart As Integer = CInt(Val(txtStartLine.Text))
        Dim nInc As Integer = CInt(Val(txtLineInc.Text))

        ' 63999 is the highest line number a C64 accepts.
        If nStart < 0 Or nStart > 63999 Then
            MessageBox.Show("Enter a valid start line number (0-63999)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf nInc < 1 Or nInc > 63999 Then
            MessageBox.Show("Enter a valid line number increment (1-63999)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            StartLine = nStart
            LineInc = nInc
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
