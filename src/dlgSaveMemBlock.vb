' PENDING: placeholder, to be completed
Public Class dlgSaveMemBlock
    Inherits System.Windows.Forms.Form
    Public m_bSaveBASICBlock As Boolean
    Public m_nStartAddress As Integer
    Public m_nEndAddress As Integer
    Public m_bIncludeAddress As Boolean
End Class
