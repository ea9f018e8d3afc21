' PENDING: placeholder, to be completed
Public Class CT64Header
    Public Function ReadHeader(ByVal br As System.IO.BinaryReader) As Boolean
        Return False
    End Function
    Public Function GetHeaderInfo(ByVal szFileName As String) As String
        Return ""
    End Function
    Public Function GetUsedEntries() As Integer
        Return 0
    End Function
End Class
