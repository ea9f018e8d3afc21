' PENDING: placeholder, to be completed
Public Class dlgPrintDisass
    Inherits System.Windows.Forms.Form
    Public m_szStartAddress As String
    Public m_szEndAddress As String
End Class
