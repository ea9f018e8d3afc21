' PENDING: placeholder, to be completed
Public Class dlgGetPrgName
    Inherits System.Windows.Forms.Form
    Public szName As String
End Class
