''' <summary>
''' Screen Code Builder, Screen Calculator, Puzzle and About.
''' </summary>
Public Class ScreenToolsTests

    <Fact>
    Public Sub ScreenCodeBuilderFoldsRepeatsAndInsertsAtTheCaret()
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.BASICProgramToolStripMenuItem)
        Dim oEditor As frmProgram = DirectCast(oMain.ActiveMdiChild, frmProgram)
        C64PrgGen.My.Settings.cfgCodeFormatRight = True
        oEditor.txtProgram.Text = "10 PRINT """""
        ' Index 10 lies between the two quotes: "10 PRINT " is nine characters long, so the first
        ' quote is at index 9.
        oEditor.txtProgram.Select(10, 0)
        AnswerDialog(Of frmTools)(Sub() Click(oEditor.ToolStripMenuItemScreenCodeBuilder),
                                  Sub(oTools)
                                      ' Repeated codes are folded into one entry with a count, as
                                      ' {down*3} in the result shows. Both runs end with Button7,
                                      ' after which the codes appear at the caret.
                                      oTools.Button9.PerformClick()
                                      ' Once the last code is deleted, the one before it counts on.
                                      oTools.Button6.PerformClick()
                                      oTools.Button29.PerformClick()
                                      oTools.Button9.PerformClick()
                                      oTools.Button9.PerformClick()
                                      oTools.Button6.PerformClick()
                                      DoubleClickRow(oTools, 1)
                                      oTools.Button7.PerformClick()
                                  End Sub)
        ' The codes land between the quotes, where the caret was.
        Assert.Equal("10 PRINT ""{down*3}{white}{65}""", oEditor.txtProgram.Text)
        ' The toolbar button opens the builder again, empty.
        oEditor.txtProgram.Select(9, 0)
        AnswerDialog(Of frmTools)(Sub() Click(oMain.ToolStripButton12),
                                  Sub(oTools)
                                      DoubleClickRow(oTools, 32)
                                      oTools.Button7.PerformClick()
                                  End Sub)
        Assert.Equal("10 PRINT {space}""{down*3}{white}{65}""", oEditor.txtProgram.Text)
    End Sub

    ''' <summary>Double-clicks the character of grid row nRow, as a user does.</summary>
    Private Sub DoubleClickRow(ByVal oTools As frmTools, ByVal nRow As Integer)
        ' OnCellContentDoubleClick is protected, so it is invoked by reflection. It raises
        ' CellContentDoubleClick for column 1 of the given row, as a real double-click would.
        GetType(DataGridView).GetMethod("OnCellContentDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
            Invoke(oTools.dgScreenCodes, {New DataGridViewCellEventArgs(1, nRow)})
    End Sub

    <Fact>
    Public Sub ScreenCalculatorShowsScreenAndColourAddresses()
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.AssemblerProgramToolStripMenuItem)
        Click(DirectCast(oMain.ActiveMdiChild, frmProgram).ToolStripMenuItemScreenCalc)
        Dim oCalc As dlgScreenCalc = C64PrgGen.My.MyProject.Forms.dlgScreenCalc
        Assert.True(oCalc.Visible)
        oCalc.nudRow.Value = 24
        oCalc.nudColumn.Value = 39
        ' Row 24, column 39 is the last cell of a 40-column screen: 24*40 + 39 = 999. That gives
        ' 1024 + 999 = 2023 for the screen and 55296 + 999 = 56295 for colour.
        Assert.Equal("2023 ($07E7)", oCalc.lblScreenAddr.Text)
        Assert.Equal("56295 ($DBE7)", oCalc.lblColourAddr.Text)
        oCalc.btnClose.PerformClick()
        ' Close disposes the calculator rather than just hiding it.
        Assert.True(oCalc.IsDisposed)
    End Sub

    <Fact>
    Public Sub PuzzleStartsShuffledMovesTilesNextToTheGapAndSaysWhenSolved()
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.PuzzleToolStripMenuItem)
        Dim oPuzzle As frmPzle = C64PrgGen.My.MyProject.Forms.frmPzle
        Assert.True(oPuzzle.Visible)
        ' 0 marks the gap, and a freshly opened puzzle is not in solved order.
        Assert.NotEqual({1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 0}, oPuzzle.m_nBoard)
        ' The gap in the bottom right corner, tile 15 to its left: a tile far from the gap stays.
        oPuzzle.m_nBoard = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 0, 15}
        ' Tile 0 is not next to the gap at index 14, so nothing moves.
        ClickOn(oPuzzle.m_oTiles(0))
        Assert.Equal(1, oPuzzle.m_nBoard(0))
        ' Index 15 is next to the gap, so its tile moves and the board is solved. AnswerBox
        ' answers the message with OK, and its result is asserted.
        Assert.True(AnswerBox(Sub() ClickOn(oPuzzle.m_oTiles(15)), "OK"))
        Assert.Equal({1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 0}, oPuzzle.m_nBoard)
        Assert.Equal("15", oPuzzle.m_oTiles(14).Text)
        ' The gap's tile is hidden after the move.
        Assert.False(oPuzzle.m_oTiles(15).Visible)
        oPuzzle.Close()
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersionAndCloses()
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.AboutToolStripMenuItem)
        Dim oAbout As dlgHelpAboutBox = C64PrgGen.My.MyProject.Forms.dlgHelpAboutBox
        Assert.True(oAbout.Visible)
        Assert.Equal("C64 Program Generator", oAbout.lblProductName.Text)
        ' The version label is built from the assembly's version.
        Assert.Equal("Version " & GetType(FrmMain).Assembly.GetName().Version.ToString(), oAbout.lblVersion.Text)
        oAbout.OK_Button.PerformClick()
        Assert.True(oAbout.IsDisposed)
    End Sub

End Class
