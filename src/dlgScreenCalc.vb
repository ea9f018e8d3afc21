''' <summary>
''' Screen calculator: the screen memory and colour memory addresses of a row and column of the
''' C64's 40 x 25 text screen (screen at $0400, colour memory at $D800).
''' </summary>
Public Class dlgScreenCalc

    Private Const cnScreenBase As Integer = &H400
    Private Const cnColourBase As Integer = &HD800

    Private Sub ShowAddresses(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load, nudRow.ValueChanged, nudColumn.ValueChanged
        Dim nOffset As Integer = CInt(nudRow.Value) * 40 + CInt(nudColumn.Value)
        lblScreenAddr.Text = FormatAddress(cnScreenBase + nOffset)
        lblColourAddr.Text = FormatAddress(cnColourBase + nOffset)
    End Sub

    ' e.g. 1064 ($0428)
    Private Function FormatAddress(ByVal nAddr As Integer) As String
        Return nAddr & " ($" & Hex(nAddr).PadLeft(4, "0"c) & ")"
    End Function

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
