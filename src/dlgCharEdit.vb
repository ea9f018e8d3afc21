Imports System.Text.RegularExpressions

''' <summary>
''' Edits FrmMain.m_oCharSet in place, as dlgSpriteEdit edits the sprites: Cancel undoes nothing.
''' Given no program text box (the memory window or no window is active) it works in memory mode,
''' with the listing jobs disabled.
''' </summary>
Public Class dlgCharEdit

    ''' <summary>True once To Listing has put DATA or BYTE lines on the clipboard for the caller to paste.</summary>
    Public GenData As Boolean
    Private m_txtProgram As TextBox
    ''' <summary>A 1-based index into FrmMain.m_oCharSet, 0 while the set is empty.</summary>
    Private m_nCurrentChar As Integer

    Public Sub New(ByVal txtProgram As TextBox)
        InitializeComponent()
        m_txtProgram = txtProgram
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgCharEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_nCurrentChar = Math.Min(1, FrmMain.m_oCharSet.GetNumChars)
        UpdateControls()
    End Sub

    ''' <summary>
    ''' Enables controls from the character count and from whether a program text box was given,
    ''' and shows the current character.
    ''' </summary>
    Private Sub UpdateControls()
        Dim bChars As Boolean = FrmMain.m_oCharSet.GetNumChars > 0

        btnPrev.Enabled = bChars
        btnNext.Enabled = bChars
        btnClear.Enabled = bChars
        ToMemoryToolStripMenuItem.Enabled = bChars
        ToListingToolStripMenuItem.Enabled = bChars And m_txtProgram IsNot Nothing
        FromListingToolStripMenuItem.Enabled = m_txtProgram IsNot Nothing AndAlso Trim(m_txtProgram.Text) <> ""
        If bChars Then txtCharNo.Text = m_nCurrentChar & " of " & FrmMain.m_oCharSet.GetNumChars Else txtCharNo.Text = ""
        pbChar.Refresh()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Past the last character, wraps to 1.
        m_nCurrentChar = m_nCurrentChar Mod FrmMain.m_oCharSet.GetNumChars + 1
        UpdateControls()
    End Sub

    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ' Below 1, wraps to the last character.
        m_nCurrentChar -= 1
        If m_nCurrentChar = 0 Then m_nCurrentChar = FrmMain.m_oCharSet.GetNumChars
        UpdateControls()
    End Sub

    ''' <summary>A blank character goes in after the current one and becomes current.</summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        FrmMain.m_oCharSet.AddChar(m_nCurrentChar)
        m_nCurrentChar += 1
        UpdateControls()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        If MessageBox.Show("Clear this Character?", My.Settings.cfgAppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            FrmMain.m_oCharSet.ClearChar(m_nCurrentChar)
            pbChar.Refresh()
        End If
    End Sub

    ''' <summary>The left button sets the pixel under the pointer, the right button clears it. Cells are 32 px.</summary>
    Private Sub pbChar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pbChar.MouseDown
        If m_nCurrentChar = 0 Or e.X > 255 Or e.Y > 255 Then Return
        FrmMain.m_oCharSet.SetBit(m_nCurrentChar, e.Y \ 32, e.X \ 32, e.Button <> MouseButtons.Right)
        pbChar.Refresh()
    End Sub

    Private Sub pbChar_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pbChar.Paint
        Dim nRow, nCol As Integer

        If m_nCurrentChar = 0 Then Return
        For nRow = 0 To 7
            For nCol = 0 To 7
                If FrmMain.m_oCharSet.IsBitSet(m_nCurrentChar, nCol, nRow) Then
                    e.Graphics.FillRectangle(Brushes.Black, nCol * 32, nRow * 32, 32, 32)
                Else
                    e.Graphics.DrawRectangle(Pens.Black, nCol * 32, nRow * 32, 32, 32)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Puts the whole characters in oBytes (8 bytes each) into the set from character nFirst on,
    ''' overwriting and adding blank characters at the end as needed, and shows character nFirst.
    ''' </summary>
    Private Sub StoreChars(ByVal oBytes As IList(Of Byte), ByVal nFirst As Integer)
        Dim nByte As Integer

        If oBytes.Count < 8 Then
            MessageBox.Show("No character data found.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return
        End If
        For nByte = 0 To (oBytes.Count \ 8) * 8 - 1
            While FrmMain.m_oCharSet.GetNumChars < nFirst + nByte \ 8
                FrmMain.m_oCharSet.AddChar(FrmMain.m_oCharSet.GetNumChars)
            End While
            FrmMain.m_oCharSet.SetData(nFirst + nByte \ 8, nByte Mod 8, oBytes(nByte))
        Next
        m_nCurrentChar = nFirst
        UpdateControls()
    End Sub

    ''' <summary>
    ''' Reads the values of line nLine: a BASIC "n DATA v,v" line (up to a colon) in a BASIC window,
    ''' otherwise an assembler "[label] BYTE v,v" line (up to a semicolon); values in decimal or
    ''' $hex, 0 to 255. Any other line gives no values. A bad value is reported and gives bValid False.
    ''' </summary>
    Private Function GetCharData(ByVal nLine As Integer) As chardata
        Dim oData As New chardata With {.bValid = True}
        Dim oMatch As Match
        Dim nValue As Integer

        If FrmMain.ProgramMode = 1 Then
            oMatch = Regex.Match(m_txtProgram.Lines(nLine), "^\s*\d+\s*DATA\b([^:]*)", RegexOptions.IgnoreCase)
        Else
            oMatch = Regex.Match(m_txtProgram.Lines(nLine), "^\s*(?:\w+:?\s+)?\.?BYTE\b([^;]*)", RegexOptions.IgnoreCase)
        End If
        If oMatch.Success Then
            For Each szValue As String In oMatch.Groups(1).Value.Split(","c)
                If Not GetNumber(szValue, 0, 255, "Not valid data on line: " & m_txtProgram.Lines(nLine), nValue) Then
                    oData.bValid = False
                    Exit For
                End If
                oData.byData(oData.nCount) = CByte(nValue)
                oData.nCount += CByte(1)
            Next
        End If
        Return oData
    End Function

    ''' <summary>All the DATA (or BYTE) values of the listing go into the set from the current character on.</summary>
    Private Sub FromListingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromListingToolStripMenuItem.Click
        Dim oBytes As New List(Of Byte)
        Dim oData As chardata
        Dim nLine As Integer

        For nLine = 0 To m_txtProgram.Lines.GetUpperBound(0)
            oData = GetCharData(nLine)
            If Not oData.bValid Then Return
            oBytes.AddRange(oData.byData.Take(oData.nCount))
        Next
        StoreChars(oBytes, Math.Max(1, m_nCurrentChar))
    End Sub

    ''' <summary>
    ''' Every character goes out as numeric DATA (or BYTE) lines. dlgSpriteDataGen gives the line
    ''' numbering and values per line; its ON/OFF strings and included-sprites choice do not apply.
    ''' </summary>
    Private Sub ToListingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToListingToolStripMenuItem.Click
        Dim oGen As New dlgSpriteDataGen With {.Text = "Character Data Generation"}
        Dim szListing As String = ""
        Dim nLine, nChar As Integer

        AddHandler oGen.Load, Sub()
                                  oGen.chkGenData.Checked = True
                                  oGen.chkGenDataChar.Enabled = False
                                  oGen.GroupBox2.Enabled = False
                              End Sub
        If oGen.ShowDialog <> DialogResult.OK Then Return
        nLine = My.Settings.cfgLineNumber
        For nChar = 1 To FrmMain.m_oCharSet.GetNumChars
            szListing &= FrmMain.m_oCharSet.GetCharDataString(nChar, nLine, My.Settings.cfgLineInc, My.Settings.cfgDATAValsPerLine) & vbCrLf
        Next
        Clipboard.SetText(szListing)
        GenData = True
    End Sub

    ''' <summary>Count characters from an address go into the set from the start character on.</summary>
    Private Sub FromMemoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FromMemoryToolStripMenuItem.Click
        Dim dlgCharData As New dlgGetCharDataFromMemory

        dlgCharData.Text = "Get Character Data From Memory"
        dlgCharData.Label2.Text = "Number of Characters to get"
        dlgCharData.Label3.Text = "Starting at Character number"
        If dlgCharData.ShowDialog = DialogResult.OK Then
            ' The dialog allows a start of 0; characters are numbered from 1.
            StoreChars(FrmMain.m_oMemory.m_byRAM.Skip(dlgCharData.m_nStartAddr).Take(8 * dlgCharData.m_nSprites).ToList(), Math.Max(1, dlgCharData.m_nStartSprite))
        End If
    End Sub

    ''' <summary>Every character goes into memory, 8 bytes each, from the address the user gives.</summary>
    Private Sub ToMemoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToMemoryToolStripMenuItem.Click
        Dim dlgGetLoadAddr As New dlgGetLoadAddress
        Dim nAddr, nChar, nRow As Integer

        dlgGetLoadAddr.Text = "Start Address" : dlgGetLoadAddr.Label1.Text = "Enter Start Address"
        If dlgGetLoadAddr.ShowDialog = DialogResult.OK Then
            nAddr = dlgGetLoadAddr.m_nLoadAddress
            If nAddr + 8 * FrmMain.m_oCharSet.GetNumChars > 65536 Then
                MessageBox.Show("The characters do not fit below address 65536.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return
            End If
            For nChar = 1 To FrmMain.m_oCharSet.GetNumChars
                For nRow = 0 To 7
                    FrmMain.m_oMemory.m_byRAM(nAddr) = FrmMain.m_oCharSet.GetData(nChar, nRow)
                    nAddr += 1
                Next
            Next
            ' Opens or redraws the memory window.
            FrmMain.DisplayToolStripMenuItem_Click(sender, e)
        End If
    End Sub

End Class
