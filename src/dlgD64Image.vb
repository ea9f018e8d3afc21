' PENDING: placeholder, to be completed
Public Class dlgD64Image
    Inherits System.Windows.Forms.Form
    Public Sub New(ByVal szFileName As String)
    End Sub
    Public Function GetImportFileName() As String
        Return ""
    End Function
End Class
