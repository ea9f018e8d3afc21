''' <summary>
''' The 64-byte header of a .t64 tape image: a signature starting "C64", the version, the number of
''' directory records and of used ones, and the tape name.
''' </summary>
Public Class CT64Header

    Private m_szSignature As String
    Private m_nVersion As Integer
    Private m_nMaxEntries As Integer
    Private m_nUsedEntries As Integer
    Private m_szTapeName As String

    ''' <summary>Reads the header at the reader's position; False when it is not a T64 header.</summary>
    Public Function ReadHeader(ByVal br As System.IO.BinaryReader) As Boolean
        Dim byHeader() As Byte = br.ReadBytes(64)

        If byHeader.Length < 64 Then Return False
        m_szSignature = cD64Image.GetText(byHeader, 0, 32)
        m_nVersion = byHeader(32) Or (byHeader(33) * 256)
        m_nMaxEntries = byHeader(34) Or (byHeader(35) * 256)
        m_nUsedEntries = byHeader(36) Or (byHeader(37) * 256)
        m_szTapeName = cD64Image.GetText(byHeader, 40, 24)
        Return Left(m_szSignature, 3) = "C64"
    End Function

    ''' <summary>The header as "!" comment lines for the listing.</summary>
    Public Function GetHeaderInfo(ByVal szFileName As String) As String
        Return "!--------------------------------------------------" & vbCrLf &
            "!- Import of : " & szFileName & vbCrLf &
            "!- Tape      : " & m_szTapeName & " (" & m_szSignature & ", version $" & Hex(m_nVersion) & ")" & vbCrLf &
            "!- Entries   : " & m_nUsedEntries & " of " & m_nMaxEntries
    End Function

    Public Function GetUsedEntries() As Integer
        Return m_nUsedEntries
    End Function

End Class
