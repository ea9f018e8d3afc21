' PENDING: placeholder, to be completed
Public Class cAsmVar
    Public Sub New(ByVal szVar As String, ByVal szValue As String)
    End Sub
    Public Function GetVarname() As String
        Return ""
    End Function
    Public Function GetValue() As String
        Return ""
    End Function
End Class
