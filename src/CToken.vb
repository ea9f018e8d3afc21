''' <summary>One token of a BASIC line as CC64Prg splits it up.</summary>
Public Class CToken
    Public sToken As String
    ''' <summary>The keyword's token from CC64Basic.FindToken, -1 for none.</summary>
    Public nToken As Integer
    Public m_bValidToken As Boolean
    Public m_bQuoteString As Boolean
    Public m_bHasSpaceAfter As Boolean
    Public m_nLength As Integer

    Public Sub New(ByVal nToken As Integer, ByVal nLength As Integer)
        Me.nToken = nToken
        m_nLength = nLength
    End Sub
End Class
