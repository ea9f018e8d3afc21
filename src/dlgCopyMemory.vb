' PENDING: placeholder, to be completed
Public Class dlgCopyMemory
    Inherits System.Windows.Forms.Form
    Public m_nStartAddr As Integer
    Public m_nEndAddr As Integer
    Public m_nDestAddr As Integer
End Class
