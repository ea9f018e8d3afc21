' PENDING: placeholder, to be completed
Public Class cAssembler
    Public Function Assemble(ByVal szMode As String, ByVal szFile As String) As Integer
        Return 1
    End Function
    Public Sub AssembleLibrary(ByVal szMode As String)
    End Sub
    Public Sub GenerateBASIC()
    End Sub
    Public Function GetStartAddress(ByVal szLine As String) As Integer
        Return -4
    End Function
End Class
