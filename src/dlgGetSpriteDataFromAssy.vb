''' <summary>
''' Options for the sprite editor's Load > From Listing in an assembler window: dlgGetSpriteData
''' with a start label (matched at the start of a line) in place of the start line.
''' </summary>
Public Class dlgGetSpriteDataFromAssy
    Inherits dlgGetSpriteData

    Public UseStartLabel As Boolean
    Public StartLabel As String

    Public Sub New()
        Me.Text = "Get Sprite Data From Assembler"
        chkStart.Text = "Start at label"
    End Sub

    Protected Overrides Function ReadStart() As Boolean
        UseStartLabel = chkStart.Checked
        StartLabel = Trim(txtStart.Text)
        If Not UseStartLabel OrElse StartLabel <> "" Then Return True
        MessageBox.Show("Enter a start label", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Return False
    End Function

End Class
