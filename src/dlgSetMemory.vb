' PENDING: placeholder, to be completed
Public Class dlgSetMemory
    Inherits System.Windows.Forms.Form
    Public m_nStartAddr As Integer
    Public m_nEndAddr As Integer
    Public m_nValue As Integer
End Class
