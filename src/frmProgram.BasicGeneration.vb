' Converts BASIC source, taken from the txtProgram editor or from a text file, into a tokenised
' program with CC64Prg, and either reports its address range, writes it to a file, or loads it
' into emulated memory. Each generation routine first clears the shared FrmMain flags m_bPrgError
' and m_bHalt, then checks the line-number sequence and loads screen codes. It then runs three
' structure checks as warnings only, tokenises line by line while stepping the progress bar, and
' ends at a GenerationDone label that restores the status bar and cursor. The remaining handlers
' run the assembler, apply tidy dialogs to the editor text, show caret position, and show a
' tooltip for a named constant under the mouse. Option Compare Text makes every string comparison
' and Select Case range here case-insensitive.
Option Compare Text

Imports C64PrgGen.C64Structs
Imports System.IO
Imports System.Diagnostics


Partial Public Class frmProgram
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tokenises the editor text only to measure it; nothing is saved, and the dlgProgStats dialog
    ''' is shown with the start and end addresses that CC64Prg reports after a run with no halt and
    ''' no error.
    ''' </summary>
    Private Sub CalcMemoryUsageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CalcMemoryUsageToolStripMenuItem.Click
        ' A new CC64Prg per run, so the addresses shown come from this pass alone.
        Dim oPrg As New CC64Prg

        ' Trailing blank lines are stripped from the editor before its Lines are captured below.
        oTools.RemoveTrailingBlankLines()

        Dim nLineCount, nEndLine, nId As Integer
        Dim szProgramCode() As String

        '********************************
        '* Run through each program line
        '********************************
        ' 260605
        szProgramCode = txtProgram.Lines

        FrmMain.ToolStripStatusLabel1.Text = "Generating..."
        FrmMain.ToolStripStatusLabel1.Visible = True
        FrmMain.ToolStripProgressBar1.Visible = True

        ' Both flags live on FrmMain and keep their values between runs, so they must be cleared
        ' before tokenising; they are read after the loop to pick the closing message.
        FrmMain.m_bPrgError = False
        FrmMain.m_bHalt = False

        If My.Settings.cfgClearStatus = True Then
            FrmMain.oTrace.Clear()
        End If

        FrmMain.oTrace.Trace("Generation started")

        Me.Cursor = Cursors.WaitCursor

        nId = oPrg.CheckLineNumberSequence(szProgramCode)

        If nId < 0 Then
            Dim szErrorMessage As String
            szErrorMessage = "Line numbers are not sequential or invalid. Line " & (nId * -1)
            FrmMain.oTrace.TraceError(szErrorMessage)

            FrmMain.oTrace.Trace("Generation finished with error(s)")
            ' Jumps straight to the cleanup at GenerationDone so the progress bar, status label
            ' and cursor are still reset.
            GoTo GenerationDone
        End If


        ' For an empty editor Lines is an empty array, GetUpperBound gives -1, the loop below does
        ' not run, and Math.Max keeps the progress maximum at 0.
        nEndLine = szProgramCode.GetUpperBound(0)

        FrmMain.ToolStripProgressBar1.Minimum = 0
        FrmMain.ToolStripProgressBar1.Maximum = Math.Max(0, nEndLine)
        FrmMain.ToolStripProgressBar1.Step = 1
        oPrg.m_oBasic.LoadScreenCodes()


        ' 020205 =================================
        ' Check for dodgy label related commands
        ' =================================
        Dim bValidCode As Boolean
        Dim szStatus As String

        ' bValidCode is not changed after this, so the three checks below only add warnings to the
        ' trace and never stop tokenising.
        bValidCode = True

        szStatus = validFORTONEXT()
        ' Under Option Compare Text this test ignores case; any other returned text is taken as
        ' the line to report.
        If szStatus <> "OK" Then
            FrmMain.oTrace.TraceWarning("FOR without NEXT (or vice versa) line: " & szStatus)
        End If

        szStatus = validREADDATA()
        If szStatus <> "OK" Then
            FrmMain.oTrace.TraceWarning("READ without DATA line: " & szStatus)
        End If

        szStatus = validGOSUBRETURN()
        If szStatus <> "OK" Then
            FrmMain.oTrace.TraceWarning("RETURN without GOSUB line: " & szStatus)
        End If

        If bValidCode = True Then
            For nLineCount = 0 To nEndLine
                ' Only the last line is skipped when blank; blank lines earlier in the array are
                ' still passed to TokeniseLine.
                If nLineCount = nEndLine Then
                    If Len(Trim$(szProgramCode(nLineCount))) <> 0 Then
                        oPrg.TokeniseLine(szProgramCode(nLineCount))
                    End If
                Else
                    oPrg.TokeniseLine(szProgramCode(nLineCount))
                End If

                FrmMain.ToolStripProgressBar1.PerformStep()
                ' The halt flag is polled after each line, so a stop request ends the run between
                ' lines and the results are not used.
                If FrmMain.m_bHalt = True Then
                    FrmMain.oTrace.Trace("Generation stopped")
                    Exit For
                End If
            Next


            If FrmMain.m_bHalt = False Then
                If FrmMain.m_bPrgError = False Then
                    FrmMain.oTrace.Trace("Generation finished")
                    ' m_bHalt was already checked above, so this inner test passes whenever it is
                    ' reached.
                    If FrmMain.m_bHalt = False Then
                        Dim dlg As New dlgProgStats

                        dlg.m_nStartAddress = oPrg.StartAddress
                        dlg.m_nEndAddress = oPrg.EndAddress
                        dlg.ShowDialog()
                    End If

                Else
                    FrmMain.oTrace.Trace("Generation finished with error(s)")
                End If
            End If
        Else
            FrmMain.oTrace.Trace("Generation finished with error(s)")
        End If

' Shared exit for both the normal path and the early line-number error.
GenerationDone:
        txtProgram.SelectionLength = 0

        ' Progress maximum is reset to 0 so the next run starts from an empty bar.
        FrmMain.ToolStripProgressBar1.Maximum = 0
        FrmMain.ToolStripStatusLabel1.Visible = False
        FrmMain.ToolStripProgressBar1.Visible = False
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' An empty szFileName tokenises the editor text; otherwise the file's lines are read into a
    ''' fixed 65536-slot array. The pipeline then matches the memory-usage run, but ends by calling
    ''' SaveBinary when the cfgGenBASICOutput setting is on.
    ''' </summary>
    Public Sub GeneratePrgToFile(ByVal szFileName As String)

        Dim oPrg As New CC64Prg

        oTools.RemoveTrailingBlankLines()

        Dim nLineCount, nEndLine, nId As Integer
        ' Holds up to 65536 lines; SetValue past index 65535 throws, which the empty Catch
        ' absorbs, so reading stops there.
        Dim szProgramCode(65535) As String



        '********************************
        '* Run through each program line
        '********************************
        ' 260605
        ' Open file into array
        ' 290605
        Dim szFileLine As String

        Dim nTempNext As Integer = 0

        If szFileName = "" Then
            ' The fixed array is replaced by the editor's own array, which is exactly as long as
            ' the text.
            szProgramCode = txtProgram.Lines
        Else
            If System.IO.File.Exists(szFileName) = True Then
                Try
                    Using objReader As New System.IO.StreamReader(szFileName)
                        ' The value from ReadLine is stored before the end test, so the Nothing
                        ' returned at end of file is stored too: a 3-line file fills indexes 0 to
                        ' 2, puts Nothing at 3 and leaves nTempNext at 4.
                        Do
                            szFileLine = objReader.ReadLine()
                            szProgramCode.SetValue(szFileLine, nTempNext)
                            nTempNext += 1
                        Loop Until szFileLine Is Nothing
                        objReader.Close()
                    End Using
                Catch Ex As Exception
                End Try
            Else
                ' A missing file is only traced; nTempNext stays 0, so nEndLine below is -1 and no
                ' line is tokenised.
                FrmMain.oTrace.TraceError("temp file error")
            End If
        End If

        FrmMain.ToolStripStatusLabel1.Text = "Generating..."
        FrmMain.ToolStripStatusLabel1.Visible = True
        FrmMain.ToolStripProgressBar1.Visible = True

        FrmMain.m_bPrgError = False
        FrmMain.m_bHalt = False

        If My.Settings.cfgClearStatus = True Then
            FrmMain.oTrace.Clear()
        End If

        FrmMain.oTrace.Trace("Generation started")

        Me.Cursor = Cursors.WaitCursor

        nId = oPrg.CheckLineNumberSequence(szProgramCode)

        If nId < 0 Then
            Dim szErrorMessage As String
            szErrorMessage = "Line numbers are not sequential or invalid. Line " & (nId * -1)
            FrmMain.oTrace.TraceError(szErrorMessage)

            FrmMain.oTrace.Trace("Generation finished with error(s)")
            GoTo GenerationDone
        End If
        ' The editor array is exactly sized, while the file array is fixed at 65536 slots, so the
        ' reader's count gives the bound there. For the 3-line file, nEndLine is 3, the Nothing
        ' slot; Trim$ of Nothing is empty, so the last-line test skips it.
        If szFileName = "" Then
            nEndLine = szProgramCode.GetUpperBound(0)
        Else
            nEndLine = nTempNext - 1
        End If

        FrmMain.ToolStripProgressBar1.Minimum = 0
        FrmMain.ToolStripProgressBar1.Maximum = Math.Max(0, nEndLine)
        FrmMain.ToolStripProgressBar1.Step = 1
        oPrg.m_oBasic.LoadScreenCodes()


        ' 020205 =================================
        ' Check for dodgy label related commands
        ' =================================
        Dim bValidCode As Boolean
        Dim szStatus As String

        bValidCode = True

        szStatus = validFORTONEXT()
        If szStatus <> "OK" Then
            FrmMain.oTrace.TraceWarning("FOR without NEXT (or vice versa) line: " & szStatus)
        End If

        szStatus = validREADDATA()
        If szStatus <> "OK" Then
            FrmMain.oTrace.TraceWarning("READ without DATA line: " & szStatus)
        End If

        szStatus = validGOSUBRETURN()
        If szStatus <> "OK" Then
            FrmMain.oTrace.TraceWarning("RETURN without GOSUB line: " & szStatus)
        End If

        If bValidCode = True Then
            For nLineCount = 0 To nEndLine
                If nLineCount = nEndLine Then
                    If Len(Trim$(szProgramCode(nLineCount))) <> 0 Then
                        oPrg.TokeniseLine(szProgramCode(nLineCount))
                    End If
                Else
                    oPrg.TokeniseLine(szProgramCode(nLineCount))
                End If

                FrmMain.ToolStripProgressBar1.PerformStep()
                If FrmMain.m_bHalt = True Then
                    FrmMain.oTrace.Trace("Generation stopped")
                    Exit For
                End If
            Next


            If FrmMain.m_bHalt = False Then

                If FrmMain.m_bPrgError = False Then
                    FrmMain.oTrace.Trace("Generation finished")
                    If FrmMain.m_bHalt = False Then
                        ' With cfgGenBASICOutput off, a clean run only validates and traces, and
                        ' no output is written.
                        If My.Settings.cfgGenBASICOutput = True Then

                            oPrg.SaveBinary(False)

                        End If

                    End If

                Else
                    FrmMain.oTrace.Trace("Generation finished with error(s)")
                End If
            End If
        Else
            FrmMain.oTrace.Trace("Generation finished with error(s)")
        End If


