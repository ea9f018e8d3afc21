Imports C64PrgGen.My

''' <summary>The BASIC and pBASIC jobs of the program editor, driven through its menu items.</summary>
Public Class BasicTests

    Private Const PROGRAM As String = "10 PRINT ""HI""" & vbCrLf & "20 GOTO 10" & vbCrLf

    ''' <summary>What a C64 holds for PROGRAM from $0801: links, line numbers, tokens, zero ends.</summary>
    Private ReadOnly m_byProgram() As Byte = {&HC, 8, 10, 0, &H99, &H20, &H22, &H48, &H49, &H22, 0,
                                             &H15, 8, 20, 0, &H89, &H20, &H31, &H30, 0, 0, 0}

    ''' <summary>A new editor window of the main window (BASIC unless another New item is given) holding szText.</summary>
    Private Function EditorWindow(ByVal szText As String, Optional ByVal oNewItem As ToolStripMenuItem = Nothing) As frmProgram
        Dim oMain As FrmMain = MainWindow()
        ' The BASIC item is used when no other New item is passed.
        Click(If(oNewItem, oMain.BASICProgramToolStripMenuItem))
        Dim oChild As frmProgram = DirectCast(oMain.ActiveMdiChild, frmProgram)
        oChild.txtProgram.Text = szText
        Return oChild
    End Function

    ''' <summary>The program's bytes in the emulated memory from $0800.</summary>
    Private Function Memory(ByVal nLength As Integer) As Byte()
        ' 2048 is $0800, one byte before the program's start at $0801.
        Return MyProject.Forms.FrmMain.m_oMemory.m_byRAM.Skip(2048).Take(nLength).ToArray()
    End Function

    <Fact>
    Public Sub GeneratePrgToFileWritesTheTokenisedProgram()
        Dim oChild As frmProgram = EditorWindow(PROGRAM)
        Dim szFile As String = Path.Combine(TestFolder, "hi.prg")
        ' The file is expected to hold 01 08, the 22 program bytes and seven zero bytes: 31 bytes.
        AnswerFileDialog(Sub() Click(oChild.ToFileToolStripMenuItem), szFile)
        ' Load address, the program, then the zero pad the program adds
        Assert.Equal(New Byte() {1, 8}.Concat(m_byProgram).Concat(New Byte(6) {}), File.ReadAllBytes(szFile))
    End Sub

    <Fact>
    Public Sub GeneratePrgToMemoryPutsTheProgramAt2049()
        Dim oChild As frmProgram = EditorWindow(PROGRAM)
        ' $0800 is set to 255 first, so the check shows that generation writes a zero there.
        MyProject.Forms.FrmMain.m_oMemory.m_byRAM(2048) = 255
        Click(oChild.ToMemoryToolStripMenuItem)
        ' 23 bytes: that zero followed by the 22 program bytes.
        Assert.Equal(New Byte() {0}.Concat(m_byProgram), Memory(23))
    End Sub

    <Fact>
    Public Sub CalcMemoryUsageShowsStartAndEnd()
        Dim oChild As frmProgram = EditorWindow(PROGRAM)
        Dim szShown As String = ""
        AnswerDialog(Of dlgProgStats)(Sub() Click(oChild.CalcMemoryUsageToolStripMenuItem),
                                      Sub(oDlg)
                                          szShown = oDlg.lblStartAddress.Text & " " & oDlg.lblEndAddress.Text
                                          oDlg.OK_Button.PerformClick()
                                      End Sub)
        ' 2069 is $0815, 20 bytes past the start, where the closing 00 00 begin.
        Assert.Equal("2049 ($0801) 2069 ($0815)", szShown)
    End Sub

    <Fact>
    Public Sub GenerateAndLaunchStartsTheEmulatorWithTheAutoRunPrg()
        Dim oChild As frmProgram = EditorWindow(PROGRAM)
        Dim szLog As String = Path.Combine(TestFolder, "emulator.log")
        File.Delete(szLog)
        With MySettings.Default
            .cfgTempDir = TestFolder
            .cfgAutoPrg = "auto.prg"
            ' %prg becomes the path of the generated file, which the log below shows ending in
            ' auto.prg.
            .cfgEmuParams = "-autostart %prg"
            ' The stand-in of stubs/, built beside the tests by .ci/test
            .cfgEmuPath = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(New Uri(GetType(BasicTests).Assembly.CodeBase).LocalPath),
                                                        "../../../../stubs/Emulator/bin/Debug/net48/Emulator.exe"))
        End With
        ' The emulator runs as its own process and appends to emulator.log beside auto.prg in
        ' TestFolder.
        Click(oChild.ToolStripMenuItemGenerateAndLaunch)
        ' The log is polled up to 100 times at 100 ms, so about 10 seconds.
        For i As Integer = 1 To 100
            If File.Exists(szLog) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' The report counts 22 bytes after the two address bytes, loaded at $0801.
        Assert.EndsWith("auto.prg: load address $0801, length 22", File.ReadAllText(szLog).Trim())
        ' Skip(2) drops the load address, leaving only the program bytes.
        Assert.Equal(m_byProgram, File.ReadAllBytes(Path.Combine(TestFolder, "auto.prg")).Skip(2))
    End Sub

    <Fact>
    Public Sub RenumberChangesLinesAndTheirTargets()
        Dim oChild As frmProgram = EditorWindow("")
        oChild.oTestProgs.SelectTestProgram("TESTrenumber")
        AnswerDialog(Of dlgRenumber)(Sub() Click(oChild.ToolStripMenuItemRenumber),
                                     Sub(oDlg)
                                         ' A start of 100 and a step of 10 number the 15 lines
                                         ' from 100 to 240.
                                         oDlg.txtStartLine.Text = "100"
                                         oDlg.txtLineInc.Text = "10"
                                         oDlg.OK_Button.PerformClick()
                                     End Sub)
        ' GOTO, GOSUB, THEN and ON ... GOSUB targets follow their lines to the new numbers.
        ' Numbers inside strings and in REM text stay as they were.
        Assert.Equal({"100 GOTO160:REM ON TEST", "110 GOSUB 240:REM TEST", "120 IF A=30 THEN 240:REM TEST",
                      "130 IF A=30 THEN GOSUB240:REM TEST", "140 IF A=30 THEN GOTO 240:REM TEST",
                      "150 PRINT ""ON 200 GOSUB 50 THEN 200""", "160 END", "170 REM ON A GOSUB 200,300,400,500,600",
                      "180 ON A GOSUB 190,200,210,220,230", "190 RETURN : REM 200", "200 RETURN : REM 300",
                      "210 RETURN : REM 400", "220 RETURN : REM 500", "230 RETURN : REM 600", "240 RETURN:REM TEST"},
                     oChild.txtProgram.Lines)
    End Sub

    <Fact>
    Public Sub RenumberChangesRunAndListTargetsAndKeepsUnknownOnes()
        Dim szLines() As String = {"5 RUN 20", "10 LIST 5-20", "", "20 GOTO 999"}
        ' Renumber takes a start of 1 and a step of 1 and changes the array's elements in place.
        Call New CC64Tools(New TextBox).Renumber(1, 1, szLines)
        ' 5, 10 and 20 become 1, 2 and 3, also after RUN and at both ends of the LIST range. The
        ' empty line stays empty, and 999, which no line has, is left alone.
        Assert.Equal({"1 RUN 3", "2 LIST 1-3", "", "3 GOTO 999"}, szLines)
    End Sub

    <Fact>
    Public Sub ReformatCodeRemovesBlankLinesInsertsSpacesAndChangesCase()
        Dim oChild As frmProgram = EditorWindow("")
        oChild.oTestProgs.SelectTestProgram("TESTtidycode")
        AnswerDialog(Of dlgTidyCode)(Sub() Click(oChild.ToolStripMenuItemReformatBASCode),
                                     Sub(oDlg)
                                         oDlg.radUpperCase.Checked = True
                                         oDlg.OK_Button.PerformClick()
                                     End Sub)
        ' Keywords are upper-cased, but text inside quotes and after REM keeps its case.
        Assert.Equal({"10 GOTO100:REM ON TEST", "15 GOSUB 1000:REM TEST", "35 IF A=30 THEN GOTO 1000:REM TEST",
                      "50 PRINT ""on 200 gosub 50 THEN 200""", "60 PRINT ""ON 200 GOSUB 50 THEN 200"" : REM test",
                      "100 END", "110 REM ON A GOSUB 200,300,400,500,600", "115 ON A GOSUB 200,300,400,500,600",
                      "200 RETURN : REM 200", "300 RETURN : REM 300", "400 RETURN : REM 400", "500 RETURN : REM 500",
                      "600 RETURN : REM 600", "1000 RETURN:REM TEST"}, oChild.txtProgram.Lines)
    End Sub

    <Fact>
    Public Sub EverySampleProgramGeneratesWithoutError()
        Dim oChild As frmProgram = EditorWindow("")
        Dim oSamples = oChild.SampleProgramsToolStripMenuItem.DropDownItems.OfType(Of ToolStripMenuItem)().ToList()
        ' The submenu holds 22 samples.
        Assert.Equal(22, oSamples.Count)
        For Each oSample As ToolStripMenuItem In oSamples
            oChild.txtProgram.Text = ""
            Click(oSample)
            ' Each sample is generated to memory from a text cleared before it was loaded.
            Click(oChild.ToMemoryToolStripMenuItem)
            ' m_bPrgError marks a failed generation; the message names the sample and shows the
            ' trace.
            Assert.False(MyProject.Forms.FrmMain.m_bPrgError, oSample.Text & ": " & MyProject.Forms.FrmMain.txtTrace.Text)
        Next
    End Sub

    <Fact>
    Public Sub HoveringAConstantShowsItsValueAndBelowTheLastLineNothing()
        Dim oChild As frmProgram = EditorWindow("10 POKE BORDER,0" & vbCrLf & "20 END" & vbCrLf)
        ' The constant BORDER = 53280 is removed again in Finally, so later tests do not see it.
        MySettings.Default.cfgCstNames.Add("BORDER")
        MySettings.Default.cfgCstValues.Add("53280")
        Try
            ' Below the last line, an empty one, the text box has no character under the pointer.
            HoverAt(oChild.txtProgram, New Drawing.Point(20, oChild.txtProgram.Height - 10))
            Assert.Equal("", oChild.ToolTip1.GetToolTip(oChild.txtProgram))
            ' Index 11 is the D of BORDER in "10 POKE BORDER,0", so the word under the pointer is
            ' the constant.
            HoverAt(oChild.txtProgram, oChild.txtProgram.GetPositionFromCharIndex(11))
            Assert.Equal("BORDER = 53280", oChild.ToolTip1.GetToolTip(oChild.txtProgram))
        Finally
            MySettings.Default.cfgCstNames.Remove("BORDER")
            MySettings.Default.cfgCstValues.Remove("53280")
        End Try
    End Sub

    ''' <summary>Puts the pointer at a point of the text box and lets it handle the move.</summary>
    Private Sub HoverAt(ByVal oText As TextBox, ByVal ptAt As Drawing.Point)
        ' The pointer is set in screen coordinates, while the event carries the same point in the
        ' text box's own coordinates.
        Cursor.Position = oText.PointToScreen(ptAt)
        Raise(oText, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, ptAt.X, ptAt.Y, 0))
        ' About 200 ms of message pumping lets work queued by the move, such as setting the tool
        ' tip, run before the caller checks it.
        For i As Integer = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    <Fact>
    Public Sub PBASICSampleIsReformattedWithItsBlocksIndented()
        Dim oChild As frmProgram = EditorWindow("", MainWindow().PBASICProgramToolStripMenuItem2)
        Click(oChild.P1ToolStripMenuItem)
        AnswerDialog(Of dlgTidyPBASICCode)(Sub() Click(oChild.ToolStripMenuItem10),
                                           Sub(oDlg)
                                               ' A column width of 2 becomes a two-space indent
                                               ' inside each block.
                                               oDlg.nudColumnWidth.Value = 2
                                               oDlg.radUpperCase.Checked = True
                                               oDlg.OK_Button.PerformClick()
                                           End Sub)
        Dim szText As String = oChild.txtProgram.Text
        ' Lines inside FOR/NEXT, IF/ELSE, REPEAT/UNTIL and DEFPROC/ENDPROC are indented by two
        ' spaces, and the lines opening and closing each block are not. The double space in
        ' THIRDVARIABLE  > 5 is kept.
        Assert.Contains("FOR LOOPVAR = 0 TO 10" & vbCrLf & "  PRINT LOOPVAR" & vbCrLf & "NEXT", szText)
        Assert.Contains("IF THIRDVARIABLE  > 5 THEN" & vbCrLf & "  PRINT THIRDVARIABLE;" & vbCrLf & "  PRINT ""is greater than 5""" & vbCrLf & "ELSE", szText)
        Assert.Contains("REPEAT" & vbCrLf & "  PRINT SECONDVARIABLE" & vbCrLf & "  SECONDVARIABLE = SECONDVARIABLE +1" & vbCrLf & "UNTIL", szText)
        Assert.EndsWith("DEFPROC MYTESTPROC" & vbCrLf & "  PRINT ""in test proc""" & vbCrLf & "ENDPROC", szText)
    End Sub

    <Fact>
    Public Sub LinesOutOfOrderAreReportedFromTheFirstLineAndGenerationEnds()
        Dim oChild As frmProgram = EditorWindow("20 PRINT" & vbCrLf & "10 END")
        Dim oMain As FrmMain = MyProject.Forms.FrmMain
        ' Each of the three generation items must refuse the program in the same way.
        For Each oItem As ToolStripMenuItem In {oChild.ToFileToolStripMenuItem, oChild.ToMemoryToolStripMenuItem, oChild.CalcMemoryUsageToolStripMenuItem}
            oMain.txtTrace.Text = ""
            Click(oItem)
            Assert.Contains("Line numbers are not sequential or invalid. Line 10", oMain.txtTrace.Text)
            ' The window is left as after any finished generation.
            Assert.False(oMain.ToolStripStatusLabel1.Visible Or oMain.ToolStripProgressBar1.Visible, oItem.Text)
            Assert.Equal(Cursors.Arrow, oChild.Cursor)
        Next
    End Sub

    <Fact>
    Public Sub SpacesAfterTokensStayWhereTheLineHasThem()
        ' 1THEN has no space before THEN and gets none; the spaces after IF, THEN and REM are
        ' kept.
        Dim oChild As frmProgram = EditorWindow("10 IF F<1THEN C=0:REM READ IN A BYTE")
        Click(oChild.ToMemoryToolStripMenuItem)
        ' The tokens are IF 8B, < B3, THEN A7, = B2, : 3A and REM 8F, with a space (20) only where
        ' the line has one. The REM text is stored as plain ASCII up to the closing 0.
        Dim byLine() As Byte = New Byte() {&H8B, &H20, &H46, &HB3, &H31, &HA7, &H20, &H43, &HB2, &H30, &H3A, &H8F, &H20}.
            Concat(Text.Encoding.ASCII.GetBytes("READ IN A BYTE")).Concat({0}).ToArray()
        ' Skip(5) drops the zero at $0800, the two link bytes and the two line-number bytes.
        Assert.Equal(byLine, Memory(5 + byLine.Length).Skip(5))
    End Sub

    <Fact>
    Public Sub BlankProgramGenerationEndsWithoutLines()
        ' A program of one space holds no lines.
        Dim oChild As frmProgram = EditorWindow(" ")
        Dim oMain As FrmMain = MyProject.Forms.FrmMain
        For Each oItem As ToolStripMenuItem In {oChild.ToFileToolStripMenuItem, oChild.ToMemoryToolStripMenuItem, oChild.CalcMemoryUsageToolStripMenuItem}
            oChild.txtProgram.Text = " "
            ' Each item shows a form, dlgProgStats for memory usage and DialogForm for the others;
            ' it is closed so the click can return.
            AnswerForm(Sub() Click(oItem), If(oItem Is oChild.CalcMemoryUsageToolStripMenuItem, "dlgProgStats", "DialogForm"), Sub(oForm) oForm.Close())
            Assert.False(oMain.ToolStripStatusLabel1.Visible Or oMain.ToolStripProgressBar1.Visible, oItem.Text)
        Next
    End Sub

    <Fact>
    Public Sub PrintTabEndingTheLineIsNoSyntaxError()
        Dim oChild As frmProgram = EditorWindow("10 PRINT TAB(5)")
        MyProject.Forms.FrmMain.txtTrace.Text = ""
        Click(oChild.ToMemoryToolStripMenuItem)
        Assert.DoesNotContain("error", MyProject.Forms.FrmMain.txtTrace.Text)
        ' The line is PRINT 99, a space, TAB( as the single token A3, 5 as 35, ) as 29, and a 0
        ' ending the line.
        Assert.Equal(New Byte() {&H99, &H20, &HA3, &H35, &H29, 0}, Memory(11).Skip(5))
    End Sub

    <Fact>
    Public Sub StatementsAfterDataAndRepeatedScreenCodesAreTokenised()
        Dim oChild As frmProgram = EditorWindow("10 DATA 1,2:PRINT ""{2*home}""")
        Click(oChild.ToMemoryToolStripMenuItem)
        ' DATA is 83 and its values stay ASCII. After the : (3A), PRINT is still tokenised as 99,
        ' and {2*home} gives 13 twice inside the quotes.
        Assert.Equal(New Byte() {&H83, &H20, &H31, &H2C, &H32, &H3A, &H99, &H20, &H22, &H13, &H13, &H22, 0}, Memory(18).Skip(5))
    End Sub

End Class
