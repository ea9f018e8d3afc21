''' <summary>
''' Options of Reformat Code for assembler text; the caller reads ColumnWidth, RemoveBlankLines and
''' CaseOpts (0 no change, 1 upper case, 2 lower case) after OK.
''' </summary>
Public Class dlgTidyAssyCode

    Public ColumnWidth As Integer
    Public RemoveBlankLines As Boolean
    Public CaseOpts As Integer

    Private Sub dlgTidyAssyCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If cboCase.SelectedIndex < 0 Then
            cboCase.SelectedIndex = 0
        End If
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ColumnWidth = CInt(nudColumnWidth.Value)
        RemoveBlankLines = chkRemoveBlankLines.Checked
        CaseOpts = cboCase.SelectedIndex
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
