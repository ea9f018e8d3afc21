' PENDING: placeholder, to be completed
Public Class CC64Tools
    Public Sub New(ByVal oText As TextBox)
    End Sub
    Public Sub RemoveTrailingBlankLines()
    End Sub
    Public Sub Renumber(ByVal nStartLine As Integer, ByVal nIncrement As Integer, ByVal szLines() As String)
    End Sub
    Public Function TidyAssyCodeRemoveBlankLines(ByVal szLines() As String) As String
        Return String.Join(vbCrLf, szLines.Where(Function(szLine) szLine.Trim() <> ""))
    End Function
    Public Sub TidyCodeAdjustColumnWidth(ByVal szLines() As String, ByVal nColumnWidth As Integer)
        ' Label, instruction and operand each fill a column nColumnWidth wide (at least one space
        ' follows a longer one), then the comment. Blank, comment-only and *= lines stay as they are.
        Dim Column = Function(szField As String) If(szField.Length < nColumnWidth, szField.PadRight(nColumnWidth), szField & " ")
        For nIdx As Integer = 0 To szLines.GetUpperBound(0)
            Dim szRest As String = cAssembler.StripComment(szLines(nIdx)).TrimEnd()
            Dim szComment As String = szLines(nIdx).Substring(cAssembler.StripComment(szLines(nIdx)).Length).Trim()
            If szRest.Trim() <> "" And Not szRest.Contains("*=") Then
                Dim szLabel As String = If(Char.IsWhiteSpace(szRest(0)), "", cAssembler.NextWord(szRest))
                Dim szInstruction As String = cAssembler.NextWord(szRest)
                szLines(nIdx) = (Column(szLabel) & Column(szInstruction) & Column(szRest.Trim()) & szComment).TrimEnd()
            End If
        Next
    End Sub
    Public Sub TidyCodeInsertSpace(ByVal szLines() As String)
    End Sub
    Public Function TidyCodeRemoveBlankLines(ByVal szLines() As String) As String
        Return ""
    End Function
    Public Sub TidyCodeWithOpts(ByVal szLines() As String, ByVal nCaseOpts As Integer)
    End Sub
    Public Function TidyPBASICCodeAdjustWidth(ByVal szLines() As String, ByVal nColumnWidth As Integer, ByVal nCaseOpts As Integer) As String
        Return ""
    End Function
End Class
