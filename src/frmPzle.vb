''' <summary>
''' Extras > Puzzle: a 4 x 4 sliding-tile puzzle. It starts shuffled; a tile next to the gap slides
''' into it when clicked, and the puzzle says so when the tiles are back in order 1-15.
''' </summary>
Public Class frmPzle

    Private Const cnSide As Integer = 4
    Private Const cnTileSize As Integer = 48

    ''' <summary>The tile number at each position, left to right and top to bottom; 0 is the gap.</summary>
    Friend m_nBoard(cnSide * cnSide - 1) As Integer
    ''' <summary>One button per position, showing the tile there.</summary>
    Friend m_oTiles(cnSide * cnSide - 1) As Button

    Private Sub frmPzle_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim nPos As Integer
        For nPos = 0 To m_nBoard.Length - 1
            m_nBoard(nPos) = (nPos + 1) Mod m_nBoard.Length
            m_oTiles(nPos) = New Button
            m_oTiles(nPos).Tag = nPos
            m_oTiles(nPos).Font = New Font(Me.Font.FontFamily, 12, FontStyle.Bold)
            m_oTiles(nPos).SetBounds((nPos Mod cnSide) * cnTileSize, (nPos \ cnSide) * cnTileSize, cnTileSize, cnTileSize)
            AddHandler m_oTiles(nPos).Click, AddressOf Tile_Click
            Me.Controls.Add(m_oTiles(nPos))
        Next
        Me.ClientSize = New Size(cnSide * cnTileSize, cnSide * cnTileSize)

        ' Shuffle with random legal moves from the solved order, so the puzzle can always be solved.
        Dim oRandom As New Random
        Do
            For nMove As Integer = 1 To 200
                MoveTile(Array.IndexOf(m_nBoard, 0) + Choose(oRandom.Next(1, 5), -1, 1, -cnSide, cnSide))
            Next
        Loop While IsSolved()
        ShowBoard()
    End Sub

    Private Sub Tile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If MoveTile(CInt(DirectCast(sender, Button).Tag)) Then
            ShowBoard()
            If IsSolved() Then
                MessageBox.Show("Solved!", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>Slides the tile at nPos into the gap if the gap is next to it; returns True if it moved.</summary>
    Private Function MoveTile(ByVal nPos As Integer) As Boolean
        Dim nGap As Integer = Array.IndexOf(m_nBoard, 0)
        If nPos < 0 Or nPos >= m_nBoard.Length Then Return False
        ' Next to the gap: one row apart in the same column, or one column apart in the same row.
        If Not ((nPos Mod cnSide = nGap Mod cnSide And Math.Abs(nPos - nGap) = cnSide) Or
                (nPos \ cnSide = nGap \ cnSide And Math.Abs(nPos - nGap) = 1)) Then Return False
        m_nBoard(nGap) = m_nBoard(nPos)
        m_nBoard(nPos) = 0
        Return True
    End Function

    Private Function IsSolved() As Boolean
        For nPos As Integer = 0 To m_nBoard.Length - 2
            If m_nBoard(nPos) <> nPos + 1 Then Return False
        Next
        Return True
    End Function

    Private Sub ShowBoard()
        For nPos As Integer = 0 To m_nBoard.Length - 1
            m_oTiles(nPos).Text = CStr(m_nBoard(nPos))
            m_oTiles(nPos).Visible = m_nBoard(nPos) <> 0
        Next
    End Sub

End Class
