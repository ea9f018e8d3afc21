''' <summary>Memory menu, disassembler and printing, run from the main window.</summary>
Public Class MemoryTests

    ''' <summary>Fills a dialog's text boxes by name and presses OK.</summary>
    Private Shared Function Fill(ByVal ParamArray szNameValues() As String) As Action(Of Form)
        ' Names sit at even positions, each followed by its value. With no arguments, only OK is
        ' pressed, as the BASIC save case does.
        Return Sub(oDlg)
                   For i As Integer = 0 To szNameValues.Length - 1 Step 2
                       ' Controls(name) looks only at the dialog's direct controls, whereas
                       ' OK_Button is found by a search through nested containers.
                       oDlg.Controls(szNameValues(i)).Text = szNameValues(i + 1)
                   Next
                   DirectCast(oDlg.Controls.Find("OK_Button", True)(0), Button).PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Prints onto bitmaps, so that no printer is needed (under Mono every print controller asks
    ''' for one): keeps the text handed to the printer and counts the pages.
    ''' </summary>
    Private Class PagePrinter
        Inherits System.Drawing.Printing.PrintDocument
        ''' <summary>
        ''' Text taken from the main window when printing begins.
        ''' </summary>
        Public m_szText As String
        ''' <summary>
        ''' Pages drawn in the latest run, counted by OnBeginPrint.
        ''' </summary>
        Public m_nPages As Integer

        Protected Overrides Sub OnBeginPrint(ByVal e As System.Drawing.Printing.PrintEventArgs)
            Dim oPage As System.Drawing.Printing.PrintPageEventArgs
            ' Cancelling the begin-print event makes PrintDocument.Print stop before any print
            ' controller starts, so pages are drawn only by the loop below.
            e.Cancel = True
            ' stringToPrint is a private field of FrmMain, read by reflection from its default
            ' instance before any page is drawn.
            m_szText = CStr(GetType(FrmMain).GetField("stringToPrint", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(C64PrgGen.My.MyProject.Forms.FrmMain))
            m_nPages = 0
            Do
                ' Each page gets a fresh 850 x 1100 bitmap with 100-pixel margins, giving a 650 x
                ' 900 margin box. OnPrintPage runs the document's page handler, and the loop
                ' repeats while that handler sets HasMorePages.
                oPage = New System.Drawing.Printing.PrintPageEventArgs(System.Drawing.Graphics.FromImage(New System.Drawing.Bitmap(850, 1100)),
                                                                     New System.Drawing.Rectangle(100, 100, 650, 900), New System.Drawing.Rectangle(0, 0, 850, 1100), Nothing)
                OnPrintPage(oPage)
                m_nPages += 1
            Loop While oPage.HasMorePages
        End Sub
    End Class

    ''' <summary>Prints the active window with File > Print, then shows it with File > Print Preview.</summary>
    Private Shared Function PrintAndPreview(ByVal oMain As FrmMain, ByVal ParamArray answers() As Action(Of Form)) As PagePrinter
        Dim oPrinter As New PagePrinter
        oMain.PrintDocument1 = oPrinter
        ' The answers go to the dialogs that printing opens, such as the range dialog of a memory
        ' window.
        Answer(Sub() Click(oMain.PrintToolStripMenuItem), answers)
        Dim szPrinted As String = oPrinter.m_szText
        Assert.True(oPrinter.m_nPages > 0)
        ' The count is reset so that the preview's pages are checked on their own.
        oPrinter.m_nPages = 0
        ' The preview gets the same answers plus one more, which lets it handle pending messages
        ' and then closes it.
        Answer(Sub() Click(oMain.PrintPreviewToolStripMenuItem), answers.Concat({Sub(oPreview As Form)
                                                                                     Application.DoEvents()
                                                                                     oPreview.Close()
                                                                                 End Sub}).ToArray())
        Assert.True(oPrinter.m_nPages > 0)
        ' Print and preview must hand over the same text.
        Assert.Equal(szPrinted, oPrinter.m_szText)
        Return oPrinter
    End Function

    ''' <summary>The main window with empty memory.</summary>
    Private Shared Function CleanMain() As FrmMain
        Dim oMain As FrmMain = MainWindow()
        ' Memory is zeroed and its Updated flag reset, so each test starts from empty memory.
        oMain.m_oMemory.Clear()
        oMain.m_oMemory.Updated = False
        Return oMain
    End Function

    <Fact>
    Public Sub LoadUsesTheFilesAddressOrATypedOne()
        Dim oMain As FrmMain = CleanMain()
        Dim szFile As String = Path.Combine(TestFolder, "load.bin")
        ' The first two bytes are the load address, low byte first: 0 and $C0 give $C000.
        File.WriteAllBytes(szFile, New Byte() {&H0, &HC0, 1, 2, 3})
        ' Yes takes the file's own address, so only 1, 2 and 3 land at $C000.
        Answer(Sub() Click(oMain.LoadToolStripMenuItem), Press("Yes"), FileName(szFile))
        Assert.Equal(New Byte() {1, 2, 3}, oMain.m_oMemory.m_byRAM.Skip(&HC000).Take(3).ToArray())
        Assert.Contains("C000  01 02 03 00", oMain.m_frmMemoryChild.txtMemory.Text)

        ' With No and a typed address, the whole file, address bytes included, is loaded at $2000.
        Answer(Sub() Click(oMain.LoadToolStripMenuItem), Press("No"), Fill("txtAddress", "$2000"), FileName(szFile))
        Assert.Equal(New Byte() {0, &HC0, 1, 2, 3}, oMain.m_oMemory.m_byRAM.Skip(&H2000).Take(5).ToArray())
        ' The memory window groups bytes in fours, hence the double space.
        Assert.Contains("2000  00 C0 01 02  03 00", oMain.m_frmMemoryChild.txtMemory.Text)
        ' What does not fit below the end of memory is left out.
        Answer(Sub() Click(oMain.LoadToolStripMenuItem), Press("No"), Fill("txtAddress", "$FFFE"), FileName(szFile))
        ' From $FFFE only two bytes fit, at $FFFE and $FFFF, so the last three bytes of the file
        ' are dropped.
        Assert.Equal(New Byte() {0, &HC0}, oMain.m_oMemory.m_byRAM.Skip(&HFFFE).ToArray())
    End Sub

    <Fact>
    Public Sub SaveWritesARangeOrTheBasicBlock()
        Dim oMain As FrmMain = CleanMain()
        Dim szFile As String = Path.Combine(TestFolder, "save")
        oMain.m_oMemory.m_byRAM(&HC000) = 1 : oMain.m_oMemory.m_byRAM(&HC001) = 2
        ' The end address is inclusive and may be decimal: 49153 is $C001, so two bytes follow the
        ' two address bytes.
        Answer(Sub() Click(oMain.SaveToolStripMenuItem1), Fill("txtStartAddr", "$C000", "txtEndAddr", "49153"), FileName(szFile & "1.bin"))
        Assert.Equal(New Byte() {0, &HC0, 1, 2}, File.ReadAllBytes(szFile & "1.bin"))
        ' With the address box unchecked, only the range is written: the single byte at $C001.
        Answer(Sub() Click(oMain.SaveToolStripMenuItem1), Sub(oDlg As dlgSaveMemBlock)
                                                               oDlg.chkIncludeAddress.Checked = False
                                                               Fill("txtStartAddr", "$C001", "txtEndAddr", "$C001")(oDlg)
                                                           End Sub, FileName(szFile & "2.bin"))
        Assert.Equal(New Byte() {2}, File.ReadAllBytes(szFile & "2.bin"))
        ' The BASIC option supplies its own range: two address bytes plus $7800 = 30720 bytes,
        ' with a high address byte of 8.
        Answer(Sub() Click(oMain.SaveToolStripMenuItem1), Sub(oDlg As dlgSaveMemBlock)
                                                               oDlg.optBASIC.Checked = True
                                                               Fill()(oDlg)
                                                           End Sub, FileName(szFile & "3.bin"))
        Assert.Equal(2 + &H7800, File.ReadAllBytes(szFile & "3.bin").Length)
        Assert.Equal(8, File.ReadAllBytes(szFile & "3.bin")(1))
    End Sub

    <Fact>
    Public Sub SetFillsARangeAndTheMemoryWindowShowsIt()
        Dim oMain As FrmMain = CleanMain()
        Click(oMain.ToolStripDispRam)
        ' The inclusive range $C000 to $C002 is filled, and $C003 keeps its zero.
        Answer(Sub() Click(oMain.SetToolStripMenuItem), Fill("txtStartAddr", "$C000", "txtEndAddr", "$C002", "txtValue", "$FF"))
        Assert.Equal(New Byte() {255, 255, 255, 0}, oMain.m_oMemory.m_byRAM.Skip(&HC000).Take(4).ToArray())
        Assert.Contains("C000  FF FF FF 00  00 00 00 00", oMain.m_frmMemoryChild.txtMemory.Text)
        ' ToolStripDispRam brings up the window titled RAM.
        Assert.Equal("RAM", oMain.ActiveMdiChild.Text)
    End Sub

    <Fact>
    Public Sub CopyKeepsAnOverlappingRangeAndClearEmptiesMemory()
        Dim oMain As FrmMain = CleanMain()
        Click(oMain.DisplayToolStripMenuItem)
        Array.Copy(New Byte() {1, 2, 3, 4}, 0, oMain.m_oMemory.m_byRAM, &HC000, 4)
        ' The source $C000 to $C003 overlaps the destination $C001. The result 1,1,2,3,4 shows
        ' that each source byte is read before it is overwritten.
        Answer(Sub() Click(oMain.CopyToolStripMenuItem), Fill("txtStartAddr", "$C000", "txtEndAddr", "$C003", "txtDestAddr", "$C001"))
        Assert.Equal(New Byte() {1, 1, 2, 3, 4}, oMain.m_oMemory.m_byRAM.Skip(&HC000).Take(5).ToArray())
        Assert.Contains("C000  01 01 02 03  04 00", oMain.m_frmMemoryChild.txtMemory.Text)

        ' Clear asks first, and Yes empties all of memory.
        Answer(Sub() Click(oMain.ClearToolStripMenuItem), Press("Yes"))
        Assert.True(oMain.m_oMemory.m_byRAM.All(Function(by) by = 0))
        Assert.Contains("C000  00 00 00 00  00 00", oMain.m_frmMemoryChild.txtMemory.Text)
    End Sub

    <Fact>
    Public Sub CreateDATAWritesNumberedLinesInANewWindow()
        Dim oMain As FrmMain = CleanMain()
        Array.Copy(New Byte() {1, 2, 3, 4, 200}, 0, oMain.m_oMemory.m_byRAM, &HC000, 5)
        Answer(Sub() Click(oMain.CreateDATAToolStripMenuItem),
               Fill("txtStartAddr", "$C000", "txtEndAddr", "$C004", "txtStartLine", "100", "txtIncrement", "10", "txtValsPerLine", "3"))
        Dim oChild As frmProgram = DirectCast(oMain.ActiveMdiChild, frmProgram)
        Assert.Equal("100 DATA 1,2,3" & vbNewLine & "110 DATA 4,200", oChild.txtProgram.Text)
    End Sub

    <Fact>
    Public Sub DisassemblerListsInstructionsAndHidesTheEditorButtons()
        Dim oMain As FrmMain = CleanMain()
        Array.Copy(New Byte() {&HA9, 0, &H20, &HD2, &HFF, &H60, &HD0, &HFA, 2, &HB1, &HFB}, 0, oMain.m_oMemory.m_byRAM, &HC000, 11)
        ' Only the end address is set, and the listing begins at $C000.
        Click(oMain.DisassembleToolStripMenuItem)
        Dim oDis As frmDisassembler = DirectCast(oMain.ActiveMdiChild, frmDisassembler)
        oDis.txtEndAddr.Text = "$C009"
        oDis.btnDisassemble.PerformClick()
        ' A call to a known address gets its name as a remark, and a byte with no instruction
        ' shows as ???. The instruction starting at the end address is listed whole. The text ends
        ' with a line break, hence the final empty line.
        Assert.Equal({"C000  A9 00     LDA #$00", "C002  20 D2 FF  JSR $FFD2  ; CHROUT", "C005  60        RTS",
                      "C006  D0 FA     BNE $C002", "C008  02        ???", "C009  B1 FB     LDA ($FB),Y", ""}, oDis.txtDisassembly.Lines)
        ' While the disassembler is active, ToolStripButton10 is hidden and ToolStripButton2
        ' stays.
        Assert.False(oMain.ToolStripButton10.Available)
        Assert.True(oMain.ToolStripButton2.Available)
    End Sub

    <Fact>
    Public Sub EditorWindowPrintsItsText()
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.BASICProgramToolStripMenuItem)
        ' Two hundred lines need more than one page, which the page count checks.
        DirectCast(oMain.ActiveMdiChild, frmProgram).txtProgram.Text = String.Join(vbNewLine, Enumerable.Range(1, 200).Select(Function(n) n & " PRINT " & n))
        Dim oPrinter As PagePrinter = PrintAndPreview(oMain)
        Assert.StartsWith("1 PRINT 1" & vbNewLine, oPrinter.m_szText)
        Assert.True(oPrinter.m_nPages > 1)
    End Sub

    <Fact>
    Public Sub MemoryWindowPrintsTheChosenRangeAndOnceClosedPrintingIsOff()
        Dim oMain As FrmMain = CleanMain()
        Click(oMain.DisplayToolStripMenuItem)
        ' The range dialog accepts hex without a dollar sign and in lower case.
        Dim oPrinter As PagePrinter = PrintAndPreview(oMain, Fill("txtStartAddr", "c008", "txtEndAddr", "C018"))
        ' Memory lines are eight bytes apart, so the print holds the lines at $C008 and $C010.
        Assert.Equal(2, oPrinter.m_szText.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries).Length)
        Assert.StartsWith("C008  00", oPrinter.m_szText)
        Assert.Contains(vbCrLf & "C010  00", oPrinter.m_szText)
        ' With no window left to print, both print items are turned off.
        oMain.ActiveMdiChild.Close()
        Assert.False(oMain.PrintToolStripMenuItem.Enabled)
        Assert.False(oMain.PrintPreviewToolStripMenuItem.Enabled)
    End Sub

    <Fact>
    Public Sub DisassemblyWindowPrintsTheChosenRange()
        Dim oMain As FrmMain = CleanMain()
        Click(oMain.DisassembleToolStripMenuItem)
        Dim oPrinter As PagePrinter = PrintAndPreview(oMain, Fill("txtStartAddr", "C001", "txtEndAddr", "C003"))
        ' Zeroed memory disassembles as BRK, one byte per line.
        Assert.Equal("C001  00        BRK" & vbCrLf & "C002  00        BRK" & vbCrLf, oPrinter.m_szText)
    End Sub

    <Fact>
    Public Sub RangesMustFitTheirDialog()
        ' an end before the start, a copy past 65535, a print start between two memory lines
        Dim oCases As New Dictionary(Of Form, String()) From {
            {New dlgSetMemory, {"txtStartAddr", "$C001", "txtEndAddr", "$C000", "txtValue", "1"}},
            {New dlgCopyMemory, {"txtStartAddr", "$FF00", "txtEndAddr", "$FFFF", "txtDestAddr", "$FF01"}},
            {New dlgPrintMemory, {"txtStartAddr", "C004", "txtEndAddr", "C010"}}}
        ' Copying $FF00 to $FFFF onto $FF01 would end at $10000. C004 lies between the memory
        ' lines at $C000 and $C008.
        For Each oCase In oCases
            ' The value starts as OK so that the assert fails if the handler never runs. A
            ' rejected range leaves DialogResult at None and keeps the dialog open, so the handler
            ' closes it itself.
            Dim oAfterOK As DialogResult = DialogResult.OK
            Answer(Sub() oCase.Key.ShowDialog(), Sub(oDlg)
                                                     Fill(oCase.Value)(oDlg)
                                                     oAfterOK = oDlg.DialogResult
                                                     oDlg.Close()
                                                 End Sub, Press("OK"))
            Assert.Equal(DialogResult.None, oAfterOK)
        Next
    End Sub

End Class
