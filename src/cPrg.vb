''' <summary>A block of assembled code: its start address, size and bytes (shown by frmPreview).</summary>
Public Class cPrg
    Public m_nStartAddress As Integer
    Public m_nSize As Integer
    Public m_byBuffer() As Byte
End Class
