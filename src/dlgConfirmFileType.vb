' PENDING: placeholder, to be completed
Public Class dlgConfirmFileType
    Inherits System.Windows.Forms.Form
    Public m_szFileType As String
End Class
