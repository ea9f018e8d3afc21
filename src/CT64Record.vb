''' <summary>
''' One 32-byte directory record of a .t64 tape image: entry type (0 = free), C64 file type, start
''' and end address, the offset of the file's data in the image, and the file name.
''' </summary>
Public Class CT64Record

    Private m_byEntryType As Byte
    Private m_byFileType As Byte
    Private m_nStartAddress As Integer
    Private m_nEndAddress As Integer
    Private m_lOffset As Long
    Private m_szFileName As String
    ''' <summary>Where the record after this one starts.</summary>
    Private m_lNextRecord As Long
    ''' <summary>Where the data of the first used record starts.</summary>
    Private m_lFirstData As Long

    ''' <summary>
    ''' Reads the next used record (free ones are passed over), then leaves the reader at the data of
    ''' the first used record: a program's data has no load address, so its first line's link comes
    ''' first.
    ''' </summary>
    Public Sub ReadRecord(ByVal br As System.IO.BinaryReader)
        If m_lNextRecord > 0 Then br.BaseStream.Position = m_lNextRecord
        Do
            Dim byRecord() As Byte = br.ReadBytes(32)
            m_byEntryType = byRecord(0)
            m_byFileType = byRecord(1)
            m_nStartAddress = byRecord(2) Or (byRecord(3) * 256)
            m_nEndAddress = byRecord(4) Or (byRecord(5) * 256)
            m_lOffset = BitConverter.ToUInt32(byRecord, 8)
            m_szFileName = cD64Image.GetText(byRecord, 16, 16)
        Loop While m_byEntryType = 0
        m_lNextRecord = br.BaseStream.Position
        If m_lFirstData = 0 Then m_lFirstData = m_lOffset
        br.BaseStream.Position = m_lFirstData
    End Sub

    ''' <summary>The record as "!" comment lines for the listing.</summary>
    Public Function GetRecordInfo() As String
        Return "!- Program   : " & m_szFileName & " ($" & Hex(m_nStartAddress) & "-$" & Hex(m_nEndAddress) &
            ", type $" & Hex(m_byFileType) & ")" & vbCrLf &
            "!--------------------------------------------------"
    End Function

End Class
