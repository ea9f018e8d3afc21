Option Compare Text

''' <summary>Helpers of the assembler editor.</summary>
Public Class AssemblerFunctions

    ''' <summary>
    ''' For a line (comment removed, one space between words) that holds a BYTE, WORD or TEXT
    ''' directive, the line laid out in ReformatLine's columns: label, tab, directive, tab, operands
    ''' as typed. Otherwise "##NODIRECTIVES##".
    ''' </summary>
    Public Shared Function ContainsDirective(ByVal szLine As String) As String
        Dim szWords() As String = szLine.Split(New Char() {" "c}, 3)

        For nIdx As Integer = 0 To Math.Min(1, szWords.GetUpperBound(0))
            Select Case szWords(nIdx)
                Case "BYTE", "WORD", "TEXT"
                    ' A directive first has an empty label column.
                    Return If(nIdx = 0, "", szWords(0)) & vbTab & szWords(nIdx) & vbTab & String.Join(" ", szWords, nIdx + 1, szWords.Length - nIdx - 1)
            End Select
        Next
        Return "##NODIRECTIVES##"
    End Function

End Class
