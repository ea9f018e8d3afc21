' PENDING: placeholder, to be completed
Public Class dlgFind
    Inherits System.Windows.Forms.Form
    Public m_szFind As String
End Class
