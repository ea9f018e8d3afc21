' PENDING: placeholder, to be completed
Public Class dlgBrowseLib
    Inherits System.Windows.Forms.Form
    Public IsFileOpen As Boolean
    Public FileName As String
    Public SafeFileName As String
End Class
