' PENDING: placeholder, to be completed
Public Class dlgImportBin
    Inherits System.Windows.Forms.Form
    Public m_nFileSize As Integer
    Public m_nStartLine As Integer
    Public m_nIncrement As Integer
    Public m_nDATAValsPerLine As Integer
    Public m_nSkipBytes As Integer
End Class
