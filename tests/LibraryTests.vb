''' <summary>
''' Libraries in a folder of their own (cfgLibPath): new, save, open and browse, and their use
''' from a BASIC program (USELIB and procedure calls).
''' </summary>
Public Class LibraryTests

    ''' <summary>
    ''' These bytes are written as gfx.bin by WriteGfx, and the USELIB test expects them unchanged
    ''' inside the generated .prg at the library's start address.
    ''' </summary>
    Private Shared ReadOnly m_byCode As Byte() = {&HA9, 0, &H60, &HAD, 0, &H71, &H60}

    ''' <summary>An empty library folder as cfgLibPath, saved: the windows reload the settings.</summary>
    Private Shared Function LibFolder(Optional ByVal bUseVarBlockVar As Boolean = False, Optional ByVal bSaveBASICRam As Boolean = False) As String
        ' A fresh GUID-named folder on each call keeps every test's libraries apart, so the
        ' browser in OpenAndBrowseListTheLibraries lists gfx alone.
        Dim szPath As String = Path.Combine(TestFolder, "lib" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(szPath)
        C64PrgGen.My.Settings.cfgLibPath = szPath
        C64PrgGen.My.Settings.cfgUseVarBlockVar = bUseVarBlockVar
        C64PrgGen.My.Settings.cfgSaveBASICRam = bSaveBASICRam
        C64PrgGen.My.Settings.Save()
        Return szPath
    End Function

    ''' <summary>A generated library gfx, written by hand: procedures clear and plot.</summary>
    Private Shared Sub WriteGfx(ByVal szFolder As String, ByVal nStart As Integer)
        ' The var block lies 256 bytes above the start and plot 3 bytes after clear: for nStart =
        ' &H7000 that gives varblock $7100, clear $7000 and plot $7003, the values the browse test
        ' reads back.
        File.WriteAllText(Path.Combine(szFolder, "gfx.def"), "CreateLibrary gfx" & vbCrLf & "*=$" & Hex(nStart) & vbCrLf &
                          "varblock = $" & Hex(nStart + 256) & vbCrLf & "clear = $" & Hex(nStart) & vbCrLf & "plot = $" & Hex(nStart + 3) & vbCrLf)
        File.WriteAllBytes(Path.Combine(szFolder, "gfx.bin"), m_byCode)
    End Sub

    Private Shared Function NewLibraryWindow(ByVal oMain As FrmMain) As frmProgram
        ' The menu click opens the new-library dialog. The handler types the var-block address in
        ' decimal, 49920, which the editor shows as $C300, and then presses OK.
        AnswerDialog(Of dlgNewLibrary)(Sub() Click(oMain.LibraryToolStripMenuItem),
                                       Sub(oDlg)
                                           oDlg.txtLibName.Text = "gfx"
                                           oDlg.txtStartAddress.Text = "$C000"
                                           oDlg.txtVarBlockAddress.Text = "49920"
                                           oDlg.OK_Button.PerformClick()
                                       End Sub)
        ' The new library's editor is the active MDI child once the dialog has closed.
        Return DirectCast(oMain.ActiveMdiChild, frmProgram)
    End Function

    ''' <summary>Generates the BASIC text with Program > Generate .prg > To File; the file's bytes, or Nothing.</summary>
    Private Shared Function GeneratePrg(ByVal oMain As FrmMain, ByVal szProgram As String) As Byte()
        ' Each call writes to its own GUID-named file, so two calls in one test never overwrite
        ' each other.
        Dim szFile As String = Path.Combine(TestFolder, Guid.NewGuid().ToString("N") & ".prg")
        Click(oMain.BASICProgramToolStripMenuItem)
        Dim oChild As frmProgram = DirectCast(oMain.ActiveMdiChild, frmProgram)
        oChild.txtProgram.Text = szProgram
        AnswerFileDialog(Sub() Click(oChild.ToFileToolStripMenuItem), szFile)
        oChild.m_bEdited = False
        oChild.Close()
        ' A missing file means generation failed, and WrongParameterOrLibraryIsAnError relies on
        ' this Nothing.
        Return If(File.Exists(szFile), File.ReadAllBytes(szFile), Nothing)
    End Function

    <Fact>
    Public Sub NewLibraryWindowHoldsItsFirstLines()
        Dim oMain As FrmMain = MainWindow()
        LibFolder()
        Dim oChild As frmProgram = NewLibraryWindow(oMain)
        Assert.Equal("LIB", oChild.m_szProgType)
        ' Take(5) covers the name, a blank line, the origin, another blank line and the var block;
        ' later lines are not checked.
        Assert.Equal({"CreateLibrary gfx", "", "*=$C000", "", "varblock = $C300"}, oChild.txtProgram.Lines.Take(5).ToArray())
    End Sub

    <Fact>
    Public Sub GenerateWritesTheCodeAndTheDefinition()
        Dim oMain As FrmMain = MainWindow()
        Dim szFolder As String = LibFolder()
        Dim oChild As frmProgram = NewLibraryWindow(oMain)
        ' The procedures follow the generated header, so clear and plot are placed from origin
        ' $C000 on and varblock resolves to $C300.
        oChild.txtProgram.AppendText("clear   lda #0" & vbCrLf & "        rts" & vbCrLf & "plot    lda varblock" & vbCrLf & "        sta 53280" & vbCrLf & "        rts" & vbCrLf)
        Click(oChild.GenerateToolStripMenuItem)
        ' The expected .bin begins directly with code, with no address bytes in front. The .def
        ' leaves out the source's blank lines and adds one line per label.
        Assert.Equal(New Byte() {&HA9, 0, &H60, &HAD, 0, &HC3, &H8D, &H20, &HD0, &H60}, File.ReadAllBytes(Path.Combine(szFolder, "gfx.bin")))
        Assert.Equal("CreateLibrary gfx" & vbCrLf & "*=$C000" & vbCrLf & "varblock = $C300" & vbCrLf & "clear = $C000" & vbCrLf & "plot = $C003" & vbCrLf,
                     File.ReadAllText(Path.Combine(szFolder, "gfx.def")))
    End Sub

    <Fact>
    Public Sub SaveWritesTheLibraryFile()
        Dim oMain As FrmMain = MainWindow()
        Dim szFolder As String = LibFolder()
        Dim oChild As frmProgram = NewLibraryWindow(oMain)
        oChild.txtProgram.AppendText("clear   lda #0" & vbCrLf)
        ' Save on the main window's menu writes the active library's text as gfx.lib in
        ' cfgLibPath.
        Click(oMain.SaveToolStripMenuItem)
        Assert.Equal(oChild.txtProgram.Text, File.ReadAllText(Path.Combine(szFolder, "gfx.lib")))
    End Sub

    <Fact>
    Public Sub OpenAndBrowseListTheLibraries()
        Dim oMain As FrmMain = MainWindow()
        Dim szFolder As String = LibFolder()
        ' The generated pair is written by hand, and the gfx.lib beside it is what the Open dialog
        ' loads into a LIB window.
        WriteGfx(szFolder, &H7000)
        File.WriteAllText(Path.Combine(szFolder, "gfx.lib"), "CreateLibrary gfx" & vbCrLf & "*=$7000")
        Dim szDetails As String = ""
        AnswerDialog(Of dlgBrowseLib)(Sub() Click(oMain.LibraryFileToolStripMenuItem),
                                      Sub(oDlg)
                                          szDetails = oDlg.txtDetails.Text
                                          oDlg.OK_Button.PerformClick()
                                      End Sub)
        ' Var block and procedures come from gfx.def alone, because gfx.lib holds only the name
        ' and the start.
        Assert.Equal("Start: $7000" & vbNewLine & "Var block: $7100" & vbNewLine & "Procedures:" & vbNewLine &
                     "  clear $7000" & vbNewLine & "  plot $7003" & vbNewLine, szDetails)
        Dim oChild As frmProgram = DirectCast(oMain.ActiveMdiChild, frmProgram)
        Assert.Equal("LIB", oChild.m_szProgType)
        Assert.Equal("CreateLibrary gfx" & vbCrLf & "*=$7000", oChild.txtProgram.Text)

        ' Tools > Library Browser: the same list, modeless.
        Click(oMain.LibraryBrowserToolStripMenuItem)
        ' The browser is modeless, so it is found among the open forms rather than answered as a
        ' dialog; Single also checks that just one is open.
        Dim oBrowser As dlgBrowseLib = Application.OpenForms.OfType(Of dlgBrowseLib)().Single()
        Assert.Equal({"gfx"}, oBrowser.lstLibraries.Items.Cast(Of String)().ToArray())
        oBrowser.Cancel_Button.PerformClick()
    End Sub

    <Fact>
    Public Sub UseLibPutsTheLibraryInThePrgAndCallsItsProcedures()
        Dim oMain As FrmMain = MainWindow()
        ' The library sits at $7000, below 32768, with cfgSaveBASICRam on.
        WriteGfx(LibFolder(bSaveBASICRam:=True), &H7000)
        Dim byPrg As Byte() = GeneratePrg(oMain, "10 uselib gfx" & vbCrLf & "20 plot 10,20" & vbCrLf & "30 clear")
        ' The expected text spells out what USELIB and the calls become. POKE 56,112 with 0 in 55
        ' gives 112*256 = 28672 = $7000, the library start. The parameters go to $7100 and $7101
        ' (28928, 28929), plot is SYS 28675 ($7003) and clear is SYS 28672.
        Dim byExpected As Byte() = GeneratePrg(oMain, "10 POKE 55,0 : POKE 56,112 : REM USING LIBRARY GFX" & vbCrLf &
                                               "20 POKE 28928,10 : POKE 28929,20 : SYS 28675" & vbCrLf & "30 SYS 28672")
        ' Only the BASIC part is compared, since byPrg runs on past it.
        Assert.Equal(byExpected, byPrg.Take(byExpected.Length))
        ' Below 32768 the .prg runs on to the library, which lies at its address.
        Assert.Equal(m_byCode, byPrg.Skip(2 + &H7000 - 2049).Take(m_byCode.Length))
    End Sub

    <Fact>
    Public Sub LibraryAboveBASICUsesTheVarBlockVariable()
        Dim oMain As FrmMain = MainWindow()
        ' With the library at $C000, its var block is $C100 = 49408.
        WriteGfx(LibFolder(bUseVarBlockVar:=True), &HC000)
        Dim byPrg As Byte() = GeneratePrg(oMain, "10 uselib gfx" & vbCrLf & "20 plot 10,20")
        ' The var-block address is assigned to VB once, and the parameters are poked at VB and
        ' VB+1.
        Dim byExpected As Byte() = GeneratePrg(oMain, "10 VB = 49408 : REM USING LIBRARY GFX" & vbCrLf & "20 POKE VB,10 : POKE VB+1,20 : SYS 49155")
        ' The whole files are compared, so with the library at $C000 nothing of it is added to the
        ' .prg.
        Assert.Equal(byExpected, byPrg)
    End Sub

    <Fact>
    Public Sub WrongParameterOrLibraryIsAnError()
        Dim oMain As FrmMain = MainWindow()
        WriteGfx(LibFolder(), &HC000)
        ' A variable as a parameter is rejected, so no file is written and GeneratePrg returns
        ' Nothing.
        Assert.Null(GeneratePrg(oMain, "10 uselib gfx" & vbCrLf & "20 plot x,20"))
        Assert.Contains("Error: 20 plot x,20"" Invalid or mismatched parameter types", oMain.txtTrace.Text)
        ' An unknown library name fails the same way, with its own trace message.
        Assert.Null(GeneratePrg(oMain, "10 uselib nolib"))
        Assert.Contains("unknown/invalid library", oMain.txtTrace.Text)
    End Sub

End Class
