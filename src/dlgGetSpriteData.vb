''' <summary>
''' Options for the sprite editor's Load > From Listing in a BASIC window. Each value counts only
''' when its box is ticked; the caller reads the Use* flags and the values after OK.
''' dlgGetSpriteDataFromAssy reuses this dialog with a start label in place of the start line.
''' </summary>
Public Class dlgGetSpriteData

    Public UseStartLine As Boolean
    Public StartLine As Integer
    Public UseStartSprite As Boolean
    Public StartSprite As Integer
    Public UseGetThisManySprites As Boolean
    Public GetThisManySprites As Integer

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Not ReadStart() Then Return
        If chkStartSprite.Checked AndAlso Not GetNumber(txtStartSprite.Text, 1, 65535, "Enter a valid start sprite number (1 or more)", StartSprite) Then Return
        If chkCount.Checked AndAlso Not GetNumber(txtCount.Text, 1, 65535, "Enter a valid number of sprites to get (1 or more)", GetThisManySprites) Then Return
        UseStartSprite = chkStartSprite.Checked
        UseGetThisManySprites = chkCount.Checked
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub chk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStart.CheckedChanged, chkStartSprite.CheckedChanged, chkCount.CheckedChanged
        txtStart.Enabled = chkStart.Checked
        txtStartSprite.Enabled = chkStartSprite.Checked
        txtCount.Enabled = chkCount.Checked
    End Sub

    ''' <summary>
    ''' Reads the first option, here a BASIC line number. False keeps the dialog open.
    ''' </summary>
    Protected Overridable Function ReadStart() As Boolean
        UseStartLine = chkStart.Checked
        Return Not UseStartLine OrElse GetNumber(txtStart.Text, 0, 63999, "Enter a valid start line number (0-63999)", StartLine)
    End Function

End Class