GenerationDone:
        txtProgram.SelectionLength = 0


        FrmMain.ToolStripProgressBar1.Maximum = 0
        FrmMain.ToolStripStatusLabel1.Visible = False
        FrmMain.ToolStripProgressBar1.Visible = False
        Me.Cursor = Cursors.Arrow

    End Sub

    Public Sub ToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToFileToolStripMenuItem.Click

        ' Passing an empty name makes GeneratePrgToFile use the editor text.
        GeneratePrgToFile("")


    End Sub

    ''' <summary>
    ''' Same pipeline as GeneratePrgToFile, but a clean run is written with SaveBinaryToMemory, and
    ''' the memory window is then redrawn.
    ''' </summary>
    Public Sub GeneratePrgToMemory(ByVal szFileName As String)
        Dim oPrg As New CC64Prg

        oTools.RemoveTrailingBlankLines()

        Dim nLineCount, nEndLine, nId As Integer
        Dim szProgramCode(65535) As String


        '********************************
        '* Run through each program line
        '********************************
        ' 260605
        ' Open file into array
        ' 290605
        Dim szFileLine As String

        ' Not given an initial value; as a local Integer it starts at 0, so file lines fill from
        ' index 0.
        Dim nTempNext As Integer

        If szFileName = "" Then
            szProgramCode = txtProgram.Lines
        Else
            If System.IO.File.Exists(szFileName) = True Then
                Try
                    Using objReader As New System.IO.StreamReader(szFileName)
                        Do
                            szFileLine = objReader.ReadLine()
                            szProgramCode.SetValue(szFileLine, nTempNext)
                            nTempNext += 1
                        Loop Until szFileLine Is Nothing
                        objReader.Close()
                    End Using
                Catch Ex As Exception
                End Try
            Else
                FrmMain.oTrace.TraceError("temp file error")
            End If
        End If

        FrmMain.ToolStripStatusLabel1.Text = "Generating..."
        FrmMain.ToolStripStatusLabel1.Visible = True
        FrmMain.ToolStripProgressBar1.Visible = True

        FrmMain.m_bPrgError = False
        FrmMain.m_bHalt = False

        If My.Settings.cfgClearStatus = True Then
            FrmMain.oTrace.Clear()
        End If

        FrmMain.oTrace.Trace("Generation started")

        Me.Cursor = Cursors.WaitCursor

        nId = oPrg.CheckLineNumberSequence(szProgramCode)

        If nId < 0 Then
            Dim szErrorMessage As String
            szErrorMessage = "Line numbers are not sequential or invalid. Line " & (nId * -1)
            FrmMain.oTrace.TraceError(szErrorMessage)

            FrmMain.oTrace.Trace("Generation finished with error(s)")
            GoTo GenerationDone
        End If
        If szFileName = "" Then
            nEndLine = szProgramCode.GetUpperBound(0)
        Else
            nEndLine = nTempNext - 1
        End If

        FrmMain.ToolStripProgressBar1.Minimum = 0
        FrmMain.ToolStripProgressBar1.Maximum = Math.Max(0, nEndLine)
        FrmMain.ToolStripProgressBar1.Step = 1
        oPrg.m_oBasic.LoadScreenCodes()


        ' 020205 =================================
        ' Check for dodgy label related commands
        ' =================================
        Dim bValidCode As Boolean
        Dim szStatus As String

        bValidCode = True

        szStatus = validFORTONEXT()
        If szStatus <> "OK" Then
            FrmMain.oTrace.TraceWarning("FOR without NEXT (or vice versa) line: " & szStatus)
        End If

        szStatus = validREADDATA()
        If szStatus <> "OK" Then
            FrmMain.oTrace.TraceWarning("READ without DATA line: " & szStatus)
        End If

        szStatus = validGOSUBRETURN()
        If szStatus <> "OK" Then
            FrmMain.oTrace.TraceWarning("RETURN without GOSUB line: " & szStatus)
        End If
        If bValidCode = True Then
            For nLineCount = 0 To nEndLine
                If nLineCount = nEndLine Then
                    If Len(Trim$(szProgramCode(nLineCount))) <> 0 Then
                        oPrg.TokeniseLine(szProgramCode(nLineCount))
                    End If
                Else
                    oPrg.TokeniseLine(szProgramCode(nLineCount))
                End If

                FrmMain.ToolStripProgressBar1.PerformStep()
                If FrmMain.m_bHalt = True Then
                    FrmMain.oTrace.Trace("Generation stopped")
                    Exit For
                End If
            Next

            If FrmMain.m_bHalt = False Then

                If FrmMain.m_bPrgError = False Then
                    FrmMain.oTrace.Trace("Generation finished")
                    If FrmMain.m_bHalt = False Then
                        If My.Settings.cfgGenBASICOutput = True Then

                            oPrg.SaveBinaryToMemory(False)
                            ' The memory child is redrawn only while it is on display and the
                            ' memory object reports a change.
                            If FrmMain.m_bDisplayingMemory = True Then
                                If FrmMain.m_oMemory.Updated = True Then
                                    FrmMain.m_frmMemoryChild.DisplayMemory()
                                End If
                            End If
                        End If


                    End If

                Else
                    FrmMain.oTrace.Trace("Generation finished with error(s)")
                End If
            End If
        Else
            FrmMain.oTrace.Trace("Generation finished with error(s)")
        End If

