' PENDING: placeholder, to be completed
Public Class dlgGetLoadAddress
    Inherits System.Windows.Forms.Form
    Public m_nLoadAddress As Integer
    Friend WithEvents Label1 As New Label
End Class
