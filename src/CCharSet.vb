''' <summary>
''' The character editor's set (FrmMain.m_oCharSet): 8x8 characters of one byte a row, bit 7 the
''' leftmost pixel. Characters are numbered from 1, as sprites are in CSprites.
''' </summary>
Public Class CCharSet

    Private m_oChars As New List(Of Byte())

    Public Function GetNumChars() As Integer
        Return m_oChars.Count
    End Function

    ''' <summary>Inserts a blank character after character nAfter (0 puts it first).</summary>
    Public Sub AddChar(ByVal nAfter As Integer)
        m_oChars.Insert(nAfter, New Byte(7) {})
    End Sub

    Public Sub ClearChar(ByVal nChar As Integer)
        Array.Clear(m_oChars(nChar - 1), 0, 8)
    End Sub

    Public Function GetData(ByVal nChar As Integer, ByVal nRow As Integer) As Byte
        Return m_oChars(nChar - 1)(nRow)
    End Function

    Public Sub SetData(ByVal nChar As Integer, ByVal nRow As Integer, ByVal byData As Byte)
        m_oChars(nChar - 1)(nRow) = byData
    End Sub

    ''' <summary>Column 0 is the leftmost pixel, bit 7.</summary>
    Public Function IsBitSet(ByVal nChar As Integer, ByVal nCol As Integer, ByVal nRow As Integer) As Boolean
        Return (m_oChars(nChar - 1)(nRow) And (128 >> nCol)) <> 0
    End Function

    Public Sub SetBit(ByVal nChar As Integer, ByVal nRow As Integer, ByVal nCol As Integer, ByVal bState As Boolean)
        If bState Then
            m_oChars(nChar - 1)(nRow) = m_oChars(nChar - 1)(nRow) Or CByte(128 >> nCol)
        Else
            m_oChars(nChar - 1)(nRow) = m_oChars(nChar - 1)(nRow) And Not CByte(128 >> nCol)
        End If
    End Sub

    ''' <summary>
    ''' Character nChar's 8 bytes, nValsPerLine a line: BASIC "n DATA" lines in a BASIC window,
    ''' otherwise assembler " BYTE" lines, as CSprite.GetDataAsString writes them. nLine is the first
    ''' line number and comes back as the next free one.
    ''' </summary>
    Public Function GetCharDataString(ByVal nChar As Integer, ByRef nLine As Integer, ByVal nInc As Integer, ByVal nValsPerLine As Integer) As String
        Dim szData As String = ""
        Dim nRow As Integer

        For nRow = 0 To 7
            If nRow Mod nValsPerLine <> 0 Then
                szData &= ","
            Else
                If nRow > 0 Then szData &= vbCrLf
                If FrmMain.ProgramMode = 1 Then
                    szData &= nLine & " DATA "
                    nLine += nInc
                Else
                    szData &= " BYTE "
                End If
            End If
            szData &= m_oChars(nChar - 1)(nRow)
        Next
        Return szData
    End Function

End Class
