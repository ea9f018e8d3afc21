' PENDING: placeholder, to be completed
Public Class dlgGetStartAddress
    Inherits System.Windows.Forms.Form
    Public m_nLoadAddress As Integer
End Class
