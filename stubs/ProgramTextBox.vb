' Stand-in for the behaviour of Windows' edit control that the editor window relies on, where
' Mono's TextBox differs: GetLineFromCharIndex counts lines from 0 (Mono counts from 1), and
' GetCharFromPosition of an empty text gives no character (Mono throws).
Public Class ProgramTextBox
    Inherits System.Windows.Forms.TextBox

    ''' <summary>The 0-based line that holds the character at nIndex.</summary>
    Public Overrides Function GetLineFromCharIndex(ByVal nIndex As Integer) As Integer
        Return Text.Substring(0, Math.Min(Math.Max(nIndex, 0), TextLength)).Split(ControlChars.Lf).Length - 1
    End Function

    ''' <summary>The character nearest to the point, or Chr(0) where there is no text.</summary>
    Public Overrides Function GetCharFromPosition(ByVal pt As Point) As Char
        If TextLength = 0 Then Return ChrW(0)
        Return MyBase.GetCharFromPosition(pt)
    End Function

End Class
