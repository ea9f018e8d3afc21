' PENDING: placeholder, to be completed
Public Class AssemblerFunctions
    Public Shared Function ContainsDirective(ByVal szLine As String) As String
        Return "##NODIRECTIVES##"
    End Function
End Class
