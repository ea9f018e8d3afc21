' PENDING: placeholder, to be completed
Public Class cD64Image
    Public Sub CreateNewImage(ByVal szDiskName As String, ByVal nValue As Integer)
    End Sub
    Public Sub AddFile(ByVal szName As String, ByVal byData() As Byte)
    End Sub
    Public Sub SaveImage(ByVal szFileName As String)
    End Sub
End Class
