''' <summary>
''' Editor windows and their files: new, open, save, recent files, edit, find, windows.
''' </summary>
Public Class EditorTests

    ''' <summary>A file in the test folder holding szText.</summary>
    Private Function MakeFile(ByVal szName As String, ByVal szText As String) As String
        ' Every file is made under TestFolder, and the returned full path is what the open and
        ' recent-file checks compare with.
        Dim szPath As String = Path.Combine(TestFolder, szName)
        File.WriteAllText(szPath, szText)
        Return szPath
    End Function

    Private Function Editor(ByVal oMain As FrmMain) As frmProgram
        ' The active MDI child is the window most recently opened or shown, so each call gets the
        ' window the last step brought up.
        Return DirectCast(oMain.ActiveMdiChild, frmProgram)
    End Function

    <Fact>
    Public Sub NewWindowsOfEachTypeShowTheirProgramMenuAndToolbar()
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.BASICProgramToolStripMenuItem)
        Dim oBasic As frmProgram = Editor(oMain)
        Assert.Equal("BASIC", oBasic.m_szProgType)
        Assert.Equal("", oBasic.txtProgram.Text)
        ' The BASIC window sets the main window's ProgramMode to 1.
        Assert.Equal(1, oMain.ProgramMode)
        ' Each program type shows its own Program menu; the BASIC one is visible and the assembler
        ' one is hidden.
        Assert.True(oBasic.ProgramToolStripMenuItemBASIC.Visible)
        Assert.False(oBasic.ProgramToolStripMenuItemAssy.Visible)
        Click(oMain.AssemblerProgramToolStripMenuItem)
        Dim oAssy As frmProgram = Editor(oMain)
        Assert.Equal("ASSY", oAssy.m_szProgType)
        Assert.True(oAssy.ProgramToolStripMenuItemAssy.Visible)
        Click(oMain.PBASICProgramToolStripMenuItem)
        Dim oPBasic As frmProgram = Editor(oMain)
        Assert.Equal("PBASIC", oPBasic.m_szProgType)
        Assert.Equal("", oPBasic.txtProgram.Text)
        ' Each click opens a new window of its own, so the three clicks give three children.
        Assert.Equal(3, oMain.MdiChildren.Length)
        Assert.True(oMain.ToolStripProgram.Visible)
    End Sub

    <Fact>
    Public Sub OpenShowsTheFileTitledWithItsPathTracedAndFirstInRecentList()
        Dim oMain As FrmMain = MainWindow()
        ' Each case pairs an Open menu item with a file name and its contents, one for each
        ' program type.
        For Each oCase In {Tuple.Create(oMain.BASICFileToolStripMenuItem, "open.bas", "10 PRINT ""HI"""),
                           Tuple.Create(oMain.AssemblyFileToolStripMenuItem, "open.asm", "  lda #1"),
                           Tuple.Create(oMain.PBASICFileToolStripMenuItem, "open.prb", "let a = 1")}
            Dim szPath As String = MakeFile(oCase.Item2, oCase.Item3)
            ' The file dialog that the menu item brings up is answered with szPath.
            AnswerFileDialog(Sub() Click(oCase.Item1), szPath)
            Assert.Equal(oCase.Item3, Editor(oMain).txtProgram.Text)
            ' An opened window is titled with its path alone; after Save As the title also carries
            ' the application name.
            Assert.Equal(szPath, Editor(oMain).Text)
            Assert.Contains("Loaded file """ & szPath & """", oMain.txtTrace.Text)
            ' The newest file is at the top of the recent list, and its item's Tag holds the full
            ' path.
            Assert.Equal(szPath, RecentItems(oMain)(0).Tag)
        Next
    End Sub

    <Fact>
    Public Sub SaveAsWritesEachTypeAndSaveThenWritesInPlace()
        Dim oMain As FrmMain = MainWindow()
        ' Each case opens a new empty window of one type and saves it under a name with that
        ' type's extension.
        For Each oCase In {Tuple.Create(oMain.BASICProgramToolStripMenuItem, "saved.bas"),
                           Tuple.Create(oMain.AssemblerProgramToolStripMenuItem, "saved.asm"),
                           Tuple.Create(oMain.PBASICProgramToolStripMenuItem, "saved.prb")}
            Click(oCase.Item1)
            Dim szPath As String = Path.Combine(TestFolder, oCase.Item2)
            Editor(oMain).txtProgram.Text = "first"
            AnswerFileDialog(Sub() Click(oMain.SaveAsToolStripMenuItem), szPath)
            Assert.Equal("first", File.ReadAllText(szPath))
            ' After Save As the title is the configured application name, " - ", then the path.
            Assert.Equal(C64PrgGen.My.Settings.cfgAppName & " - " & szPath, Editor(oMain).Text)
            ' The next Save of the same window must reuse this path without showing a dialog.
            SaveInPlace(oMain, szPath)
        Next
    End Sub

    <Fact>
    Public Sub SaveOfAnOpenedAssemblyFileWritesItInPlace()
        Dim oMain As FrmMain = MainWindow()
        Dim szPath As String = MakeFile("inplace.asm", "  rts")
        ' Here the path comes from opening an existing file rather than from Save As.
        AnswerFileDialog(Sub() Click(oMain.AssemblyFileToolStripMenuItem), szPath)
        SaveInPlace(oMain, szPath)
    End Sub

    ''' <summary>File > Save of the active window writes its changed text to szPath, asking nothing.</summary>
    Private Sub SaveInPlace(ByVal oMain As FrmMain, ByVal szPath As String)
        Editor(oMain).txtProgram.Text = "second"
        ' Any DialogForm that appears would be cancelled; Null asserts that none appeared, so Save
        ' asked for nothing.
        Assert.Null(AnswerForm(Sub() Click(oMain.SaveToolStripMenuItem), "DialogForm", Sub(o) Press(o, "Cancel")))
        Assert.Equal("second", File.ReadAllText(szPath))
    End Sub

    <Fact>
    Public Sub RecentFilesReopenAndAnUnknownExtensionAsksItsType()
        Dim oMain As FrmMain = MainWindow()
        Dim szBas As String = MakeFile("recent.bas", "10 END")
        Dim szOther As String = MakeFile("recent.src", "  nop")
        AnswerFileDialog(Sub() Click(oMain.BASICFileToolStripMenuItem), szBas)
        ' The .src file is opened through the BASIC File item, which adds it to the recent list.
        AnswerFileDialog(Sub() Click(oMain.BASICFileToolStripMenuItem), szOther)
        Editor(oMain).Dispose()
        ' The first Dispose removes the active window, so this second call gets and removes the
        ' other one, leaving no windows open.
        Editor(oMain).Dispose()
        ' Recent items are matched by the path in their Tag; a .bas file reopens as BASIC with no
        ' question asked.
        Click(RecentItems(oMain).First(Function(o) szBas.Equals(o.Tag)))
        Assert.Equal("BASIC", Editor(oMain).m_szProgType)
        Assert.Equal("10 END", Editor(oMain).txtProgram.Text)
        ' The .src extension does not name a program type, so reopening it brings up
        ' dlgConfirmFileType, where assembler is chosen.
        AnswerDialog(Of dlgConfirmFileType)(Sub() Click(RecentItems(oMain).First(Function(o) szOther.Equals(o.Tag))),
                                            Sub(oDlg)
                                                oDlg.rbAssy.Checked = True
                                                oDlg.OK_Button.PerformClick()
                                            End Sub)
        Assert.Equal("ASSY", Editor(oMain).m_szProgType)
        Assert.Equal("  nop", Editor(oMain).txtProgram.Text)
        ' Only the two reopened windows exist, since both earlier windows were disposed.
        Assert.Equal(2, oMain.MdiChildren.Length)
    End Sub

    <Fact>
    Public Sub CutCopyPasteAndUndo()
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.BASICProgramToolStripMenuItem)
        Dim oEditor As frmProgram = Editor(oMain)
        oEditor.txtProgram.Text = "10 PRINT"
        ' Characters 3 to 7 of "10 PRINT" are "PRINT".
        oEditor.txtProgram.Select(3, 5)
        Click(oEditor.ToolStripMenuItemCopy)
        Assert.Equal("PRINT", Clipboard.GetText())
        Click(oEditor.ToolStripMenuItemCut)
        Assert.Equal("10 ", oEditor.txtProgram.Text)
        Click(oEditor.ToolStripMenuItemPaste)
        ' Both pastes go in at the caret, so the text grows by "PRINT" twice.
        Click(oEditor.ToolStripMenuItemPaste)
        Assert.Equal("10 PRINTPRINT", oEditor.txtProgram.Text)
        ' A single Undo takes back only the last paste.
        Click(oEditor.ToolStripMenuItemUndo)
        Assert.Equal("10 PRINT", oEditor.txtProgram.Text)
    End Sub

    <Fact>
    Public Sub CommentAndUncommentSelectionInBasicAndAssembler()
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.BASICProgramToolStripMenuItem)
        Dim oEditor As frmProgram = Editor(oMain)
        ' Set after the window opens, since a new window reloads the saved settings.
        C64PrgGen.My.Settings.cfgSmartComment = True
        oEditor.txtProgram.Text = "10 PRINT" & vbCrLf & "20 END"
        ' 12 characters cover "10 PRINT", the CR LF and "20", so both lines are in the selection.
        oEditor.txtProgram.Select(0, 12)
        Click(oEditor.ToolStripMenuItemCommentSel)
        ' With smart comments a BASIC line gets REM after its line number rather than at the
        ' start.
        Assert.Equal({"10 REM PRINT", "20 REM END"}, oEditor.txtProgram.Lines.Take(2))
        Click(oEditor.ToolStripMenuItemUnCommentSel)
        Assert.Equal("10 PRINT" & vbCrLf & "20 END", oEditor.txtProgram.Text)
        Click(oMain.AssemblerProgramToolStripMenuItem)
        oEditor = Editor(oMain)
        oEditor.txtProgram.Text = "  lda #1" & vbCrLf & "  rts"
        ' An empty selection still comments the caret's line, and only that line.
        oEditor.txtProgram.Select(0, 0)
        Click(oEditor.ToolStripMenuItemCommentSel)
        ' In assembler the ; goes in front of the leading spaces.
        Assert.Equal({";  lda #1", "  rts"}, oEditor.txtProgram.Lines.Take(2))
        Click(oEditor.ToolStripMenuItemUnCommentSel)
        Assert.Equal("  lda #1" & vbCrLf & "  rts", oEditor.txtProgram.Text)
        ' A comment mark at the very start of the text is taken away too.
        oEditor.txtProgram.Text = ";lda #1"
        ' The caret at 0 is on the line that starts the text, so there is no line break before the
        ' mark.
        oEditor.txtProgram.Select(0, 0)
        Click(oEditor.ToolStripMenuItemUnCommentSel)
        Assert.Equal("lda #1", oEditor.txtProgram.Text)
    End Sub

    <Fact>
    Public Sub FindSelectsTheTextAndFindNextTheNextOne()
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.BASICProgramToolStripMenuItem)
        Dim oEditor As frmProgram = Editor(oMain)
        oEditor.txtProgram.Text = "10 PRINT A" & vbCrLf & "20 PRINT B"
        AnswerDialog(Of dlgFind)(Sub() Click(oEditor.ToolStripMenuItemFind),
                                 Sub(oDlg)
                                     ' Lower-case "print" finds "PRINT", so the search ignores
                                     ' case.
                                     oDlg.txtFind.Text = "print"
                                     oDlg.OK_Button.PerformClick()
                                 End Sub)
        Assert.Equal(3, oEditor.txtProgram.SelectionStart)
        Assert.Equal(5, oEditor.txtProgram.SelectionLength)
        Click(oEditor.ToolStripMenuItemFindNext)
        Assert.Equal(15, oEditor.txtProgram.SelectionStart)
    End Sub

    <Fact>
    Public Sub StatusBarFollowsTheCaret()
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.BASICProgramToolStripMenuItem)
        Dim oText As TextBox = Editor(oMain).txtProgram
        oText.Text = "10 PRINT" & vbCrLf & "20 END"
        ' Position 3 is in the first line.
        ClickText(oText, 3)
        Assert.Equal("Line: 1", oMain.ToolStripStatusLabelLine.Text)
        ClickText(oText, 13)
        Assert.Equal("Line: 2", oMain.ToolStripStatusLabelLine.Text)
        Assert.Equal("Col: 4", oMain.ToolStripStatusColumn.Text)
    End Sub

    ''' <summary>Puts the caret at nPos and clicks the text box, as a user's click there does.</summary>
    Private Sub ClickText(ByVal oText As TextBox, ByVal nPos As Integer)
        ' The caret is placed before the click, so whatever handles the click reads the new
        ' position.
        oText.Select(nPos, 0)
        ClickOn(oText)
    End Sub

    <Fact>
    Public Sub WindowMenuArrangesTheEditorWindows()
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.BASICProgramToolStripMenuItem)
        Click(oMain.AssemblerProgramToolStripMenuItem)
        Dim oFirst As Form = oMain.MdiChildren(0), oSecond As Form = oMain.MdiChildren(1)
        Click(oMain.TileVerticallyToolStripMenuItem)
        ' Side by side: same top, and the second starts one window width to the side of the first.
        Assert.Equal(oFirst.Top, oSecond.Top)
        Assert.Equal(oFirst.Width, Math.Abs(oFirst.Left - oSecond.Left))
        Click(oMain.TileHorizontallyToolStripMenuItem)
        ' Stacked: same left, and one starts one window height below the other.
        Assert.Equal(oFirst.Left, oSecond.Left)
        Assert.Equal(oFirst.Height, Math.Abs(oFirst.Top - oSecond.Top))
        Click(oMain.CascadeToolStripMenuItem)
        ' Cascade moves each window by the same amount right and down, so the two offsets match
        ' and are not zero.
        Assert.Equal(oSecond.Left - oFirst.Left, oSecond.Top - oFirst.Top)
        Assert.NotEqual(oFirst.Top, oSecond.Top)
    End Sub

    <Fact>
    Public Sub ExitAndClosingAnEditedWindowAskFirst()
        Dim oMain As FrmMain = MainWindow()
        ' Exit asks first; answering No leaves the main window open.
        Assert.True(AnswerBox(Sub() Click(oMain.ExitToolStripMenuItem), "No"))
        Assert.True(oMain.Visible)
        Click(oMain.BASICProgramToolStripMenuItem)
        Dim oEditor As frmProgram = Editor(oMain)
        oEditor.txtProgram.Text = "10 END"
        ' Closing an edited window asks about its changes; Cancel keeps the window open.
        Assert.True(AnswerBox(Sub() oEditor.Close(), "Cancel"))
        Assert.False(oEditor.IsDisposed)
        ' No closes the window without saving, and the form is disposed.
        Assert.True(AnswerBox(Sub() oEditor.Close(), "No"))
        Assert.True(oEditor.IsDisposed)
    End Sub

    <Fact>
    Public Sub ExitSavesEachEditedWindowAndEndsTheProgram()
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.BASICProgramToolStripMenuItem)
        Editor(oMain).txtProgram.Text = "10 PRINT ""FIRST"""
        Click(oMain.BASICProgramToolStripMenuItem)
        Editor(oMain).txtProgram.Text = "10 PRINT ""SECOND"""
        Dim szFiles() As String = {Path.Combine(TestFolder, "asked1.bas"), Path.Combine(TestFolder, "asked2.bas")}
        ' If Exit never ends the message loop, this timer throws after 10 seconds instead of
        ' letting the test hang.
        Dim oTimeOut As New System.Windows.Forms.Timer With {.Interval = 10000}
        AddHandler oTimeOut.Tick, Sub() Throw New TimeoutException("File > Exit did not end the program")
        ' The program's message loop, as My.MyApplication runs it: it returns when the program ends.
        Answer(Sub()
                   ' The Exit click is queued, so it runs only once Application.Run has started
                   ' the loop.
                   oMain.BeginInvoke(Sub() oMain.ExitToolStripMenuItem.PerformClick())
                   oTimeOut.Start()
                   Application.Run(oMain)
               End Sub, Press("Yes"), Press("Yes"), FileName(szFiles(0)), Press("Yes"), FileName(szFiles(1)))
        ' The timer is disposed so it cannot fire during later tests.
        oTimeOut.Dispose()
        ' The contents are sorted because the order the windows are asked in decides which one
        ' goes to which name.
        Assert.Equal({"10 PRINT ""FIRST""", "10 PRINT ""SECOND"""}, szFiles.Select(Function(s) File.ReadAllText(s)).OrderBy(Function(s) s))
    End Sub

    ''' <summary>The recent files' items of the File menu, newest first.</summary>
    Private Function RecentItems(ByVal oMain As FrmMain) As ToolStripItem()
        ' Only items whose Tag is a String count as recent files; that tag is the path the tests
        ' compare with.
        Return oMain.FileToolStripMenuItem.DropDownItems.Cast(Of ToolStripItem).Where(Function(o) TypeOf o.Tag Is String).ToArray()
    End Function

End Class
