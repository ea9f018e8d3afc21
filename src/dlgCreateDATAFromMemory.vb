' PENDING: placeholder, to be completed
Public Class dlgCreateDATAFromMemory
    Inherits System.Windows.Forms.Form
    Public m_nStartLine As Integer
    Public m_nIncrement As Integer
    Public m_nDATAValsPerLine As Integer
    Public m_nStartAddress As Integer
    Public m_nEndAddress As Integer
End Class
