' PENDING: placeholder, to be completed
Public Class cLibrary
    Public Name As String
    Public StartAddress As Integer
    Public VarBlockAddress As Integer
    Public Function Load(ByVal szFile As String) As Boolean
        Return False
    End Function
    Public Function ScanLineForProcedures(ByVal szLine As String) As String
        Return ""
    End Function
    Public Function GetSysCommand(ByVal nLineNum As Integer, ByVal szParameters As String, ByVal szLine As String, ByRef bError As Boolean) As String
        Return ""
    End Function
End Class
