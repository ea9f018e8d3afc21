' PENDING: placeholder, to be completed
Public Class dlgProgStats
    Inherits System.Windows.Forms.Form
    Public m_nStartAddress As Integer
    Public m_nEndAddress As Integer
End Class
