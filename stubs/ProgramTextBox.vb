' Stand-in for the line numbering of Windows' edit control, which the editor window relies on:
' Mono's TextBox.GetLineFromCharIndex counts lines from 1, Windows' from 0.
Public Class ProgramTextBox
    Inherits System.Windows.Forms.TextBox

    ''' <summary>The 0-based line that holds the character at nIndex.</summary>
    Public Overrides Function GetLineFromCharIndex(ByVal nIndex As Integer) As Integer
        Return Text.Substring(0, Math.Min(Math.Max(nIndex, 0), TextLength)).Split(ControlChars.Lf).Length - 1
    End Function

End Class
