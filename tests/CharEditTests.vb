''' <summary>
''' Tests of the character editor dialog, opened either from the main window's Tools menu or from a
''' program window's menu. Each test starts from NoChars, so the main window's character set is
''' empty, and does its steps inside Edit, which opens the editor, runs the steps and presses OK.
''' Pixels are drawn by mouse clicks on pbChar, with coordinates that step in 32-pixel cells, and
''' results are read back from the character set, the program text or the emulated memory. Data
''' written to a listing or to memory is then read back to check the round trip.
''' </summary>
Public Class CharEditTests

    ''' <summary>The main window with an empty character set.</summary>
    Private Function NoChars() As FrmMain
        Dim oMain As FrmMain = MainWindow()
        ' A new CCharSet makes GetNumChars start at 0, so every count the tests assert comes only
        ' from their own btnNew clicks or reads.
        oMain.m_oCharSet = New CCharSet
        Return oMain
    End Function

    ''' <summary>Opens the character editor from oItem (a Tools menu item); edit works in it, then OK.</summary>
    Private Sub Edit(ByVal oItem As ToolStripItem, ByVal edit As Action(Of dlgCharEdit))
        ' The first lambda opens the editor by clicking oItem and the second answers it. The form
        ' the call returns is disposed when the Using block ends.
        Using oEditor As Form = AnswerDialog(Of dlgCharEdit)(Sub() Click(oItem), Sub(oEdit)
                                                                            edit(oEdit)
                                                                            ' OK is pressed last, so the dialog closes only
                                                                            ' after every step of edit has run.
                                                                            oEdit.OK_Button.PerformClick()
                                                                        End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ToolsMenuEditorSetsClearsAndClearsAllPixels()
        Dim oMain As FrmMain = NoChars()
        Edit(oMain.CharToolStripMenuItem, Sub(oEdit)
                                              ' Opened from the main window there is no program
                                              ' window to write to, so To Listing is disabled
                                              ' here.
                                              Assert.False(oEdit.ToListingToolStripMenuItem.Enabled)
                                              oEdit.btnNew.PerformClick()
                                              ' Cells are 32 pixels wide, so x = 37, y = 5 is
                                              ' column 1 of row 0, and x = y = 229 below is column
                                              ' 7 of row 7.
                                              MouseAt(oEdit.pbChar, MouseButtons.Left, 32 + 5, 5)
                                              MouseAt(oEdit.pbChar, MouseButtons.Left, 7 * 32 + 5, 7 * 32 + 5)
                                              ' The right button clears the cell the first left
                                              ' click set.
                                              MouseAt(oEdit.pbChar, MouseButtons.Right, 32 + 5, 5)
                                              ' Row 7 holds 1 because column 7 is the lowest bit;
                                              ' row 0 is back to 0 after the right click.
                                              Assert.Equal({0, 0, 0, 0, 0, 0, 0, 1}, Enumerable.Range(0, 8).Select(Function(n) CInt(oMain.m_oCharSet.GetData(1, n))))
                                              AnswerBox(Sub() oEdit.btnClear.PerformClick(), "Yes")
                                          End Sub)
        ' Clear wipes the pixels but keeps the character itself, so the count is still 1 while row
        ' 7 is now 0.
        Assert.Equal(1, oMain.m_oCharSet.GetNumChars())
        Assert.Equal(0, oMain.m_oCharSet.GetData(1, 7))
    End Sub

    <Fact>
    Public Sub ListingGoesToTheBasicWindowAndReadsBack()
        Dim oMain As FrmMain = NoChars()
        ' The editor is opened from this BASIC window's menu, so its listing items write to and
        ' read from this window's text.
        Click(oMain.BASICProgramToolStripMenuItem)
        Dim oChild As frmProgram = DirectCast(oMain.ActiveMdiChild, frmProgram)
        Edit(oChild.ToolStripMenuItemCharEd, Sub(oEdit)
                                                 oEdit.btnNew.PerformClick()
                                                 ' Column 0 of row 0 is the highest bit, so character
                                                 ' 1 gets 128 in its first byte; character 2 below
                                                 ' gets 1 from column 7.
                                                 MouseAt(oEdit.pbChar, MouseButtons.Left, 5, 5)
                                                 oEdit.btnNew.PerformClick()
                                                 MouseAt(oEdit.pbChar, MouseButtons.Left, 7 * 32 + 5, 5)
                                                 AnswerDialog(Of dlgSpriteDataGen)(Sub() Click(oEdit.ToListingToolStripMenuItem),
                                                                                   Sub(oGen)
                                                                                       oGen.TxtStart.Text = "200"
                                                                                       ' With 4 values per line the 16 bytes of the two
                                                                                       ' characters fill 4 DATA lines, numbered from 200 in
                                                                                       ' steps of 10.
                                                                                       oGen.txtDATA.Text = "4"
                                                                                       oGen.OK_Button.PerformClick()
                                                                                   End Sub)
                                             End Sub)
        Assert.Equal("200 DATA 128,0,0,0" & vbCrLf & "210 DATA 0,0,0,0" & vbCrLf & "220 DATA 1,0,0,0" & vbCrLf & "230 DATA 0,0,0,0" & vbCrLf, oChild.txtProgram.Text)
        ' A fresh set ensures the counts below come only from reading the listing back.
        oMain.m_oCharSet = New CCharSet
        Edit(oChild.ToolStripMenuItemCharEd, Sub(oEdit) Click(oEdit.FromListingToolStripMenuItem))
        Assert.Equal(2, oMain.m_oCharSet.GetNumChars())
        Assert.Equal(128, oMain.m_oCharSet.GetData(1, 0))
        Assert.Equal(1, oMain.m_oCharSet.GetData(2, 0))
    End Sub

    <Fact>
    Public Sub CharactersGoToMemoryAndComeBack()
        Dim oMain As FrmMain = NoChars()
        oMain.m_oMemory.Clear()
        Edit(oMain.CharToolStripMenuItem, Sub(oEdit)
                                              oEdit.btnNew.PerformClick()
                                              ' Column 0 of row 7 puts 128 in the character's byte
                                              ' 7.
                                              MouseAt(oEdit.pbChar, MouseButtons.Left, 5, 7 * 32 + 5)
                                              AnswerDialog(Of dlgGetLoadAddress)(Sub() Click(oEdit.ToMemoryToolStripMenuItem),
                                                                                 Sub(oAddress)
                                                                                     ' 12288 is $3000, the address read back below in hex
                                                                                     ' notation.
                                                                                     oAddress.txtAddress.Text = "12288"
                                                                                     oAddress.OK_Button.PerformClick()
                                                                                 End Sub)
                                              AnswerDialog(Of dlgGetCharDataFromMemory)(Sub() Click(oEdit.FromMemoryToolStripMenuItem),
                                                                                        Sub(oGet)
                                                                                            oGet.txtStartAddr.Text = "$3000"
                                                                                            oGet.txtNumSprites.Text = "1"
                                                                                            ' One character is read from $3000 into slot 3; the
                                                                                            ' set then holds 3 characters.
                                                                                            oGet.txtStartSprite.Text = "3"
                                                                                            oGet.OK_Button.PerformClick()
                                                                                        End Sub)
                                          End Sub)
        ' Byte 7 of the character lands at the load address plus 7.
        Assert.Equal(128, oMain.m_oMemory.m_byRAM(12288 + 7))
        ' The memory window shows the written bytes as hex, the last one being $80 = 128.
        Assert.Contains("3000  00 00 00 00  00 00 00 80", oMain.m_frmMemoryChild.txtMemory.Text)
        Assert.Equal(3, oMain.m_oCharSet.GetNumChars())
        Assert.Equal(128, oMain.m_oCharSet.GetData(3, 7))
    End Sub

    <Fact>
    Public Sub ListingReaderTakesLabelsHexAndCommentsAndStopsAtABadValue()
        Dim oMain As FrmMain = NoChars()
        Click(oMain.AssemblerProgramToolStripMenuItem)
        Dim oChild As frmProgram = DirectCast(oMain.ActiveMdiChild, frmProgram)
        ' A comment line, a labelled .byte line with a hex value and a trailing comment, an
        ' instruction line with no data, and a BYTE line without the dot.
        oChild.txtProgram.Text = "; chars" & vbCrLf & "CHARS .byte $04,6,7,5 ; top" & vbCrLf & " LDA BYTECOUNT" & vbCrLf & "  BYTE 7,7,3,$3"
        Edit(oChild.ToolStripMenuItemCharEd, Sub(oEdit) Click(oEdit.FromListingToolStripMenuItem))
        ' Both data lines give one character of 8 bytes; $04 and $3 are read as 4 and 3, and the
        ' LDA line adds nothing.
        Assert.Equal(New Byte() {4, 6, 7, 5, 7, 7, 3, 3}, Enumerable.Range(0, 8).Select(Function(n) oMain.m_oCharSet.GetData(1, n)))
        ' 256 does not fit in a byte.
        oChild.txtProgram.Text &= vbCrLf & " BYTE 1,256,0,0,0,0,0,0"
        oMain.m_oCharSet = New CCharSet
        ' The bad value brings up a message box, answered with OK.
        Edit(oChild.ToolStripMenuItemCharEd, Sub(oEdit) AnswerBox(Sub() Click(oEdit.FromListingToolStripMenuItem), "OK"))
        ' No character at all is added, not even the eight good bytes before the bad value.
        Assert.Equal(0, oMain.m_oCharSet.GetNumChars())
    End Sub

End Class
