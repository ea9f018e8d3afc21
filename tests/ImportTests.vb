''' <summary>
''' Import of BASIC programs from .prg, .t64 and .d64 files, of binary files as DATA lines, and the
''' D64 images that Create D64 Image and Generate .prg write.
''' </summary>
Public Class ImportTests

    ''' <summary>10 PRINT"HI" as a .prg: load address $0801, link $080B, line 10, tokens, zero ends.</summary>
    Private ReadOnly m_byHello() As Byte = {1, 8, &HB, 8, 10, 0, &H99, 34, 72, 73, 34, 0, 0, 0}

    ''' <summary>Imports a BASIC file through File > Import > BASIC File and returns the new window's text.</summary>
    Private Function ImportBasic(ByVal oMain As FrmMain, ByVal szName As String) As String
        ' BASICFileToolStripMenuItem1 is the BASIC File item of the Import menu, not the one that
        ' opens a source file.
        AnswerFileDialog(Sub() Click(oMain.BASICFileToolStripMenuItem1), Path.Combine(TestFolder, szName))
        ' The import opens a new window, which is then the active child.
        Return DirectCast(oMain.ActiveMdiChild, frmProgram).txtProgram.Text
    End Function

    ''' <summary>A T64 image: header, records (entry type 0 = free), then each program without its load address.</summary>
    Private Function MakeT64(ByVal nMaxEntries As Integer, ByVal nFirstUsed As Integer, ByVal byPrgs()() As Byte) As Byte()
        ' The 32-byte tape signature, padded with zero bytes.
        Dim oData As New List(Of Byte)(System.Text.Encoding.ASCII.GetBytes("C64 tape image file".PadRight(32, Chr(0))))
        ' Version bytes 0, 1, then the maximum and used entry counts as 16-bit little-endian
        ' values, then two reserved zero bytes.
        oData.AddRange({0, 1, CByte(nMaxEntries), 0, CByte(byPrgs.Length), 0, 0, 0})
        ' A 24-byte tape name, padded with spaces, which ends the 64-byte header.
        oData.AddRange(System.Text.Encoding.ASCII.GetBytes("TEST TAPE".PadRight(24)))
        ' Program data starts after the header and the 32-byte record of every slot, used or free.
        Dim nOffset As Integer = 64 + 32 * nMaxEntries
        For nSlot As Integer = 0 To nMaxEntries - 1
            ' Slot nFirstUsed holds program 0; slots before it and after the last program stay
            ' free.
            Dim nPrg As Integer = nSlot - nFirstUsed
            Dim byRecord(31) As Byte
            ' A free slot is left as 32 zero bytes, giving entry type 0.
            If nPrg >= 0 And nPrg < byPrgs.Length Then
                Dim byPrg() As Byte = byPrgs(nPrg)
                ' End address = load address + data length; for m_byHello, $0801 + 12 = $080D.
                Dim nEnd As Integer = byPrg(0) + byPrg(1) * 256 + byPrg.Length - 2
                ' Entry type 1, file type $82, start and end address, two reserved bytes, a 4-byte
                ' data offset, four reserved bytes, then a 16-byte name, 32 bytes in all.
                byRecord = New Byte() {1, &H82, byPrg(0), byPrg(1), CByte(nEnd And 255), CByte(nEnd >> 8), 0, 0,
                            CByte(nOffset And 255), CByte(nOffset >> 8), 0, 0, 0, 0, 0, 0}.
                            Concat(System.Text.Encoding.ASCII.GetBytes(("PRG" & nPrg).PadRight(16))).ToArray()
                ' The next program's data follows this one's, without its 2-byte load address.
                nOffset += byPrg.Length - 2
            End If
            oData.AddRange(byRecord)
        Next
        For Each byPrg As Byte() In byPrgs
            ' Programs are stored in the same order their records point to them, each without its
            ' load address.
            oData.AddRange(byPrg.Skip(2))
        Next
        Return oData.ToArray()
    End Function

    <Fact>
    Public Sub ImportPrgGeneratedByTheProgramGeneratesTheSameProgram()
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.BASICProgramToolStripMenuItem)
        Dim oChild As frmProgram = DirectCast(oMain.ActiveMdiChild, frmProgram)
        oChild.txtProgram.Text = "10 PRINT ""HELLO"";A$" & vbCrLf & "20 GOTO 10"
        ' The program is first generated to a .prg file, which is then imported.
        AnswerFileDialog(Sub() Click(oChild.ToFileToolStripMenuItem), Path.Combine(TestFolder, "first.prg"))

        ' With the default settings, capitals in strings stay capitals, as they were typed.
        Dim szText As String = ImportBasic(oMain, "first.prg")
        ' EndsWith is used because the import puts its own lines before the program.
        Assert.EndsWith("10 PRINT ""HELLO"";A$" & vbCrLf & "20 GOTO 10" & vbCrLf, szText)
        oChild = DirectCast(oMain.ActiveMdiChild, frmProgram)
        Assert.Equal("Imported BASIC File - " & Path.Combine(TestFolder, "first.prg"), oChild.Text)
        AnswerFileDialog(Sub() Click(oChild.ToFileToolStripMenuItem), Path.Combine(TestFolder, "again.prg"))
        ' Generating again from the imported text gives a byte-identical file.
        Assert.Equal(File.ReadAllBytes(Path.Combine(TestFolder, "first.prg")), File.ReadAllBytes(Path.Combine(TestFolder, "again.prg")))

        ' 10 PRINT"AB with its string left open, then 20 END; the import closes the string.
        File.WriteAllBytes(Path.Combine(TestFolder, "open.prg"), {1, 8, &HA, 8, 10, 0, &H99, 34, 65, 66, 0, &HF, 8, 20, 0, &H80, 0, 0, 0})
        Assert.EndsWith(vbCrLf & "10 PRINT""AB""" & vbCrLf & "20 END" & vbCrLf, ImportBasic(oMain, "open.prg"))
    End Sub

    <Fact>
    Public Sub ImportT64ListsTheFirstUsedEntryUnderCommentLines()
        Dim oMain As FrmMain = MainWindow()
        ' Three directory slots, the first one free.
        File.WriteAllBytes(Path.Combine(TestFolder, "tape.t64"), MakeT64(3, 1, {m_byHello}))
        ' The import's lines split on CR LF; the trailing CR LF leaves an empty last element.
        Dim szLines() As String = Split(ImportBasic(oMain, "tape.t64"), vbCrLf)
        ' Six header lines come first, then the program's one line.
        Assert.Equal({"10 PRINT""HI""", ""}, szLines.Skip(6).ToArray())
        ' Every header line starts with !, so it sits in the listing as a comment line.
        Assert.All(szLines.Take(6), Sub(szLine) Assert.StartsWith("!", szLine))
        ' Entry PRG0 comes from slot 1, with the addresses worked out in MakeT64 and type $82.
        Assert.Contains("!- Program   : PRG0 ($801-$80D, type $82)", szLines)
    End Sub

    <Fact>
    Public Sub ImportD64ListsTheChosenProgram()
        Dim oMain As FrmMain = MainWindow()
        Dim oImage As New cD64Image
        oImage.CreateNewImage("disk", "01")
        ' A 4-byte file loading at $0801, added before the program that is picked.
        oImage.AddFile("first", {1, 8, 0, 0})
        oImage.AddFile("hello", m_byHello)
        oImage.SaveImage(Path.Combine(TestFolder, "disk.d64"))

        Dim szText As String = ""
        ' AnswerDialog returns the dialog, so its file list is checked after it has closed.
        Dim oDlg = AnswerDialog(Of dlgD64Image)(Sub() szText = ImportBasic(oMain, "disk.d64"),
                                               Sub(d)
                                                   d.lstFiles.SelectedIndex = 1
                                                   d.OK_Button.PerformClick()
                                               End Sub)
        ' The list shows the image's files in the order they were added, in capitals.
        Assert.Equal({"FIRST", "HELLO"}, oDlg.lstFiles.Items.Cast(Of String)().ToArray())
        Assert.Contains("!- Import of : HELLO" & vbCrLf, szText)
        ' The import's header lines end with a line ending in a dash, and the program follows it.
        Assert.EndsWith("-" & vbCrLf & "10 PRINT""HI""" & vbCrLf, szText)
    End Sub

    <Fact>
    Public Sub ImportNonBasicPrgEndsAfterItsMessage()
        Dim oMain As FrmMain = MainWindow()
        ' This file loads at $C000, not at $0801 as the BASIC files above do.
        File.WriteAllBytes(Path.Combine(TestFolder, "code.prg"), {0, &HC0, &HA9, 0, &H60})
        Dim bMessage As Boolean = False
        AnswerForm(Sub() AnswerFileDialog(Sub() Click(oMain.BASICFileToolStripMenuItem1), Path.Combine(TestFolder, "code.prg")), "MessageBoxForm",
                       Sub(oBox)
                           bMessage = True
                           ' The first button of the message box is pressed to close it.
                           oBox.Controls.OfType(Of Button)().First().PerformClick()
                       End Sub)
        Assert.True(bMessage)
        ' No window is opened after the message.
        Assert.Empty(oMain.MdiChildren)
    End Sub

    <Fact>
    Public Sub ImportBinaryFileGivesNumberedDataLines()
        Dim oMain As FrmMain = MainWindow()
        File.WriteAllBytes(Path.Combine(TestFolder, "data.bin"), {9, 1, 2, 3, 255})
        AnswerDialog(Of dlgImportBin)(Sub() AnswerFileDialog(Sub() Click(oMain.BinaryFileToolStripMenuItem), Path.Combine(TestFolder, "data.bin")),
                                      Sub(d)
                                          d.txtStartLine.Text = "100"
                                          d.txtIncrement.Text = "5"
                                          d.txtValsPerLine.Text = "3"
                                          ' Skipping one byte drops the leading 9, so the data
                                          ' starts at 1.
                                          d.txtSkipBytes.Text = "1"
                                          d.OK_Button.PerformClick()
                                      End Sub)
        Assert.Equal("100 DATA 1,2,3" & vbCrLf & "105 DATA 255", DirectCast(oMain.ActiveMdiChild, frmProgram).txtProgram.Text)
    End Sub

    <Fact>
    Public Sub CreateD64ImageHoldsThePickedPrograms()
        Dim oMain As FrmMain = MainWindow()
        Dim byLong(599) As Byte
        byLong(0) = 1
        byLong(1) = 8
        ' The final byte is set so that the end of a file spanning several sectors is checked too.
        byLong(599) = 77
        File.WriteAllBytes(Path.Combine(TestFolder, "hello.prg"), m_byHello)
        File.WriteAllBytes(Path.Combine(TestFolder, "long.prg"), byLong)
        AnswerDialog(Of dlgNewD64Image)(Sub() Click(oMain.D64ImageToolStripMenuItem),
                                        Sub(d)
                                            d.txtDiskName.Text = "my disk"
                                            d.txtDiskId.Text = "ab"
                                            d.txtImageFile.Text = Path.Combine(TestFolder, "new.d64")
                                            d.lstPrograms.Items.AddRange({Path.Combine(TestFolder, "hello.prg"), Path.Combine(TestFolder, "long.prg")})
                                            d.OK_Button.PerformClick()
                                        End Sub)
        Dim oImage As New cD64Image
        oImage.LoadImage(Path.Combine(TestFolder, "new.d64"))
        ' Files are named after their program file names without the extension, in capitals.
        Assert.Equal({"HELLO", "LONG"}, oImage.GetFileNames())
        Assert.Equal(m_byHello, oImage.GetFile(0))
        Assert.Equal(byLong, oImage.GetFile(1))
        ' 91392 = 17 tracks of 21 sectors of 256 bytes, the start of track 18's BAM sector; the
        ' disk name is at 144 in it, 16 bytes long.
        Assert.Equal("MY DISK", cD64Image.GetText(File.ReadAllBytes(Path.Combine(TestFolder, "new.d64")), 91392 + 144, 16))
    End Sub

    <Fact>
    Public Sub GenerateToD64FileWritesAnImageHoldingTheProgram()
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.BASICProgramToolStripMenuItem)
        Dim oChild As frmProgram = DirectCast(oMain.ActiveMdiChild, frmProgram)
        oChild.txtProgram.Text = "10 PRINT ""HI"""
        ' A plain .prg is generated first, to compare with the file inside the image.
        AnswerFileDialog(Sub() Click(oChild.ToFileToolStripMenuItem), Path.Combine(TestFolder, "plain.prg"))
        ' Choosing a .d64 file brings up a name dialog, answered by setting the name and closing
        ' it with OK.
        AnswerDialog(Of dlgGetPrgName)(Sub() AnswerFileDialog(Sub() Click(oChild.ToFileToolStripMenuItem), Path.Combine(TestFolder, "prog.d64")),
                                       Sub(d)
                                           d.szName = "hi there"
                                           d.DialogResult = DialogResult.OK
                                       End Sub)
        Dim byImage() As Byte = File.ReadAllBytes(Path.Combine(TestFolder, "prog.d64"))
        Dim oImage As New cD64Image
        oImage.LoadImage(Path.Combine(TestFolder, "prog.d64"))
        ' 174848 bytes is 683 sectors of 256, the size of a standard 35-track image.
        Assert.Equal(174848, byImage.Length)
        Assert.Equal({"HI THERE"}, oImage.GetFileNames())
        ' The disk is named after the program, with id "26".
        Assert.Equal("HI THERE", cD64Image.GetText(byImage, 91392 + 144, 16))
        ' The disk id is at byte 162 of the BAM sector.
        Assert.Equal("26", cD64Image.GetText(byImage, 91392 + 162, 2))
        Assert.Equal(File.ReadAllBytes(Path.Combine(TestFolder, "plain.prg")), oImage.GetFile(0))
    End Sub

    ''' <summary>
    ''' Nine files fill the first directory sector (18/1) and chain a second; a 600-byte file takes
    ''' three linked sectors on track 17, the last one giving the index of its last byte.
    ''' </summary>
    <Fact>
    Public Sub D64DirectoryBamAndChainsAreStandard()
        Dim oImage As New cD64Image
        Dim byLong(599) As Byte
        oImage.CreateNewImage("rules", "xy")
        oImage.AddFile("long", byLong)
        For i As Integer = 1 To 8
            oImage.AddFile("f" & i, {1, 8})
        Next
        oImage.SaveImage(Path.Combine(TestFolder, "rules.d64"))
        Dim by() As Byte = File.ReadAllBytes(Path.Combine(TestFolder, "rules.d64"))
        Dim nBam As Integer = 91392
        Dim nDir As Integer = nBam + 256

        ' The BAM sector links to 18/1, the first directory sector, then holds $41 ("A") and a
        ' zero byte.
        Assert.Equal(New Byte() {18, 1, 65, 0}, by.Skip(nBam).Take(4))
        ' The id, a $A0 fill byte, then "2A" in bytes 162 to 166.
        Assert.Equal("XY" & Chr(&HA0) & "2A", cD64Image.GetText(by, nBam + 162, 5))
        ' Free blocks outside track 18: 664 less the long file's 3 and the short ones' 8.
        Assert.Equal(653, Enumerable.Range(1, 35).Where(Function(t) t <> 18).Sum(Function(t) CInt(by(nBam + 4 * t))))
        ' Track 18: 19 sectors less the BAM and two directory sectors.
        Assert.Equal(16, CInt(by(nBam + 4 * 18)))
        ' 18/1 links to the second directory sector, which ends the directory with 0/$FF.
        Assert.Equal(18, CInt(by(nDir)))
        ' The sector byte of 18/1's link gives the second directory sector; its first two bytes
        ' are 0 and $FF.
        Assert.Equal(New Byte() {0, 255}, by.Skip(nBam + 256 * by(nDir + 1)).Take(2))
        Assert.Equal({"LONG", "F1", "F2", "F3", "F4", "F5", "F6", "F7", "F8"}, oImage.GetFileNames())
        ' The long file: a closed PRG of 3 blocks, 254 + 254 + 92 bytes.
        Assert.Equal(New Byte() {&H82, 17}, by.Skip(nDir + 2).Take(2))
        ' The block count's low byte is at byte 30 of the entry.
        Assert.Equal(3, CInt(by(nDir + 30)))
        ' Tracks 1 to 16 hold 16 × 21 sectors before track 17; the entry's start sector is at byte
        ' 4.
        Dim nBlock As Integer = (16 * 21 + by(nDir + 4)) * 256
        For Each nNextTrack As Integer In {17, 17, 0}
            Assert.Equal(nNextTrack, CInt(by(nBlock)))
            ' In the last block the second byte is the index of the last byte used: data starts at
            ' index 2, so 92 bytes end at 93.
            If nNextTrack = 0 Then Assert.Equal(93, CInt(by(nBlock + 1)))
            ' Each block's second byte gives the next sector on track 17; after the last block the
            ' value is not used, since the loop ends.
            nBlock = (16 * 21 + by(nBlock + 1)) * 256
        Next
    End Sub

End Class
