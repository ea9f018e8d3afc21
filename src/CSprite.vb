' Keeps one sprite as 22 rows of 24-bit integers, with bit 23 of a row being the pixel Update
' writes for column 0, and provides pixel edits, flips, rotating shifts and conversion to program
' text. Rows 0 to 20 hold the sprite's 63 bytes: GetDataFromBytePos splits a row into three bytes,
' high byte first, and both GetDataAsString overloads and StoreData use that same order. Loading
' goes through StoreData one byte per call, and three build fields keep its position between
' calls; both constructors reset that position. FrmMain.ProgramMode chooses the output form: 1
' gives numbered BASIC DATA lines, and any other value gives assembler TEXT or BYTE lines.
Option Explicit On

Imports System.Math

''' <summary>
''' Holds a validity flag, a count and a byte buffer whose bound of 256 gives 257 elements, indices
''' 0 to 256.
''' </summary>
Public Class CSpriteData
    Public bValid As Boolean
    Public nCount As Byte
    Public byData(256) As Byte
End Class

Public Class CSprite
    ''' <summary>
    ''' One Integer per row, indices 0 to 21; only the low 24 bits carry pixels, and the text and
    ''' loading methods read or write rows 0 to 20 only.
    ''' </summary>
    Private m_nData(21) As Integer
    Public m_nSpriteNo As Integer
    Private m_sDescription As String
    Private m_bInclude As Boolean
    Private m_bMultiColour As Boolean

    ' When building sprites.
    Private m_nDataIndex As Integer
    ''' <summary>
    ''' The row StoreData is assembling; m_nDataIndex (0 to 2) says which byte of it comes next and
    ''' m_nCurrentRow which row receives it when complete.
    ''' </summary>
    Private m_lData As Long
    Private m_nCurrentRow As Integer

    Public Sub New(ByVal nSpriteNo As Integer, ByVal sDescription As String, ByVal bInclude As Boolean, Optional ByVal bMultiColour As Boolean = 0)
        Dim nIndex As Integer

        For nIndex = 0 To 21
            m_nData(nIndex) = 0
        Next

        m_nSpriteNo = nSpriteNo
        m_sDescription = sDescription
        m_bInclude = bInclude
        m_bMultiColour = bMultiColour

        m_nDataIndex = 0
        m_lData = 0
        m_nCurrentRow = 0
    End Sub

    ''' <summary>
    ''' Takes the other sprite's rows, description and flags but numbers the copy one higher, and
    ''' starts with fresh build state, so a half-finished StoreData sequence is not carried over.
    ''' </summary>
    Public Sub New(ByVal oSprite As CSprite)
        Dim nIndex As Integer

        For nIndex = 0 To 21
            m_nData(nIndex) = oSprite.m_nData(nIndex)
        Next

        m_nSpriteNo = oSprite.m_nSpriteNo + 1
        m_sDescription = oSprite.m_sDescription
        m_bInclude = oSprite.m_bInclude
        m_bMultiColour = oSprite.m_bMultiColour

        m_nDataIndex = 0
        m_lData = 0
        m_nCurrentRow = 0
    End Sub

    Public Function GetData(ByVal nIndex As Integer) As Long
        GetData = m_nData(nIndex)
    End Function

    ''' <summary>
    ''' Column 0 is bit 23 and column 23 is bit 0: for nCol 5 the bit is 2^18 = &amp;H40000.
    ''' Clearing ANDs with &amp;HFFFFFF minus that bit, which also drops any bit above 23.
    ''' </summary>
    Public Sub Update(ByVal nRow As Integer, ByVal nCol As Integer, ByVal bState As Boolean)
        If bState = True Then
            m_nData(nRow) = m_nData(nRow) Or (2 ^ (23 - nCol))
        Else
            m_nData(nRow) = m_nData(nRow) And (((2 ^ 24) - 1) - (2 ^ (23 - nCol)))
        End If
    End Sub

    Public Sub SetData(ByVal nArrayIndex As Integer, ByVal lData As Long)
        m_nData(nArrayIndex) = lData
    End Sub

    ''' <summary>
    ''' Clears the pixels and the description; the sprite number and the include and multicolour
    ''' flags stay as they were.
    ''' </summary>
    Public Sub Clear()
        Dim nIndex As Integer

        For nIndex = 0 To 21
            m_nData(nIndex) = 0
        Next

        m_sDescription = ""
    End Sub

    ''' <summary>
    ''' Tests bit nXCol of row nYRow counted from bit 0, the lowest; for example, nXCol 23 tests
    ''' &amp;H800000.
    ''' </summary>
    Public Function IsBitSet(ByVal nXCol As Integer, ByVal nYRow As Integer) As Boolean
        Dim nBit As Integer

        nBit = m_nData(nYRow)

        Return ((nBit And (2 ^ nXCol)) = 2 ^ nXCol)
    End Function

    Public Function GetDescription() As String
        Return m_sDescription
    End Function

    Public Sub SetDescription(ByVal szDescription As String)
        m_sDescription = szDescription
    End Sub

    ' Are we to draw this?
    Public Sub Include()
        m_bInclude = True
    End Sub

    Public Sub DontInclude()
        m_bInclude = False
    End Sub

    ' Should we draw this?
    Public Function IsIncluded() As Boolean
        Return m_bInclude
    End Function

    Public Function GetMultiColour() As Boolean
        Return m_bMultiColour
    End Function

    Public Sub SetMultiColour(ByVal bMultiColour As Boolean)
        m_bMultiColour = bMultiColour
    End Sub

    ''' <summary>
    ''' Writes one quoted string of 24 characters per row for rows 0 to 20, chON for a set bit and
    ''' chOFF for a clear one, bit 23 first. In BASIC mode the 21 lines are numbered nLineStart,
    ''' nLineStart + nInc and so on, so a start of 1000 with increment 10 gives 1000 to 1200;
    ''' otherwise each line starts with " TEXT". No line break follows the last row.
    ''' </summary>
    Public Function GetDataAsString(ByVal nLineStart As Integer, ByVal nInc As Integer, ByVal chON As String, _
                                    ByVal chOFF As String) As String
        Dim nBit As Integer
        Dim nIndex As Integer
        Dim nRow As Integer
        Dim szData As String = ""
        Dim szLine As String = ""

        If FrmMain.ProgramMode = 1 Then
            szLine = nLineStart & " DATA """
            For nRow = 0 To 20
                nBit = m_nData(nRow)
                For nIndex = 23 To 0 Step -1
                    If (nBit And 2 ^ nIndex) <> 0 Then
                        szLine = szLine & chON
                    Else
                        szLine = szLine & chOFF
                    End If
                Next
                szLine = szLine & """"
                If nRow <> 20 Then
                    szLine = szLine & ControlChars.NewLine
                End If
                szData = szData & szLine
                nLineStart = nLineStart + nInc
                szLine = nLineStart & " DATA """
            Next
        Else
            szLine = " TEXT """
            For nRow = 0 To 20
                nBit = m_nData(nRow)
                For nIndex = 23 To 0 Step -1
                    If (nBit And 2 ^ nIndex) <> 0 Then
                        szLine = szLine & chON
                    Else
                        szLine = szLine & chOFF
                    End If
                Next
                szLine = szLine & """"
                If nRow <> 20 Then
                    szLine = szLine & ControlChars.NewLine
                End If
                szData = szData & szLine
                szLine = " TEXT """
            Next
        End If

        Return szData
    End Function

    ''' <summary>
    ''' Writes the 63 bytes from GetDataFromBytePos, nValsPerLine per line, separated by commas.
    ''' nValCount counts the values already on the current line, and a line break follows when it
    ''' reaches nValsPerLine. With 8 per line, 63 = 7*8 + 7 gives seven full lines and a last line
    ''' of seven, numbered from nLineStart by nInc in BASIC mode. A count below 1 is never reached,
    ''' so all 63 values then share one line.
    ''' </summary>
    Public Function GetDataAsString(ByVal nLineStart As Integer, ByVal nInc As Integer, _
                                    ByVal nValsPerLine As Integer) As String
        Dim nIndex As Integer
        Dim szData As String = ""
        Dim szLine As String = ""
        Dim nValCount As Integer

        nValCount = 1

        If FrmMain.ProgramMode = 1 Then
            szLine = nLineStart & " DATA "
            For nIndex = 0 To 62
                szLine = szLine & GetDataFromBytePos(nIndex)
                ' No separator follows the 63rd value, so the text ends without a comma or line
                ' break.
                If nIndex <> 62 Then
                    If nValCount <> nValsPerLine Then
                        szLine = szLine & ","
                        nValCount = nValCount + 1
                    Else
                        nValCount = 1
                        szLine = szLine & ControlChars.NewLine
                        szData = szData & szLine
                        nLineStart = nLineStart + nInc
                        szLine = nLineStart & " DATA "
                    End If
                End If
            Next
            szData = szData & szLine
        Else
            szLine = " BYTE "
            For nIndex = 0 To 62
                szLine = szLine & GetDataFromBytePos(nIndex)
                If nIndex <> 62 Then
                    If nValCount <> nValsPerLine Then
                        szLine = szLine & ","
                        nValCount = nValCount + 1
                    Else
                        nValCount = 1
                        szLine = szLine & ControlChars.NewLine
                        szData = szData & szLine
                        szLine = " BYTE "
                    End If
                End If
            Next
            szData = szData & szLine
        End If

        Return szData
    End Function

    ''' <summary>
    ''' Maps byte positions 0 to 62 to rows in threes: the row is Int(nBytePos / 3), and the
    ''' remainder picks the high, middle or low byte. For example, position 4 is row 1 with
    ''' remainder 1, giving bits 8 to 15 of row 1.
    ''' </summary>
    Public Function GetDataFromBytePos(ByVal nBytePos) As Integer
        Dim nByte As Integer
        Dim nData As Byte
        Dim nDataIndex As Integer

        nByte = Int(nBytePos / 3)
        nDataIndex = nBytePos - (nByte * 3)
        Select Case nDataIndex
            Case 0
                nData = (m_nData(nByte) >> 16) And &HFF
            Case 1
                nData = (m_nData(nByte) >> 8) And &HFF
            Case 2
                nData = m_nData(nByte) And &HFF
        End Select

        Return nData
    End Function

    ' Flip left to right.
    Public Sub FlipLeftRight()
        Dim nByte As Integer
        Dim nBit As Integer
        Dim nIndex As Integer
        Dim nFlippedRow As Integer
        Dim nRow As Integer
        Dim nFlipArray() As Integer
        Dim nFlipStandard() As Integer = _
        {22, 23, 20, 21, 18, 19, 16, 17, 14, 15, 12, 13, 10, 11, 8, 9, 6, 7, 4, 5, 2, 3, 0, 1}

        ' In multicolour each pixel is a pair of bits, so the table reverses the order of the
        ' pairs and keeps the two bits of each pair in place. Output bit 0 takes input bit 22 and
        ' bit 1 takes bit 23, so the pair at bits 23 and 22 moves to bits 1 and 0.
        nFlipArray = nFlipStandard

        nFlippedRow = 0

        ' Flip for multi-colour mode.
        If m_bMultiColour = True Then
            For nRow = 0 To 21
                nByte = m_nData(nRow)
                nFlippedRow = 0
                For nIndex = 0 To 23
                    If (nByte And 2 ^ nFlipArray(nIndex)) = 2 ^ nFlipArray(nIndex) Then
                        nFlippedRow = nFlippedRow Or (2 ^ nIndex)
                    End If
                Next
                m_nData(nRow) = nFlippedRow
            Next
        Else
            ' Flip for non multi-colour mode.
            For nRow = 0 To 21
                nByte = m_nData(nRow)
                nFlippedRow = 0
                ' In hi-res, bit n moves to bit 23 - n; for example, &H000003 becomes &HC00000 and
                ' &H800001 stays &H800001.
                For nIndex = 23 To 0 Step -1
                    If (nByte And 2 ^ nIndex) = 2 ^ nIndex Then
                        nFlippedRow = nFlippedRow + (2 ^ (23 - nIndex))
                    End If
                Next
                m_nData(nRow) = nFlippedRow
            Next
        End If
    End Sub

    ' Flip up to down.
    Public Sub FlipUpDown()
        Dim nRow As Integer
        Dim nFlipped(21) As Integer

        ' Mirrors rows 0 to 20 about row 10, which stays in place, while row 20 swaps with row 0.
        For nRow = 0 To 20
            nFlipped(nRow) = m_nData(20 - nRow)
        Next

        For nRow = 0 To 21
            m_nData(nRow) = nFlipped(nRow)
        Next
    End Sub

    ' Shift up one line.
    Public Sub ShiftUp()
        Dim nRow As Integer
        Dim nFirstRow As Integer

        ' Rotates rather than shifts: row 0 is saved first, rows 1 to 20 move up one, and the
        ' saved row lands in row 20, so no pixels are lost.
        nFirstRow = m_nData(0)

        For nRow = 1 To 20
            m_nData(nRow - 1) = m_nData(nRow)
        Next

        m_nData(20) = nFirstRow
    End Sub

    ' Shift down one line.
    Public Sub ShiftDown()
        Dim nRow As Integer
        Dim nLastRow As Integer

        ' Row 20 wraps round to row 0; the loop runs downward so that each row is read before it
        ' is overwritten.
        nLastRow = m_nData(20)

        For nRow = 19 To 0 Step -1
            m_nData(nRow + 1) = m_nData(nRow)
        Next

        m_nData(0) = nLastRow
    End Sub

    ' Shift right.
    Public Sub ShiftRight()
        Dim nByte As Integer
        Dim nRow As Integer
        Dim bDat1 As Boolean
        Dim bDat2 As Boolean

        ' Moves the bits toward bit 23, the end Update uses for column 0, by one pixel: one bit in
        ' hi-res, two in multicolour. Bits pushed past bit 23 come back in at the bottom, and in
        ' multicolour bit 22 goes to bit 0 and bit 23 to bit 1, so the pair stays intact. For
        ' example, hi-res &H800001 doubles to &H1000002, gains bit 0 to become &H1000003, and is
        ' masked to &H000003.
        If m_bMultiColour = True Then
            For nRow = 0 To 21
                nByte = m_nData(nRow)
                bDat1 = (nByte And &H400000) <> 0
                bDat2 = (nByte And &H800000) <> 0
                nByte = nByte * 4
                If bDat1 = True Then
                    nByte = nByte Or 1
                End If
                If bDat2 = True Then
                    nByte = nByte Or 2
                End If
                nByte = nByte And &HFFFFFF
                m_nData(nRow) = nByte
            Next
        Else
            For nRow = 0 To 21
                nByte = m_nData(nRow)
                If (nByte And &H800000) <> 0 Then
                    nByte = (nByte * 2) Or 1
                Else
                    nByte = nByte * 2
                End If
                nByte = nByte And &HFFFFFF
                m_nData(nRow) = nByte
            Next
        End If
    End Sub

    ' Shift left.
    Public Sub ShiftLeft()
        Dim nByte As Integer
        Dim nRow As Integer
        Dim bDat1 As Boolean
        Dim bDat2 As Boolean

        ' The inverse of ShiftRight: rows move toward bit 0, and the low bit or pair wraps to the
        ' top, with bit 0 going to 22 and bit 1 to 23 in multicolour. Int of the division drops
        ' the bits shifted out. For example, hi-res &H000003 halves to &H000001 and gains bit 23,
        ' giving &H800001, which ShiftRight turns back into &H000003.
        If m_bMultiColour = True Then
            For nRow = 0 To 21
                nByte = m_nData(nRow)
                bDat1 = (nByte And 1) <> 0
                bDat2 = (nByte And 2) <> 0
                nByte = Int(nByte / 4)
                If bDat1 = True Then
                    nByte = nByte Or &H400000
                End If
                If bDat2 = True Then
                    nByte = nByte Or &H800000
                End If
                m_nData(nRow) = nByte
            Next
        Else
            For nRow = 0 To 21
                nByte = m_nData(nRow)
                If (nByte And 1) <> 0 Then
                    nByte = Int(nByte / 2) Or &H800000
                Else
                    nByte = Int(nByte / 2)
                End If
                nByte = nByte And &HFFFFFF
                m_nData(nRow) = nByte
            Next
        End If
    End Sub

    ' Used for storing data for sprite loading.
    Public Function StoreData(ByVal byData As Byte) As Boolean
        ' Bytes must arrive in the order GetDataFromBytePos gives them: the high, middle and low
        ' byte of row 0, then of row 1, and so on. Every third byte completes a row. The 63rd
        ' byte, row 20's low byte, returns False and resets the row and accumulator, so the next
        ' call starts a new sprite at row 0. For example, bytes 1, 2 and 3 give row &H010203.
        Dim bContinue As Boolean = True
        Dim lData As Long

        lData = byData

        Select Case m_nDataIndex
            Case 0
                m_lData = m_lData Or (lData << 16)
                m_nDataIndex = m_nDataIndex + 1
            Case 1
                m_lData = m_lData Or (lData << 8)
                m_nDataIndex = m_nDataIndex + 1
            Case 2
                m_lData = m_lData Or lData
                m_nData(m_nCurrentRow) = m_lData

                If m_nCurrentRow = 20 Then
                    bContinue = False
                    m_nCurrentRow = 0
                    m_lData = 0
                Else
                    m_nCurrentRow = m_nCurrentRow + 1
                    m_lData = 0
                End If
                m_nDataIndex = 0
        End Select

        Return bContinue
    End Function

    ''' <summary>
    ''' Has the same effect as SetData: it writes one row directly and leaves the StoreData position
    ''' unchanged.
    ''' </summary>
    Public Sub SetLData(ByVal nRow As Integer, ByVal lData As Long)
        m_nData(nRow) = lData
    End Sub
End Class
