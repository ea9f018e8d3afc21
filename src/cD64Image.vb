Imports System.IO

''' <summary>
''' A standard 35-track 1541 disk image (.d64, 174848 bytes, 683 sectors of 256 bytes). The BAM is
''' at track 18 sector 0, the directory runs from 18/1, and a file is a chain of sectors, each with
''' the track and sector of the next one in its first two bytes and 254 data bytes after them.
''' </summary>
Public Class cD64Image

    Private m_byImage(174847) As Byte

    ''' <summary>Tracks in the order data sectors are handed out: outwards from the directory.</summary>
    Private Shared ReadOnly m_nDataTracks() As Integer =
        {17, 16, 15, 14, 13, 12, 11, 10, 9, 8, 7, 6, 5, 4, 3, 2, 1,
         19, 20, 21, 22, 23, 24, 25, 26, 27, 28, 29, 30, 31, 32, 33, 34, 35}

    Private Shared Function SectorsOnTrack(ByVal nTrack As Integer) As Integer
        If nTrack <= 17 Then Return 21
        If nTrack <= 24 Then Return 19
        If nTrack <= 30 Then Return 18
        Return 17
    End Function

    ''' <summary>Offset of a sector in the image, e.g. 18/0 is at 357 * 256 = 91392.</summary>
    Private Shared Function Offset(ByVal nTrack As Integer, ByVal nSector As Integer) As Integer
        Dim nSectors As Integer = nSector
        For nT As Integer = 1 To nTrack - 1
            nSectors += SectorsOnTrack(nT)
        Next
        Return nSectors * 256
    End Function

    ''' <summary>
    ''' Text of a name field: the bytes up to the padding (0, space or shifted space $A0) at its end.
    ''' </summary>
    Friend Shared Function GetText(ByVal byData() As Byte, ByVal nStart As Integer, ByVal nLength As Integer) As String
        Dim szText As String = ""
        For i As Integer = nStart To nStart + nLength - 1
            szText &= Chr(byData(i))
        Next
        Return szText.TrimEnd(Chr(0), " "c, Chr(&HA0))
    End Function

    ''' <summary>Writes a name in capitals (PETSCII letters), cut or padded with $A0 to nLength.</summary>
    Private Sub PutText(ByVal nStart As Integer, ByVal szText As String, ByVal nLength As Integer)
        szText = UCase(szText)
        For i As Integer = 0 To nLength - 1
            m_byImage(nStart + i) = If(i < Len(szText), CByte(Asc(szText(i)) And 255), CByte(&HA0))
        Next
    End Sub

    ''' <summary>Marks a sector used or free in the BAM: four bytes a track, a free count and a bit a sector.</summary>
    Private Sub SetSectorUsed(ByVal nTrack As Integer, ByVal nSector As Integer, ByVal bUsed As Boolean)
        Dim nEntry As Integer = Offset(18, 0) + 4 * nTrack
        Dim nMask As Integer = 1 << (nSector And 7)
        Dim nByte As Integer = nEntry + 1 + (nSector >> 3)
        If bUsed = ((m_byImage(nByte) And nMask) = 0) Then Return
        m_byImage(nByte) = CByte(m_byImage(nByte) Xor nMask)
        m_byImage(nEntry) = CByte(m_byImage(nEntry) + If(bUsed, -1, 1))
    End Sub

    ''' <summary>Takes the first free sector on the given tracks and marks it used.</summary>
    Private Sub AllocateSector(ByVal nTracks() As Integer, ByRef nTrack As Integer, ByRef nSector As Integer)
        For Each nTrack In nTracks
            For nSector = 0 To SectorsOnTrack(nTrack) - 1
                If (m_byImage(Offset(18, 0) + 4 * nTrack + 1 + (nSector >> 3)) And (1 << (nSector And 7))) <> 0 Then
                    SetSectorUsed(nTrack, nSector, True)
                    Return
                End If
            Next
        Next
        Throw New IOException("The disk image is full.")
    End Sub

    ''' <summary>
    ''' Starts an empty, formatted image: every sector free except the BAM and the first directory
    ''' sector, the disk name and id in the BAM, DOS type "2A".
    ''' </summary>
    Public Sub CreateNewImage(ByVal szDiskName As String, ByVal szDiskId As String)
        Dim nBam As Integer = Offset(18, 0)

        Array.Clear(m_byImage, 0, m_byImage.Length)
        m_byImage(nBam) = 18
        m_byImage(nBam + 1) = 1
        m_byImage(nBam + 2) = 65
        For nTrack As Integer = 1 To 35
            For nSector As Integer = 0 To SectorsOnTrack(nTrack) - 1
                SetSectorUsed(nTrack, nSector, False)
            Next
        Next
        SetSectorUsed(18, 0, True)
        SetSectorUsed(18, 1, True)
        PutText(nBam + 144, szDiskName, 16)
        PutText(nBam + 160, "", 11)
        PutText(nBam + 162, szDiskId, 2)
        PutText(nBam + 165, "2A", 2)
        ' The last directory sector links to track 0, sector $FF.
        m_byImage(Offset(18, 1) + 1) = 255
    End Sub

    ''' <summary>
    ''' Adds a PRG file (byData as a .prg holds it, load address first) in the first free directory
    ''' entry; a full directory sector gets another one on track 18.
    ''' </summary>
    Public Sub AddFile(ByVal szName As String, ByVal byData() As Byte)
        Dim nTrack As Integer = 18
        Dim nSector As Integer = 1
        Dim nEntry As Integer = -1
        Dim nDir As Integer

        Do
            nDir = Offset(nTrack, nSector)
            For i As Integer = 0 To 7
                If m_byImage(nDir + i * 32 + 2) = 0 Then
                    nEntry = nDir + i * 32
                    Exit Do
                End If
            Next
            If m_byImage(nDir) = 0 Then
                AllocateSector({18}, nTrack, nSector)
                m_byImage(nDir) = CByte(nTrack)
                m_byImage(nDir + 1) = CByte(nSector)
                m_byImage(Offset(nTrack, nSector) + 1) = 255
            Else
                nTrack = m_byImage(nDir)
                nSector = m_byImage(nDir + 1)
            End If
        Loop

        ' Every sector but the last links to the next; the last has track 0 and, as its sector,
        ' the index of its last used byte.
        Dim nBlocks As Integer = Math.Max(1, (byData.Length + 253) \ 254)
        Dim nLast As Integer = nEntry + 3
        For nBlock As Integer = 0 To nBlocks - 1
            Dim nLength As Integer = Math.Min(254, byData.Length - nBlock * 254)
            AllocateSector(m_nDataTracks, nTrack, nSector)
            m_byImage(nLast) = CByte(nTrack)
            m_byImage(nLast + 1) = CByte(nSector)
            nLast = Offset(nTrack, nSector)
            Array.Copy(byData, nBlock * 254, m_byImage, nLast + 2, nLength)
            m_byImage(nLast + 1) = CByte(nLength + 1)
        Next

        m_byImage(nEntry + 2) = &H82
        PutText(nEntry + 5, szName, 16)
        m_byImage(nEntry + 30) = CByte(nBlocks And 255)
        m_byImage(nEntry + 31) = CByte(nBlocks >> 8)
    End Sub

    Public Sub SaveImage(ByVal szFileName As String)
        File.WriteAllBytes(szFileName, m_byImage)
    End Sub

    Public Sub LoadImage(ByVal szFileName As String)
        m_byImage = File.ReadAllBytes(szFileName)
    End Sub

    ''' <summary>Offsets of the directory entries of the image's PRG files, in directory order.</summary>
    Private Function GetPrgEntries() As List(Of Integer)
        Dim oEntries As New List(Of Integer)
        Dim nTrack As Integer = 18
        Dim nSector As Integer = 1

        While nTrack <> 0
            Dim nDir As Integer = Offset(nTrack, nSector)
            For nEntry As Integer = nDir To nDir + 224 Step 32
                ' $82 is a closed PRG file; a locked one also has bit 6 set.
                If (m_byImage(nEntry + 2) And &H87) = &H82 Then oEntries.Add(nEntry)
            Next
            nTrack = m_byImage(nDir)
            nSector = m_byImage(nDir + 1)
        End While
        Return oEntries
    End Function

    Public Function GetFileNames() As List(Of String)
        Return GetPrgEntries().ConvertAll(Function(nEntry) GetText(m_byImage, nEntry + 5, 16))
    End Function

    ''' <summary>The bytes of the image's nIndex-th PRG file (0 = first), load address first.</summary>
    Public Function GetFile(ByVal nIndex As Integer) As Byte()
        Dim oData As New List(Of Byte)
        Dim nEntry As Integer = GetPrgEntries()(nIndex)
        Dim nTrack As Integer = m_byImage(nEntry + 3)
        Dim nSector As Integer = m_byImage(nEntry + 4)

        While nTrack <> 0
            Dim nBlock As Integer = Offset(nTrack, nSector)
            nTrack = m_byImage(nBlock)
            nSector = m_byImage(nBlock + 1)
            oData.AddRange(New ArraySegment(Of Byte)(m_byImage, nBlock + 2, If(nTrack = 0, nSector - 1, 254)))
        End While
        Return oData.ToArray()
    End Function

End Class
