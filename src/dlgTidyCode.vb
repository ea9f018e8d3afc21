''' <summary>
''' Options of Reformat Code for BASIC: the caller reads RemoveBlankLines, InsertSpace and CaseOpts
''' (0 no change, 1 upper case, 2 lower case) after OK.
''' </summary>
Public Class dlgTidyCode

    Public RemoveBlankLines As Boolean
    Public InsertSpace As Boolean
    Public CaseOpts As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        RemoveBlankLines = chkRemoveBlankLines.Checked
        InsertSpace = chkInsertSpace.Checked
        CaseOpts = If(radUpperCase.Checked, 1, If(radLowerCase.Checked, 2, 0))
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
