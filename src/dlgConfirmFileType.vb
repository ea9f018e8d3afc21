''' <summary>
''' Asks which kind of program a recent file of an unknown extension holds. The caller reads
''' m_szFileType ("BASIC", "PBASIC", "ASSY" or "LIB") after ShowDialog returns OK.
''' </summary>
Public Class dlgConfirmFileType

    Public m_szFileType As String

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If rbBASIC.Checked Then
            m_szFileType = "BASIC"
        ElseIf rbPBASIC.Checked Then
            m_szFileType = "PBASIC"
        ElseIf rbAssy.Checked Then
            m_szFileType = "ASSY"
        Else
            m_szFileType = "LIB"
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
