''' <summary>
''' Drives the sprite editor as a user would, from the main window or a program window's menu, and
''' then reads the main window's sprite set through m_oSprites. Each test starts from NoSprites, so
''' sprites are numbered from 1 in the order New creates them. GetData(sprite, row) gives a row's
''' pixels as a number whose leftmost pixel is &amp;H800000. Mouse presses on pbSprite set pixels in
''' cells 16 pixels square, so (5, 5) hits the top-left cell. The round-trip tests write sprites to
''' a file, a listing or emulator memory, empty the set and load them back.
''' </summary>
Public Class SpriteTests

    ''' <summary>The main window with an empty sprite set.</summary>
    Private Function NoSprites() As FrmMain
        Dim oMain As FrmMain = MainWindow()
        ' MainWindow reuses the one main window and its sprite set across tests, so the set is
        ' emptied here; otherwise counts and sprite numbers would depend on earlier tests.
        oMain.m_oSprites.DeleteAllSprites()
        Return oMain
    End Function

    ''' <summary>Opens the sprite editor from the main window's Tools menu; edit works in it, then OK.</summary>
    Private Sub EditFromMainMenu(ByVal oMain As FrmMain, ByVal edit As Action(Of dlgSpriteEdit))
        ' AnswerDialog's timer runs edit and then presses OK while the menu's modal call is still
        ' waiting, and Using disposes the returned dialog once that call is back.
        Using oEditor As Form = AnswerDialog(Of dlgSpriteEdit)(Sub() Click(oMain.SpriteToolStripMenuItem), Sub(oEdit)
                                                                                                    edit(oEdit)
                                                                                                    oEdit.OK_Button.PerformClick()
                                                                                                End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub ToolsMenuEditorDrawsAndErasesPixels()
        Dim oMain As FrmMain = NoSprites()
        EditFromMainMenu(oMain, Sub(oEdit)
                                    oEdit.btnNew.PerformClick()
                                    ' Presses at x 5, 16+5 and 23*16+5 hit columns 0, 1 and 23,
                                    ' and y 20*16+5 hits row 20. The left presses set &H800000 and
                                    ' &H400000 of row 0 and bit 1 of row 20, and the right press
                                    ' below clears &H800000 again.
                                    MouseAt(oEdit.pbSprite, MouseButtons.Left, 5, 5)
                                    MouseAt(oEdit.pbSprite, MouseButtons.Left, 23 * 16 + 5, 20 * 16 + 5)
                                    MouseAt(oEdit.pbSprite, MouseButtons.Left, 16 + 5, 5)
                                    MouseAt(oEdit.pbSprite, MouseButtons.Right, 5, 5)
                                    ' Paste gives the sprite as it was copied, not as it was edited after.
                                    oEdit.btnCopy.PerformClick()
                                    ' At the copy, row 0 is &H400000. This erase takes it to 0 in
                                    ' sprite 1 only, and the paste into the new sprite 2 brings
                                    ' back &H400000.
                                    MouseAt(oEdit.pbSprite, MouseButtons.Right, 16 + 5, 5)
                                    oEdit.btnNew.PerformClick()
                                    oEdit.btnPaste.PerformClick()
                                End Sub)
        Assert.Equal(2, oMain.m_oSprites.GetNumSprites())
        Assert.Equal(0L, oMain.m_oSprites.GetData(1, 0))
        Assert.Equal(1L, oMain.m_oSprites.GetData(1, 20))
        Assert.Equal(&H400000L, oMain.m_oSprites.GetData(2, 0))
    End Sub

    <Fact>
    Public Sub PaletteColourPaintsTheSpriteSwatch()
        Dim oMain As FrmMain = NoSprites()
        EditFromMainMenu(oMain, Sub(oEdit)
                                    oEdit.btnNew.PerformClick()
                                    ' PictureBox2 has no PerformClick, so its Click handler is
                                    ' raised directly. The palette's colour buttons are told apart
                                    ' by the colour number in their Tag, and number 10 paints the
                                    ' swatch OrangeRed.
                                    AnswerDialog(Of dlgPalette)(Sub() ClickOn(oEdit.PictureBox2),
                                                                Sub(oPalette) oPalette.Controls.OfType(Of Button)().First(Function(o) CInt(o.Tag) = 10).PerformClick())
                                    Assert.Equal(Drawing.Color.OrangeRed, oEdit.PictureBox2.BackColor)
                                End Sub)
        ' The chosen number is read from the default dlgPalette instance after the editor has
        ' closed.
        Assert.Equal(10, C64PrgGen.My.MyProject.Forms.dlgPalette.SpriteColour)
    End Sub

    <Fact>
    Public Sub SpriteFileSavesAndLoadsBack()
        Dim oMain As FrmMain = NoSprites()
        Dim szFile As String = Path.Combine(TestFolder, "ball.spt")
        EditFromMainMenu(oMain, Sub(oEdit)
                                    oEdit.btnNew.PerformClick()
                                    oEdit.txtDescription.Text = "ball"
                                    ' Sprite 1 gets the top-left pixel, while sprite 2 stays blank
                                    ' with a description holding an ampersand. The save menu's
                                    ' file dialog is answered with a path in the test folder.
                                    MouseAt(oEdit.pbSprite, MouseButtons.Left, 5, 5)
                                    oEdit.btnNew.PerformClick()
                                    oEdit.txtDescription.Text = "bat & ball"
                                    AnswerFileDialog(Sub() Click(oEdit.ToFileToolStripMenuItem), szFile)
                                End Sub)
        oMain.m_oSprites.DeleteAllSprites()
        EditFromMainMenu(oMain, Sub(oEdit) AnswerFileDialog(Sub() Click(oEdit.FromFileToolStripMenuItem), szFile))
        ' Descriptions come back in capitals with the ampersand kept, and sprite 1's top row is
        ' still the single pixel &H800000.
        Assert.Equal(2, oMain.m_oSprites.GetNumSprites())
        Assert.Equal("BALL", oMain.m_oSprites.GetSpriteDescription(1))
        Assert.Equal("BAT & BALL", oMain.m_oSprites.GetSpriteDescription(2))
        Assert.Equal(&H800000L, oMain.m_oSprites.GetData(1, 0))
    End Sub

    ''' <summary>
    ''' Draws a sprite and writes it to a new window of the kind oNew makes, through Tools > Sprite
    ''' Editor > Save > To Listing; then empties the set and reads it back with Load > From Listing,
    ''' answering that dialog with fill. Returns the listing.
    ''' </summary>
    Private Function ListingRoundTrip(Of T As dlgGetSpriteData)(ByVal oNew As ToolStripMenuItem, ByVal fill As Action(Of T)) As String
        Dim oMain As FrmMain = NoSprites()
        Click(oNew)
        ' The new BASIC or assembler window is the main window's active MDI child, and the editor
        ' is opened from its own menu so that the listing is written into it.
        Dim oChild As frmProgram = DirectCast(oMain.ActiveMdiChild, frmProgram)
        AnswerDialog(Of dlgSpriteEdit)(Sub() Click(oChild.ToolStripMenuItemSpriteEd),
                                       Sub(oEdit)
                                           oEdit.btnNew.PerformClick()
                                           MouseAt(oEdit.pbSprite, MouseButtons.Left, 5, 5)
                                           ' Pixels in column 0 of rows 0 and 20 make both rows
                                           ' &H800000, so the read-back checks that rows far apart
                                           ' both survive.
                                           MouseAt(oEdit.pbSprite, MouseButtons.Left, 5, 20 * 16 + 5)
                                           ' The listing made last is the one pasted, here one shorter than the first.
                                           For Each szStart As String In {"10000", "1000"}
                                               AnswerDialog(Of dlgSpriteDataGen)(Sub() Click(oEdit.ToListingToolStripMenuItem),
                                                                                 Sub(oGen)
                                                                                     oGen.TxtStart.Text = szStart
                                                                                     oGen.chkGenData.Checked = True
                                                                                     ' DATA output is on with 8 values to a line. The
                                                                                     ' first line therefore holds row 0's bytes 128, 0, 0
                                                                                     ' and five zero bytes from the next rows.
                                                                                     oGen.txtDATA.Text = "8"
                                                                                     oGen.OK_Button.PerformClick()
                                                                                 End Sub)
                                           Next
                                           oEdit.OK_Button.PerformClick()
                                       End Sub)
        ' Only the sprite set is emptied; the program window keeps the listing that From Listing
        ' then reads.
        oMain.m_oSprites.DeleteAllSprites()
        AnswerDialog(Of dlgSpriteEdit)(Sub() Click(oChild.ToolStripMenuItemSpriteEd),
                                       Sub(oEdit)
                                           ' T is the options dialog this kind of window opens,
                                           ' and fill sets where reading starts before OK is
                                           ' pressed.
                                           AnswerDialog(Of T)(Sub() Click(oEdit.FromListingToolStripMenuItem),
                                                              Sub(oGet)
                                                                  fill(oGet)
                                                                  oGet.OK_Button.PerformClick()
                                                              End Sub)
                                           oEdit.OK_Button.PerformClick()
                                       End Sub)
        ' One sprite must come back with both drawn rows, so the listing carried the whole sprite.
        Assert.Equal(1, oMain.m_oSprites.GetNumSprites())
        Assert.Equal(&H800000L, oMain.m_oSprites.GetData(1, 0))
        Assert.Equal(&H800000L, oMain.m_oSprites.GetData(1, 20))
        Return oChild.txtProgram.Text
    End Function

    <Fact>
    Public Sub BasicListingNumberedFrom1000ReadsBackFromItsFirstDataLine()
        Dim szListing As String = ListingRoundTrip(Of dlgGetSpriteData)(MainWindow().BASICProgramToolStripMenuItem,
                                                                        Sub(oGet)
                                                                            oGet.chkStart.Checked = True
                                                                            oGet.txtStart.Text = "1010"
                                                                        End Sub)
        Assert.StartsWith("1000 REM " & vbCrLf & "1010 DATA 128,0,0,0,0,0,0,0" & vbCrLf, szListing)
    End Sub

    <Fact>
    Public Sub AssemblerListingReadsBack()
        ' With no start label, reading begins at the listing's first BYTE line, which follows the
        ' comment line.
        Dim szListing As String = ListingRoundTrip(Of dlgGetSpriteDataFromAssy)(MainWindow().AssemblerProgramToolStripMenuItem, Sub(oGet) oGet.chkStart.Checked = False)
        Assert.StartsWith("; " & vbCrLf & " BYTE 128,0,0,0,0,0,0,0" & vbCrLf, szListing)
    End Sub

    <Fact>
    Public Sub SpriteGoesToMemoryAndComesBack()
        Dim oMain As FrmMain = NoSprites()
        oMain.m_oMemory.Clear()
        EditFromMainMenu(oMain, Sub(oEdit)
                                    oEdit.btnNew.PerformClick()
                                    MouseAt(oEdit.pbSprite, MouseButtons.Left, 5, 5)
                                    AnswerDialog(Of dlgGetLoadAddress)(Sub() Click(oEdit.ToMemoryToolStripMenuItem),
                                                                       Sub(oAddress)
                                                                           ' $2000 is given in hex, and the first byte written
                                                                           ' is row 0's top byte, 128, which the memory
                                                                           ' window's hex dump shows as 80.
                                                                           oAddress.txtAddress.Text = "$2000"
                                                                           oAddress.OK_Button.PerformClick()
                                                                       End Sub)
                                End Sub)
        Assert.Equal(128, oMain.m_oMemory.m_byRAM(&H2000))
        Assert.Contains("2000  80 00", oMain.m_frmMemoryChild.txtMemory.Text)
        oMain.m_oSprites.DeleteAllSprites()
        EditFromMainMenu(oMain, Sub(oEdit)
                                    AnswerDialog(Of dlgGetCharDataFromMemory)(Sub() Click(oEdit.FromMemoryToolStripMenuItem),
                                                                              Sub(oGet)
                                                                                  ' 8192 is the same address $2000 written in decimal,
                                                                                  ' and one sprite is read into sprite number 1.
                                                                                  oGet.txtStartAddr.Text = "8192"
                                                                                  oGet.txtNumSprites.Text = "1"
                                                                                  oGet.txtStartSprite.Text = "1"
                                                                                  oGet.OK_Button.PerformClick()
                                                                              End Sub)
                                End Sub)
        Assert.Equal(1, oMain.m_oSprites.GetNumSprites())
        Assert.Equal(&H800000L, oMain.m_oSprites.GetData(1, 0))
    End Sub

    <Fact>
    Public Sub ListingOptionsRejectALineAbove63999AndAnEmptyLabel()
        ' MainWindow is called only for its setup, the test folder and a shown main window, since
        ' both dialogs here are created directly.
        MainWindow()
        Dim oBasic As New dlgGetSpriteData
        AnswerDialog(Of dlgGetSpriteData)(Sub() oBasic.ShowDialog(), Sub(oGet)
                                                                        oGet.chkStart.Checked = True
                                                                        oGet.txtStart.Text = "64000"
                                                                        ' 64000 is above 63999, the highest BASIC line
                                                                        ' number, so OK shows a message box and the dialog
                                                                        ' stays open.
                                                                        AnswerBox(Sub() oGet.OK_Button.PerformClick(), "OK")
                                                                        Assert.True(oGet.Visible)
                                                                        oGet.txtStart.Text = "63999"
                                                                        oGet.OK_Button.PerformClick()
                                                                    End Sub)
        Assert.Equal(DialogResult.OK, oBasic.DialogResult)
        Assert.Equal(63999, oBasic.StartLine)
        Dim oAssy As New dlgGetSpriteDataFromAssy
        AnswerDialog(Of dlgGetSpriteDataFromAssy)(Sub() oAssy.ShowDialog(), Sub(oGet)
                                                                                oGet.chkStart.Checked = True
                                                                                ' With the start-label box ticked and no label, OK
                                                                                ' is refused the same way; the label given next is
                                                                                ' stored without its surrounding spaces.
                                                                                AnswerBox(Sub() oGet.OK_Button.PerformClick(), "OK")
                                                                                Assert.True(oGet.Visible)
                                                                                oGet.txtStart.Text = " SPRITES "
                                                                                oGet.OK_Button.PerformClick()
                                                                            End Sub)
        Assert.True(oAssy.UseStartLabel)
        Assert.Equal("SPRITES", oAssy.StartLabel)
    End Sub

End Class
