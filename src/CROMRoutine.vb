''' <summary>
''' Pairs a name with an address string, both set at construction.
''' </summary>
Public Class CROMRoutine
    Public m_szName As String
    Public m_szAddress As String
    Public Sub New(szAddress As String, szName As String)
        m_szName = szName
        m_szAddress = szAddress
    End Sub
End Class
