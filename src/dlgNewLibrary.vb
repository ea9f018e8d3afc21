' PENDING: placeholder, to be completed
Public Class dlgNewLibrary
    Inherits System.Windows.Forms.Form
    Public m_szName As String
    Public m_nStartAddress As Integer
    Public m_nVarBlockAddress As Integer
    Friend WithEvents txtLibName As New TextBox
End Class
