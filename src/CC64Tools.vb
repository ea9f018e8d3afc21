' PENDING: placeholder, to be completed
Public Class CC64Tools
    Public Sub New(ByVal oText As TextBox)
    End Sub
    Public Sub RemoveTrailingBlankLines()
    End Sub
    Public Sub Renumber(ByVal nStartLine As Integer, ByVal nIncrement As Integer, ByVal szLines() As String)
    End Sub
    Public Function TidyAssyCodeRemoveBlankLines(ByVal szLines() As String) As String
        Return ""
    End Function
    Public Sub TidyCodeAdjustColumnWidth(ByVal szLines() As String, ByVal nColumnWidth As Integer)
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
