' Stand-in for the behaviour of Windows' edit control that the editor window relies on, where
' Mono's TextBox differs: GetLineFromCharIndex counts lines from 0 (Mono counts from 1), and
' GetCharFromPosition gives no character at a point past the end of the text, an empty text
' included (Mono throws).
Public Class ProgramTextBox
    Inherits System.Windows.Forms.TextBox

    ''' <summary>The 0-based line that holds the character at nIndex.</summary>
    Public Overrides Function GetLineFromCharIndex(ByVal nIndex As Integer) As Integer
        Return Text.Substring(0, Math.Min(Math.Max(nIndex, 0), TextLength)).Split(ControlChars.Lf).Length - 1
    End Function

    ''' <summary>The character nearest to the point, or Chr(0) where the nearest place is past the end of the text.</summary>
    Public Overrides Function GetCharFromPosition(ByVal pt As Point) As Char
        Dim nIndex As Integer = GetCharIndexFromPosition(pt)
        If nIndex < 0 OrElse nIndex >= TextLength Then Return ChrW(0)
        Return Text(nIndex)
    End Function

End Class