GenerationDone:
        txtProgram.SelectionLength = 0

        FrmMain.ToolStripProgressBar1.Maximum = 0
        FrmMain.ToolStripStatusLabel1.Visible = False
        FrmMain.ToolStripProgressBar1.Visible = False
        Me.Cursor = Cursors.Arrow
    End Sub
    Private Sub ToMemoryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToMemoryToolStripMenuItem.Click

        GeneratePrgToMemory("")


    End Sub

    ''' <summary>
    ''' Runs the assembler with the PRGFILE mode; SaveSelection and RestoreSelection bracket the run
    ''' so the editor selection can be put back afterwards.
    ''' </summary>
    Public Sub ToFileToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToFileToolStripMenuItem1.Click
        ' Save pre-assembly selection
        SaveSelection()

        ' Run assembler
        Dim assembler As New cAssembler
        assembler.Assemble("PRGFILE", "")

        ' Attempt to restore pre-assembly selection
        RestoreSelection(False)
    End Sub

    Private Sub ToMemoryToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToMemoryToolStripMenuItem1.Click
        ' Save pre-assembly selection
        SaveSelection()

        ' Run assembler
        Dim assembler As New cAssembler
        ' Same as the file variant but with the PRGMEM mode, followed by a memory window refresh.
        assembler.Assemble("PRGMEM", "")

        ' Attempt to restore pre-assembly selection
        RestoreSelection(False)


        ' The reference is tested first because the refresh goes through m_frmMemoryChild; And
        ' evaluates both of its operands.
        If Not FrmMain.m_frmMemoryChild Is Nothing Then
            ' if memory display started, update it
            If FrmMain.m_oMemory.Updated = True And FrmMain.m_bDisplayingMemory = True Then
                FrmMain.m_frmMemoryChild.DisplayMemory()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Applies the chosen tidy steps in a fixed order: blank-line removal, space insertion, then
    ''' case. Each step re-reads txtProgram.Lines, so it works on the previous step's output.
    ''' </summary>
    Public Sub ToolStripMenuItemReformatBASCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemReformatBASCode.Click

        If dlgTidyCode.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim szLines() As String
            ' A local CC64Tools bound to txtProgram; inside this method it hides the form's
            ' oTools.
            Dim oTools As New CC64Tools(txtProgram)

            szLines = txtProgram.Lines
            ' remove blank lines
            If dlgTidyCode.RemoveBlankLines = True Then txtProgram.Text = oTools.TidyCodeRemoveBlankLines(szLines)

            szLines = txtProgram.Lines
            ' Insert Spaces
            If dlgTidyCode.InsertSpace = True Then
                ' The array is changed in place, and the edits only reach the editor when Lines is
                ' assigned back on the next line.
                oTools.TidyCodeInsertSpace(szLines)
                txtProgram.Lines = szLines
            End If

            ' caps
            If dlgTidyCode.CaseOpts <> 0 Then
                szLines = txtProgram.Lines
                oTools.TidyCodeWithOpts(szLines, dlgTidyCode.CaseOpts)
                txtProgram.Lines = szLines
            End If



        End If

        ' Clears any selection left by rewriting the text.
        txtProgram.SelectionLength = 0

        txtProgram.Refresh()

    End Sub
    Private Sub ReformatCodeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReformatCodeToolStripMenuItem.Click

        ' Delegates to the main form's toolbar handler.
        FrmMain.ToolStripButton7_Click(sender, e)
    End Sub

    Private Sub LibraryBrowserToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LibraryBrowserToolStripMenuItem.Click
        Dim oBrowseLib As New dlgBrowseLib

        ' Opened modeless with IsFileOpen set False before it is shown.
        oBrowseLib.IsFileOpen = False

        oBrowseLib.Show()

    End Sub

    Private Sub D64ImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles D64ImageToolStripMenuItem.Click

        FrmMain.D64ImageToolStripMenuItem_Click(sender, e)

    End Sub
    Private Sub P1ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles P1ToolStripMenuItem.Click


        ' Loads the test program registered under this key.
        oTestProgs.SelectTestProgram("TESTPBASIC1")

    End Sub
    Public Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
    End Sub




    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click

    End Sub

    Public Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click


    End Sub
    Private Sub CompileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    ''' <summary>
    ''' Key and click events both refresh the Line and Col readouts in the main status bar.
    ''' </summary>
    Private Sub txtProgram_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProgram.KeyUp
        GetCaretInfo(txtProgram)
    End Sub


    ''' <summary>
    ''' Column is the caret offset from the start of its line plus 1: a line starting at index 40
    ''' with the caret at 45 shows Col 6. Line is the 0-based line index plus 1, and both values are
    ''' clamped to at least 1.
    ''' </summary>
    Private Sub GetCaretInfo(ByRef txt As TextBoxBase)
        Dim nLine, nColumn As Integer

        nColumn = txt.SelectionStart - txt.GetFirstCharIndexOfCurrentLine() + 1
        nLine = txt.GetLineFromCharIndex(txt.SelectionStart) + 1
        If nLine < 1 Then nLine = 1
        If nColumn < 1 Then nColumn = 1
        FrmMain.ToolStripStatusColumn.Text = "Col: " & nColumn.ToString
        FrmMain.ToolStripStatusLabelLine.Text = "Line: " & nLine.ToString
    End Sub
    Private Sub txtProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProgram.Click

        GetCaretInfo(txtProgram)

    End Sub
    ''' <summary>
    ''' Indents and reflows the whole text to the chosen column width and case option, then moves
    ''' the caret to the start.
    ''' </summary>
    Public Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click

        Dim oTidyCode As New dlgTidyPBASICCode

        If oTidyCode.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim oTools As New CC64Tools(txtProgram)
            Dim szLines() As String

            If oTidyCode.IndentCode = True Then
                szLines = txtProgram.Lines
                txtProgram.Text = oTools.TidyPBASICCodeAdjustWidth(szLines, oTidyCode.ColumnWidth, oTidyCode.CaseOpts)
            End If

        End If

        txtProgram.SelectionStart = 0
        txtProgram.SelectionLength = 0

        txtProgram.Refresh()

    End Sub


    ''' <summary>
    ''' Finds the word of letters under the mouse and, when it matches a name in cfgCstNames, shows
    ''' "name = value" as the editor tooltip.
    ''' </summary>
    Private Sub ProcessBASICMouseMove()
        ' This will be used to display tooltip help from mouse position
        Dim ptMouse As Point
        Dim c As Char
        Dim nIndex, nTextStart, n, nTextEnd As Integer
        Dim szText As String
        Dim szChar As String

        ' Get Mouse Position
        ptMouse = txtProgram.PointToClient(MousePosition)

        ' Get character at mouse position
        c = txtProgram.GetCharFromPosition(ptMouse)

        ' Get char index at mouse position
        nIndex = txtProgram.GetCharIndexFromPosition(ptMouse)
        ' GetCharIndexFromPosition is 0-based but Mid$ is 1-based, so Mid$ position n reads
        ' 0-based character n-1. An index of 0 has no character before it to scan.
        If nIndex = 0 Then Exit Sub

        ' Scan backwards to find start of text
        nTextStart = nIndex

        Try
            ' Loop while valid character
            szText = ""
            ' Walks back until a non-letter or the start of text; nTextStart ends on that
            ' non-letter's 1-based position, or 0 at the start.
            n = nIndex
            While n >= 1
                szChar = Mid$(txtProgram.Text, n, 1)
                ' Allow letters only
                Select Case szChar
                    ' Under Option Compare Text these ranges ignore case, so each letter matches
                    ' one of the two branches.
                    Case "a" To "z"
                    Case "A" To "Z"
                    Case Else
                        Exit While
                End Select
                n -= 1
            End While
            nTextStart = n

            ' Scan forwards to end of text
            nTextEnd = nIndex
            ' Example with text "X=ABC+1" and the mouse on B (index 3): the back scan stops at "="
            ' (n=2), the forward scan reaches "+" at 6 and steps back to 5, and Mid$(text, 3, 3)
            ' yields "ABC".
            While nTextEnd <= txtProgram.Text.Length
                szChar = Mid$(txtProgram.Text, nTextEnd, 1)
                ' Allow letters, stop on separators
                Select Case szChar
                    Case "a" To "z"
                    Case "A" To "Z"
                    Case vbCr, ",", ":", "+", "-", "/", "*", "="
                        nTextEnd -= 1
                        Exit While
                    ' This also ends the scan but leaves nTextEnd on that character, so it is kept
                    ' in the slice; Trim drops it only when it is a space.
                    Case Else
                        Exit While
                End Select
                nTextEnd += 1
            End While

            szText = Mid$(txtProgram.Text, nTextStart + 1, nTextEnd - nTextStart)
            szText = Trim(szText)

            ' Writes the found word to the System.Diagnostics trace listeners.
            Trace.WriteLine(szText)

            If szText.Length >= 1 Then
                ' cfgCstNames and cfgCstValues are parallel lists matched by index. The
                ' case-insensitive match stops at the first hit.
                For n = 0 To My.Settings.cfgCstNames.Count - 1
                    Dim cst As C64Structs.tConstant

                    If My.Settings.cfgCstNames.Item(n) = szText Then
                        ToolTip1.SetToolTip(txtProgram, szText & " = " & My.Settings.cfgCstValues.Item(n))
                        Exit Sub
                    End If
                Next

            Else
                ' Only an empty word clears the tooltip; a word with no matching name leaves the
                ' previous tooltip in place.
                ToolTip1.SetToolTip(txtProgram, "")
            End If
        Catch ex As ArgumentException

        End Try

    End Sub


End Class
