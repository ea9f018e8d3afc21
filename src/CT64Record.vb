' PENDING: placeholder, to be completed
Public Class CT64Record
    Public Sub ReadRecord(ByVal br As System.IO.BinaryReader)
    End Sub
    Public Function GetRecordInfo() As String
        Return ""
    End Function
End Class
