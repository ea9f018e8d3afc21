''' <summary>
''' Drives the assembler editor window through its menu items and checks the files, emulated memory,
''' texts and trace messages that result, and also runs cAssembler directly on arrays of lines.
''' NewAsm opens an assembler window in the main window and fills its text, and the generation items
''' then work on that text. Bytes assembles lines with a fresh cAssembler and cuts the result from
''' m_byMem between m_nStartAddress and m_nEndAddress. The main window's memory, trace box and
''' settings are shared between tests, so each test loads its own text before clicking and reads the
''' result right after.
''' </summary>
Public Class AssemblerTests

    ''' <summary>A new assembler window holding szText.</summary>
    Private Function NewAsm(ByVal szText As String) As frmProgram
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.AssemblerProgramToolStripMenuItem)
        Dim oWin As frmProgram = DirectCast(oMain.ActiveMdiChild, frmProgram)
        oWin.txtProgram.Text = szText
        Return oWin
    End Function

    ''' <summary>Assembles lines as the window's jobs do; returns the errors, leaves the result in oAsm.</summary>
    Private Function AsmLines(ByVal oAsm As cAssembler, ByVal ParamArray szLines() As String) As Integer
        MainWindow()
        Return oAsm.AssembleLines(szLines)
    End Function

    Private Function Bytes(ByVal ParamArray szLines() As String) As Byte()
        Dim oAsm As New cAssembler
        ' Any assembly error fails the test here, before any bytes are cut out.
        Assert.Equal(0, AsmLines(oAsm, szLines))
        ' m_nEndAddress is one past the last byte, so the length is the end minus the start. For
        ' *=$C000, LDA #1 and RTS that is $C003 - $C000 = 3 bytes.
        Return oAsm.m_byMem.Skip(oAsm.m_nStartAddress).Take(oAsm.m_nEndAddress - oAsm.m_nStartAddress).ToArray()
    End Function

    <Fact>
    Public Sub GeneratePrgToFileWritesLoadAddressAndBytes()
        Dim oWin As frmProgram = NewAsm("*=$C000" & vbCrLf & vbTab & "LDA #$01" & vbCrLf & vbTab & "RTS")
        Dim szFile As String = Path.Combine(TestFolder, "tofile.prg")
        AnswerFileDialog(Sub() Click(oWin.ToFileToolStripMenuItem1), szFile)
        ' The load address $C000 comes first, low byte first. Then LDA #$01 is A9 01 and RTS is
        ' 60.
        Assert.Equal(New Byte() {&H0, &HC0, &HA9, &H1, &H60}, File.ReadAllBytes(szFile))
    End Sub

    <Fact>
    Public Sub GenerateP00WritesPC64Header()
        Dim oWin As frmProgram = NewAsm("*=$C000" & vbCrLf & vbTab & "RTS")
        Dim szFile As String = Path.Combine(TestFolder, "mycode.p00")
        AnswerFileDialog(Sub() Click(oWin.ToolStripMenuItemGenp00), szFile)
        ' MYCODE is the file name in upper case without its extension, padded with 12 NULs, so the
        ' header is 8 + 6 + 12 = 26 bytes.
        Dim byHead As Byte() = System.Text.Encoding.ASCII.GetBytes("C64File" & vbNullChar & "MYCODE" & New String(vbNullChar, 12))
        ' The load address $C000 and RTS follow the header.
        Assert.Equal(byHead.Concat({0, &HC0, &H60}.Select(Function(n) CByte(n))), File.ReadAllBytes(szFile))
    End Sub

    <Fact>
    Public Sub GeneratePrgToMemoryFillsRam()
        Dim oWin As frmProgram = NewAsm("*=$C100" & vbCrLf & vbTab & "LDX #7" & vbCrLf & vbTab & "RTS")
        ' The flag is cleared first, so the check below proves that this generation set it.
        C64PrgGen.My.MyProject.Forms.FrmMain.m_oMemory.Updated = False
        Click(oWin.ToMemoryToolStripMenuItem1)
        ' LDX #7 is A2 07 and RTS is 60, placed from the *= address $C100.
        Assert.Equal(New Byte() {&HA2, 7, &H60}, C64PrgGen.My.MyProject.Forms.FrmMain.m_oMemory.m_byRAM.Skip(&HC100).Take(3).ToArray())
        Assert.True(C64PrgGen.My.MyProject.Forms.FrmMain.m_oMemory.Updated)
    End Sub

    ''' <summary>The Opcodes sample gives, line by line, the bytes its comments name (the 6502's opcode table).</summary>
    <Fact>
    Public Sub OpcodesSampleMatchesOpcodeTable()
        Dim oWin As frmProgram = NewAsm("")
        Click(oWin.ToolStripMenuItemASM3)
        Dim oExpected As New List(Of Byte)
        ' Only lines with code before the ';' count; a line that is all comment is skipped.
        For Each szLine As String In oWin.txtProgram.Lines.Where(Function(s) s.Contains(";") AndAlso s.Split(";"c)(0).Trim() <> "")
            ' The immediate lines name the opcode alone ("; $69"); their operand is $32.
            Dim szHex As String = szLine.Split(";"c)(1).Trim().Replace("$", "") & If(szLine.Contains("#$32"), " 32", "")
            oExpected.AddRange(szHex.Split(" "c).Select(Function(s) Convert.ToByte(s, 16)))
        Next
        Click(oWin.ToMemoryToolStripMenuItem1)
        ' The bytes are compared from $1000, where the sample's code is expected to start, for as
        ' many bytes as its comments list.
        Assert.Equal(oExpected.ToArray(), C64PrgGen.My.MyProject.Forms.FrmMain.m_oMemory.m_byRAM.Skip(&H1000).Take(oExpected.Count).ToArray())
    End Sub

    <Fact>
    Public Sub BasicLoaderIsShownAndCopied()
        Dim oWin As frmProgram = NewAsm("*=$C000" & vbCrLf & vbTab & "LDA #1" & vbCrLf & vbTab & "RTS")
        Click(oWin.ToolStripMenuItemGenerateBASICLoader)
        Dim oPreview As frmPreview = oWin.MdiParent.MdiChildren.OfType(Of frmPreview).Single()
        ' SA=49152 is $C000, and N runs from 0 to 2 over the three program bytes.
        Assert.Contains("40 SA=49152" & vbCrLf & "50 FOR N=0 TO 2", oPreview.txtPreview.Text)
        ' 169,1,96 is LDA #1 (A9 01) and RTS (60) written in decimal.
        Assert.EndsWith("100 DATA 169,1,96", oPreview.txtPreview.Text)
        oPreview.btnCopy.PerformClick()
        Assert.Equal(oPreview.txtPreview.Text, Clipboard.GetText())
    End Sub

    ''' <summary>The origin comes from the *= line, or from the dialog when there is none.</summary>
    <Fact>
    Public Sub SysCallIsPutInFrontAndRunsFromBasic()
        Dim oWin As frmProgram = NewAsm("*=$C000" & vbCrLf & vbTab & "RTS")
        Click(oWin.GenerateSYSToolStripMenuItem)
        ' The SYS line goes in at the top as a comment; 49152 is the *= address $C000.
        Assert.StartsWith("; 10 SYS (49152)", oWin.txtProgram.Text)
        Click(oWin.ToMemoryToolStripMenuItem1)
        ' The BASIC line at $0801: link $080F (0F 08) to the end marker, line number 10 (0A 00),
        ' the SYS token 9E, a space, (49152) in ASCII, a 0 ending the line and 00 00 ending the
        ' program, 16 bytes in all.
        Dim byLine As Byte() = {&HF, 8, 10, 0, &H9E, &H20, &H28, &H34, &H39, &H31, &H35, &H32, &H29, 0, 0, 0}
        Assert.Equal(byLine, C64PrgGen.My.MyProject.Forms.FrmMain.m_oMemory.m_byRAM.Skip(&H801).Take(16).ToArray())
        Assert.Equal(&H60, C64PrgGen.My.MyProject.Forms.FrmMain.m_oMemory.m_byRAM(&HC000))

        oWin.txtProgram.Text = vbTab & "RTS"
        ' With no *= line the origin comes from the dialog; $0811 is 2065.
        AnswerDialog(Of dlgGetStartAddress)(Sub() Click(oWin.GenerateSYSToolStripMenuItem),
                                            Sub(o)
                                                o.txtStartAddr.Text = "$0811"
                                                o.OK_Button.PerformClick()
                                            End Sub)
        Assert.StartsWith("; 10 SYS (2065)", oWin.txtProgram.Text)
        ' Assemble returns the number of errors, and the text with the SYS line in front gives
        ' none.
        Assert.Equal(0, New cAssembler().Assemble("prg", ""))
    End Sub

    ''' <summary>The emulator (here touch, making the file "started") starts only on a program that assembled.</summary>
    <Fact>
    Public Sub GenerateAndLoadWritesAutoPrgAndStartsEmulator()
        Dim oWin As frmProgram = NewAsm("*=$C000" & vbCrLf & vbTab & "XYZ")
        Dim szStarted As String = Path.Combine(TestFolder, "started")
        ' The file is removed first, because the checks below can tell that a start happened only
        ' by this file existing.
        File.Delete(szStarted)
        With C64PrgGen.My.Settings
            Dim szOld() As String = {.cfgTempDir, .cfgEmuPath, .cfgEmuParams, .cfgAutoPrg}
            ' touch is given started among its arguments, so a start leaves a file of that name.
            .cfgTempDir = TestFolder : .cfgEmuPath = "/usr/bin/touch" : .cfgEmuParams = "started" : .cfgAutoPrg = "auto.prg"
            ' XYZ is an unknown instruction, so nothing may be started.
            Click(oWin.ToolStripMenuItemGetAndLoad)
            ' Half a second gives any started process time to create the file before its absence
            ' is checked.
            Threading.Thread.Sleep(500)
            Assert.False(File.Exists(szStarted))
            oWin.txtProgram.Text = "*=$C000" & vbCrLf & vbTab & "RTS"
            Click(oWin.ToolStripMenuItemGetAndLoad)
            ' The settings go back before the assertions, so a failing assertion does not leave
            ' them changed for later tests.
            .cfgTempDir = szOld(0) : .cfgEmuPath = szOld(1) : .cfgEmuParams = szOld(2) : .cfgAutoPrg = szOld(3)
        End With
        Assert.Equal(New Byte() {0, &HC0, &H60}, File.ReadAllBytes(Path.Combine(TestFolder, "auto.prg")))
        ' The process runs on its own, so the file is awaited for up to 5 seconds.
        Assert.True(Threading.SpinWait.SpinUntil(Function() File.Exists(szStarted), 5000))
    End Sub

    <Fact>
    Public Sub ReformatLaysOutColumnsAndDropsBlankLines()
        Dim oWin As frmProgram = NewAsm("start lda #1 ;go" & vbCrLf & vbCrLf & "  rts")
        AnswerDialog(Of dlgTidyAssyCode)(Sub() Click(oWin.ToolStripMenuItemReformatCode),
                                         Sub(o)
                                             o.nudColumnWidth.Value = 8
                                             o.chkRemoveBlankLines.Checked = True
                                             o.OK_Button.PerformClick()
                                         End Sub)
        ' Each field is padded to the column width of 8: start gets three spaces, lda five and #1
        ' six. The blank line is gone, and rts, which has no label, starts after eight spaces.
        Assert.Equal("start   lda     #1      ;go" & vbCrLf & "        rts", oWin.txtProgram.Text)
    End Sub

    <Fact>
    Public Sub SamplesAssembleWithoutError()
        Dim oWin As frmProgram = NewAsm("")
        For Each oItem As ToolStripItem In {oWin.ToolStripMenuItemASM1, oWin.ToolStripMenuItemASM2, oWin.ToolStripMenuItemASM3, oWin.ToolStripMenuItemASM4,
                                            oWin.ToolStripMenuItemASM5, oWin.ToolStripMenuItemASM6, oWin.ToolStripMenuItemASM7, oWin.Sample8ToolStripMenuItem, oWin.Sample9ToolStripMenuItem}
            ' Each sample goes into an empty text.
            oWin.txtProgram.Text = ""
            Click(oItem)
            Assert.Equal(0, New cAssembler().Assemble("prg", ""))
        Next
    End Sub

    ''' <summary>
    ''' STX ZP,Y and LDX ZP,Y use zero page,Y (96 20, B6 20). JMP ($FFFC) stores its address low
    ''' byte first (6C FC FF). (ZP), Y still parses as indirect,Y with the space (B1 20), and a bare
    ''' ASL is the accumulator form 0A.
    ''' </summary>
    <Fact>
    Public Sub ZeroPageOrAbsoluteAndIndirectModes()
        ' ZP is known when used, so zero page; FWD is a forward reference, so absolute.
        Assert.Equal(New Byte() {&HA5, &H20, &H8D, &H30, 0, &HB6, &H20, &H6C, &HFC, &HFF, &HA1, &H20, &HB1, &H20, &HA, &H96, &H20},
                     Bytes("ZP = $20", "*=$C000", " LDA ZP", " STA FWD", " LDX ZP,Y", " JMP ($FFFC)", " LDA (ZP,X)", " LDA (ZP), Y", " ASL", " STX ZP,Y", "FWD = $30"))
    End Sub

    <Fact>
    Public Sub BranchesBackwardAndForward()
        ' BNE at $C000 branches back to itself: $C000 - ($C000 + 2) = -2, which is FE. BEQ at
        ' $C002 reaches fwd at $C005: $C005 - $C004 = 1.
        Assert.Equal(New Byte() {&HD0, &HFE, &HF0, 1, &HEA, &H60}, Bytes("*=$C000", "back BNE back", " BEQ fwd", " NOP", "fwd RTS"))
    End Sub

    <Fact>
    Public Sub SeveralOriginsGiveOneSegmentEach()
        Dim oAsm As New cAssembler
        ' BRK at $C010 comes first in the text, and RTS at $C000 comes second.
        Assert.Equal(0, AsmLines(oAsm, "*=$C010", " BRK", "*=$C000", " RTS"))
        Assert.Equal(2, oAsm.m_cPrgs.Count)
        ' The start is the lowest origin, not the first one in the text.
        Assert.Equal(&HC000, oAsm.m_nStartAddress)
        ' The end is one past BRK, the last byte of the highest segment.
        Assert.Equal(&HC011, oAsm.m_nEndAddress)
    End Sub

    <Fact>
    Public Sub ExpressionsAndData()
        ' With V = 10 and L = $C000: <L is 00, >L is C0, V*2+1 = 21 ($15), V/2-1 = 4, 'a' gives
        ' $41 and %101 is 5. WORD writes $C001 and $1234 low byte first. TEXT makes hi $48 $49 and
        ' keeps the space and the ';' inside the quotes as data.
        Assert.Equal(New Byte() {0, &HC0, &H15, 4, &H41, 5, 1, &HC0, &H34, &H12, &H48, &H49, &H20, &H3B},
                     Bytes("V = 10", "*=$C000", "L BYTE <L, >L, V*2+1, V/2-1, 'a', %101", " WORD L+1, $1234", " TEXT ""hi ;"""))
    End Sub

    ''' <summary>Every error is reported with its line, and Assemble returns their number.</summary>
    <Fact>
    Public Sub ErrorsAreReportedWithLineNumbers()
        Dim oWin As frmProgram = NewAsm(String.Join(vbCrLf, " RTS", "*=$C000", " LDA #300", " XYZ", " LDA nowhere", "dup RTS", "dup RTS", " STX $1234,X", " BNE far", "*=$C100", "far RTS"))
        Assert.Equal(7, New cAssembler().Assemble("prg", ""))
        For Each szError As String In {"1: No start address", "3: Value out of range", "4: Unknown instruction XYZ", "5: Undefined label nowhere",
                                       "7: Label dup defined twice", "8: Addressing mode not allowed for STX", "9: Branch out of range"}
            ' Each message is looked for in the main window's trace box.
            Assert.Contains("Error: Line " & szError, C64PrgGen.My.MyProject.Forms.FrmMain.txtTrace.Text)
        Next
    End Sub

    <Fact>
    Public Sub EnterLaysTheLineOutInColumns()
        Dim oWin As frmProgram = NewAsm("loop lda #1")
        ' Auto-indent must be on for Enter to lay the line out.
        C64PrgGen.My.Settings.cfgAutoIndent = True
        ' The caret goes to the end, so Enter ends the line instead of splitting it.
        oWin.txtProgram.Select(oWin.txtProgram.TextLength, 0)
        Raise(oWin.txtProgram, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
        ' Label, mnemonic and operand are separated by tabs, and the new line starts with a tab,
        ' ready for an instruction.
        Assert.Equal("loop" & vbTab & "lda" & vbTab & "#1" & vbCrLf & vbTab, oWin.txtProgram.Text)
        ' A directive line is laid out by ContainsDirective.
        oWin.txtProgram.Text = "msg text 'a b'"
        oWin.txtProgram.Select(oWin.txtProgram.TextLength, 0)
        Raise(oWin.txtProgram, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
        ' The space inside the quoted operand is kept.
        Assert.Equal("msg" & vbTab & "text" & vbTab & "'a b'" & vbCrLf & vbTab, oWin.txtProgram.Text)
    End Sub

    <Fact>
    Public Sub HoveringNumberShowsItsValues()
        Dim oWin As frmProgram = NewAsm(vbTab & "LDA $C000")
        C64PrgGen.My.Settings.cfgShowAssyTooltip = True
        ' The first digit after the $ counts as much as any other.
        For Each nChar As Integer In {6, 7}
            ' The offset of (2, 3) puts the pointer inside the character's cell rather than on its
            ' corner.
            Cursor.Position = oWin.txtProgram.PointToScreen(oWin.txtProgram.GetPositionFromCharIndex(nChar) + New Drawing.Size(2, 3))
            Raise(oWin.txtProgram, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 0, 0, 0))
            ' $C000 is 49152 in decimal.
            Assert.Contains("Dec :49152", oWin.ToolTip1.GetToolTip(oWin.txtProgram))
        Next
    End Sub

End Class
