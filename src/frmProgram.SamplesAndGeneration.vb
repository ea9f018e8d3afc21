' Handles the menu actions of a program editor child form: prompting to save on close, clipboard
' and undo, find, commenting a selection, tidying and renumbering code, generating a program and
' launching it in an emulator, exporting bytes, loading sample listings and opening helper
' dialogs. m_szProgType picks the behaviour for each listing type, and Option Compare Text makes
' that and every other string comparison here ignore case. TextChanged sets m_bEdited, which
' FormClosing reads. Find stores m_nLastFindPos and m_szLastFind for Find Next to continue from.
' Most editing actions sit between SaveSelection and RestoreSelection, and generation shares the
' m_bHalt and m_bPrgError flags and the trace log with FrmMain.
Option Compare Text

Imports System.ComponentModel
Imports System.IO
Imports C64PrgGen.C64PrgGenFunctions

Partial Public Class frmProgram
    Inherits System.Windows.Forms.Form


    '*****************************************************************************
    'Change the file menu accourding to the file type loaded into this child form
    '(Basic and/or Assembler)
    '*****************************************************************************
    Private Sub txtProgram_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProgram.TextChanged
        ' The menu refresh depends on the listing type. A type outside these four refreshes no
        ' menu but still marks the text as edited.
        Select Case m_szProgType
            Case Is = "BASIC"

                ChangeBASICMDIControlStatus()

            Case Is = "PBASIC"

                ChangePBASICMDIControlStatus()

            Case Is = "ASSY"

                ChangeAssemblerMDIControlStatus()

            Case Is = "LIB"

                ChangeLibraryMDIControlStatus()
        End Select

        ' Every change sets this flag, including text written back by the reformat and renumber
        ' handlers through Lines or Text. FormClosing reads it to decide whether to ask about
        ' saving.
        m_bEdited = True
    End Sub


    '*****************************************************************************
    'Processes to be carried out when the form is closing
    'essentially allows you to exit the form or not
    '*****************************************************************************
    Private Sub frmProgram_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' If nothing was edited, the form closes with no prompt.
        If m_bEdited Then

            Select Case MessageBox.Show("Save Current File?", My.Settings.cfgAppName, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

                Case DialogResult.Yes

                    ' SaveProgramAs saves the active window, so this one is made active first.
                    Me.Activate()
                    ' e.Cancel is left at its default after the save, so the form still closes
                    ' once SaveProgramAs returns.
                    FrmMain.SaveProgramAs(m_szProgType)

                Case DialogResult.No

                    e.Cancel = False

                Case DialogResult.Cancel

                    ' Cancel is the only answer that keeps the form open.
                    e.Cancel = True
            End Select

        End If

    End Sub


    '*****************************************************************************
    'Undo last text change in the Text Editor (text box)
    '*****************************************************************************
    Private Sub ToolStripMenuItemUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemUndo.Click

        If txtProgram.CanUndo Then

            txtProgram.Undo()
            ' Clearing the undo buffer leaves CanUndo False. A second click then does nothing,
            ' rather than TextBox.Undo reapplying the change it just reversed, so the editor
            ' offers one level of undo.
            txtProgram.ClearUndo()
        End If

    End Sub


    '*****************************************************************************
    'Cut the information in the Text Editor (text box) - put on the clipboard
    '*****************************************************************************
    Public Sub ToolStripMenuItemCut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCut.Click

        ' Cut runs only when text is selected, so the clipboard keeps its old content if nothing
        ' is selected.
        If txtProgram.SelectedText <> "" Then

            txtProgram.Cut()

        End If

    End Sub


    '*****************************************************************************
    'Copy the information in the Text Editor (text box) - put on the clipboard
    '*****************************************************************************
    Private Sub ToolStripMenuItemCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCopy.Click

        ' Copy follows the same rule as Cut: with an empty selection the clipboard is left alone.
        If txtProgram.SelectionLength > 0 Then

            txtProgram.Copy()
        End If

    End Sub


    '*****************************************************************************
    'Paste the info from the clipboard int othe Text Editor (Text box)
    '*****************************************************************************
    Private Sub ToolStripMenuItemPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemPaste.Click

        ' Only text is pasted. If the clipboard holds another format, such as an image, the editor
        ' stays unchanged.
        If Clipboard.GetDataObject().GetDataPresent(DataFormats.Text) Then

            txtProgram.Paste()

        End If

    End Sub


    '*****************************************************************************
    'Comment the blcok of code that is highlighted (selected)
    '*****************************************************************************
    Private Sub ToolStripMenuItemCommentSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCommentSel.Click
        ' The selection is saved before the comment routines change the text and restored
        ' afterwards with False. The uncomment, assemble and helper-dialog handlers use the same
        ' pair.
        SaveSelection()

        Select Case m_szProgType
            ' Only BASIC listings get the BASIC comment form. Every other type, PBASIC included,
            ' falls to the assembler routine.
            Case Is = "BASIC"

                CreateComments()
            Case Else

                CreateAssemblerComments()
        End Select

        RestoreSelection(False)

    End Sub


    '*****************************************************************************
    'Uncomment the block of code that is highlighted (selected)
    '*****************************************************************************
    Private Sub ToolStripMenuItemUnCommentSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemUnCommentSel.Click

        SaveSelection()
        ' This mirrors the comment handler: BASIC uses RemoveComments and every other type uses
        ' RemoveAssemblerComments, so both handlers must change together if a type is added.
        Select Case m_szProgType
            Case Is = "BASIC"

                RemoveComments()
            Case Else

                RemoveAssemblerComments()
        End Select

        RestoreSelection(False)

    End Sub


    '*****************************************************************************
    'FIND - Find a string in the body of the code
    '*****************************************************************************
    Private Sub ToolStripMenuItemFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemFind.Click

        If dlgFind.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim szFind As String = dlgFind.m_szFind
            Dim intPos As Integer
            Dim intlength As Integer
            ' InStr is 1-based and returns 0 on no match, so subtracting 1 gives a 0-based TextBox
            ' index or -1, and the match ignores case. For example, finding "PRINT" in "10 PRINT"
            ' gives InStr 4 and SelectionStart 3.
            intPos = InStr(1, txtProgram.Text, szFind, CompareMethod.Text) - 1
            intlength = Len(szFind)

            If intPos >= 0 Then

                With txtProgram
                    .SelectionStart = intPos
                    .SelectionLength = intlength
                End With
                ' The search state is stored only on a hit, and Find Next starts from it. A failed
                ' Find keeps the previous search term and position.
                m_nLastFindPos = intPos
                m_szLastFind = szFind
                txtProgram.ScrollToCaret()
            End If


        End If

    End Sub


    '*****************************************************************************
    'Find the next occurance of a string within the body of the code
    '*****************************************************************************
    Private Sub ToolStripMenuItemFindNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemFindNext.Click

        ' Find Next does nothing until a Find has succeeded and stored m_szLastFind.
        If m_szLastFind <> "" Then

            Dim intPos As Integer, intLength As Integer

            ' The stored 0-based index plus 1 is its 1-based position, and the extra 1 starts the
            ' search one character past the previous match start, so overlapping matches are
            ' found. A last match at 10 starts InStr at 12, which is index 11. After the reset to
            ' -1, the search starts at 1, the start of the text.
            intPos = InStr(m_nLastFindPos + 2, txtProgram.Text, m_szLastFind, CompareMethod.Text) - 1
            intLength = Len(m_szLastFind)

            If intPos >= 0 Then

                With txtProgram
                    .SelectionStart = intPos
                    .SelectionLength = intLength
                End With
                m_nLastFindPos = intPos
                txtProgram.ScrollToCaret()

            ElseIf m_nLastFindPos > 0 Then

                ' Puts the search position back before the start, so the next Find Next wraps around
                ' to the first character instead of staying past the last match.
                m_nLastFindPos = -1
                Trace.WriteLine("FINISHED")
            End If

        End If

    End Sub


    '*****************************************************************************
    ' MNU Genrate .prg file
    '*****************************************************************************
    Public Sub ToolStripMenuItemgenPrg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemgenPrg.Click

    End Sub

    '*****************************************************************************
    Public Sub ToolStripMenuItemGenerateBASprg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemGenerateBASprg.Click

    End Sub

    '*****************************************************************************
    Public Sub ToolStripMenuItemGenp00_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemGenp00.Click

        ' The first argument to Assemble selects what is produced; the loader handler below passes
        ' "prg" instead.
        SaveSelection()
        Dim oAssembler As New cAssembler
        oAssembler.Assemble("p00FILE", "")
        RestoreSelection(False)

    End Sub

    '*****************************************************************************
    Public Sub ToolStripMenuItemGenerateBASICLoader_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemGenerateBASICLoader.Click

        SaveSelection()
        Dim oAssembler As New cAssembler
        ' Only a return of 0 goes on to GenerateBASIC; any other value skips building the loader.
        If oAssembler.Assemble("prg", "") = 0 Then

            oAssembler.GenerateBASIC()
        End If
        RestoreSelection(False)

    End Sub

    '*****************************************************************************
    'Code Reformat for the Assembly
    '*****************************************************************************
    Public Sub ToolStripMenuItemReformatCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemReformatCode.Click

        If dlgTidyAssyCode.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' Set up Tools Class
            Dim oTools As New CC64Tools(txtProgram)

            ' The tidy passes work on a copy of the lines array, which is written back to
            ' txtProgram after each pass.
            Dim szLines() = txtProgram.Lines

            ' The column width pass changes the array's elements, so the same array is assigned
            ' back to Lines.
            oTools.TidyCodeAdjustColumnWidth(szLines, dlgTidyAssyCode.ColumnWidth)

            txtProgram.Lines = szLines
            txtProgram.Update()

            ' Lines is read again so that the blank-line pass works on the column-adjusted text.
            szLines = txtProgram.Lines

            'remove any erroneous blank lines
            If dlgTidyAssyCode.RemoveBlankLines Then

                ' This pass returns one string, so it replaces Text rather than Lines.
                txtProgram.Text = oTools.TidyAssyCodeRemoveBlankLines(szLines)
            End If


            'Do the capitalisation Formating
            If dlgTidyAssyCode.CaseOpts Then

                ' Lines is read again because the blank-line pass may have just replaced Text.
                szLines = txtProgram.Lines

                ' CaseOpts both decides whether this pass runs and is passed on as the chosen
                ' option.
                oTools.TidyCodeWithOpts(szLines, dlgTidyAssyCode.CaseOpts)
                txtProgram.Lines = szLines
            End If

            txtProgram.Update()
        End If

        ' The caret goes back to the top whether the dialog was confirmed or cancelled.
        txtProgram.SelectionStart = 0
        txtProgram.SelectionLength = 0

        txtProgram.Refresh()
    End Sub

    '*****************************************************************************
    Public Sub GeneratePrgAndLaunch(ByVal szFileName As String)
        ' i counts the slots filled while reading a file. After the read loop it is one more than
        ' the last slot written.
        Dim i As Integer

        'read from the Text Editor (text box) - store in listings()()
        Dim nLoop As Integer
        Dim oPrg As CC64Prg
        Dim nListingsEnd As Integer
        'get Launch Parameters
        Dim szTempDir As String
        Dim szProgramPath As String
        Dim szCmdLine As String
        Dim szAutoRun As String

        ' All four launch values come from application settings. The test below matches the
        ' placeholder text the settings hold until they are set, or an empty command line or
        ' auto-run name, and stops before anything is generated.
        szTempDir = My.Settings.cfgTempDir
        szProgramPath = My.Settings.cfgEmuPath
        szCmdLine = My.Settings.cfgEmuParams
        szAutoRun = My.Settings.cfgAutoPrg

        ' Check that the emulator parameters is in place. This fix is also in the code below
        If szTempDir = "<Enter Temp Directory Name>" Or _
            szProgramPath = "<Enter Emulator and Path>" Or _
            szCmdLine = "" Or _
            szAutoRun = "" Then

            MessageBox.Show("The emulator path settings or .prg temporary directory have not been configured. Check the Config.", _
                               My.Settings.cfgAppName, _
                               MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.txtProgram.SelectionLength = 0
            Exit Sub

        End If

        oTools.RemoveTrailingBlankLines()

        oPrg = New CC64Prg
        'set up program array
        Dim szListings(65535) As String

        ' An empty file name means the editor is the source, as the Generate and Launch menu
        ' passes. Any other name is read from disk line by line.
        If szFileName = "" Then
            ' if no filename has been passed, use the code in the Text Editor (text box)
            szListings = txtProgram.Lines()
        Else
            ' Get the code from a file here
            If File.Exists(szFileName) Then
                Try
                    ' Each ReadLine result is stored before the end test, so the closing Nothing
                    ' also lands in szListings and is counted by i. A 3-line file fills slots 0 to
                    ' 2 with text and slot 3 with Nothing, leaving i at 4.
                    Using strFileReaderStream As New StreamReader(szFileName)

                        Dim szLine As String
                        Do
                            szLine = strFileReaderStream.ReadLine()
                            ' A file of 65536 lines or more overruns the 65536-slot array.
                            ' SetValue then throws, and the Catch traces the message and ends the
                            ' run.
                            szListings.SetValue(szLine, i)
                            i = i + 1
                        Loop Until szLine Is Nothing
                        strFileReaderStream.Close()
                    End Using
                Catch ex As Exception
                    ' A read failure is only traced. The status bar and cursor have not been
                    ' touched yet, so there is nothing to reset.
                    FrmMain.oTrace.TraceError(ex.Message)
                    Exit Sub
                End Try
            Else
                FrmMain.oTrace.TraceError("temp file error")
                Exit Sub
            End If
        End If

        'if no errors thus far, begin the generation process, else abort it as there is no point continuing
        FrmMain.ToolStripStatusLabel1.Text = "Generating..."
        FrmMain.ToolStripStatusLabel1.Visible = True
        FrmMain.ToolStripProgressBar1.Visible = True
        ' These flags are shared with FrmMain and reset here so that a halt or error left from an
        ' earlier run cannot stop this one. The tokenise loop and the save step read them below.
        FrmMain.m_bPrgError = False
        FrmMain.m_bHalt = False
        If My.Settings.cfgClearStatus Then Call FrmMain.oTrace.Clear()
        FrmMain.oTrace.Trace("Generation started")
        Me.Cursor = Cursors.WaitCursor
        'Line numbers must be sequential and valid 
        Dim nErrLine As Integer = oPrg.CheckLineNumberSequence(szListings)

        If nErrLine < 0 Then
            ' Problem with the sequentialness of the line numbers or invalid numbers found
            Dim szError As String = "Line numbers are not sequential or invalid. Line " & nErrLine * -1
            FrmMain.oTrace.TraceError(szError)
            FrmMain.oTrace.Trace("Generation finished with error(s)")
            Me.txtProgram.SelectionLength = 0
            Me.Cursor = Cursors.Arrow
            Exit Sub
        End If

        'set ListingsEnd to the last line index of the listings array
        If szFileName = "" Then

            ' From the editor, the upper bound of Lines is the last real line. From a file, i - 1
            ' is the slot holding the closing Nothing, which the blank last-line test skips; in
            ' the 3-line example that is slot 3.
            nListingsEnd = szListings.GetUpperBound(0)
        Else

            nListingsEnd = i - 1
        End If

        FrmMain.ToolStripProgressBar1.Minimum = 0
        ' Math.Max covers an empty editor. Lines then has upper bound -1, the bar gets Maximum 0,
        ' and the tokenise loop runs zero times.
        FrmMain.ToolStripProgressBar1.Maximum = Math.Max(0, nListingsEnd)
        FrmMain.ToolStripProgressBar1.Step = 1

        ' Screen codes are loaded once, before any line is tokenised.
        oPrg.m_oBasic.LoadScreenCodes()

        Dim bCanTokenise As Boolean = True
        'For the whole program construct

        Dim szRes As String

        ' Each structure check returns "OK" or a line reference. A failure is only logged as a
        ' warning and does not stop tokenising.
        szRes = validFORTONEXT()
        If szRes <> "OK" Then

            FrmMain.oTrace.TraceWarning("FOR without NEXT (or vice versa) line: " & szRes)
        End If
        szRes = validREADDATA()
        If szRes <> "OK" Then
            FrmMain.oTrace.TraceWarning("READ without DATA line: " & szRes)
        End If
        szRes = validGOSUBRETURN()
        If szRes <> "OK" Then
            FrmMain.oTrace.TraceWarning("RETURN without GOSUB line: " & szRes)
        End If

        If bCanTokenise Then

            'tokenise each line of the listings
            For nLoop = 0 To nListingsEnd

                ' Every line except the last is tokenised, even when blank.
                If nLoop <> nListingsEnd Then

                    oPrg.TokeniseLine(szListings(nLoop))
                Else

                    ' Only attempt to token the last line if it has content to test (blank line should be ignored)
                    If Len(Trim(szListings(nLoop))) Then

                        ' The length of the trimmed text acts as a Boolean, and zero skips the
                        ' line. Trim turns Nothing into an empty string, which is how the file
                        ' path's closing Nothing slot is skipped.
                        oPrg.TokeniseLine(szListings(nLoop))
                    End If

                End If

                ' The bar steps once per slot, including a skipped last line, so it reaches its
                ' Maximum on a full run.
                FrmMain.ToolStripProgressBar1.PerformStep()

                ' m_bHalt is checked after each line, so a halt takes effect between lines and
                ' skips the save below.
                If FrmMain.m_bHalt Then
                    FrmMain.oTrace.Trace("Generation stopped")
                    Exit For
                End If
            Next

            If Not FrmMain.m_bHalt Then

                'save the program to disk - File/Generate/Binary...

                If Not FrmMain.m_bPrgError Then

                    ' The binary is saved only when tokenising ran to the end without a halt and
                    ' no line set m_bPrgError.
                    FrmMain.oTrace.Trace("Generation finished")

                    If Not FrmMain.m_bHalt Then

                        'save the program to disk - File/Generate/Binary...
                        oPrg.SaveBinary(True)

                    End If

                Else
                    ' On a tokenising error, the progress display is hidden and the method returns
                    ' before the emulator launch.
                    FrmMain.ToolStripProgressBar1.Maximum = 0
                    FrmMain.ToolStripStatusLabel1.Visible = False
                    FrmMain.ToolStripProgressBar1.Visible = False
                    FrmMain.oTrace.Trace("Generation finished with error(s)")
                    Me.Cursor = Cursors.Arrow
                    Exit Sub
                End If

            End If

        Else
            ' Cant be tokenised - FOR or READ issues

            FrmMain.oTrace.Trace("Generation finished with error(s)")
            FrmMain.ToolStripProgressBar1.Maximum = 0
            FrmMain.ToolStripStatusLabel1.Visible = False
            FrmMain.ToolStripProgressBar1.Visible = False
            Me.txtProgram.SelectionLength = 0
            Me.Cursor = Cursors.Arrow

            Exit Sub

        End If

        FrmMain.ToolStripProgressBar1.Maximum = 0
        FrmMain.ToolStripStatusLabel1.Visible = False
        FrmMain.ToolStripProgressBar1.Visible = False
        ' The normal path hides the progress display. DoEvents then lets pending UI messages be
        ' processed. cfgLaunchDelay is in seconds and is multiplied by 1000 for Sleep's
        ' milliseconds, so 2 waits 2000 ms, and the UI thread is blocked for that time.
        Me.Cursor = Cursors.Arrow

        'allow some processing of app events so can be executed!
        System.Windows.Forms.Application.DoEvents()

        'New code added 19/07//09
        Threading.Thread.Sleep(My.Settings.cfgLaunchDelay * 1000)

        ' Launch the program with the generated binary
        Try
            ' Form the com,mand line to pass to the emulator command line
            szAutoRun = FormTempAutoDirectoryName(szTempDir, szAutoRun)

            ' call the emulator with the program file
            szCmdLine = Replace(szCmdLine, "%prg", szAutoRun)

            ' Each "%prg" in the emulator parameters has been replaced with the path built from
            ' szTempDir and szAutoRun. m_ProcessReturnValue holds the emulator started by this
            ' form's previous launch; on the first launch there is none, so the emulator is simply
            ' started.
            If m_ProcessReturnValue Is Nothing Then
                m_ProcessReturnValue = Process.Start(szProgramPath, szCmdLine)
            Else
                ' Check if the process has exited and if not then close it before starting it again
                If My.Settings.cfgKillEmu Then
                    If Not m_ProcessReturnValue.HasExited Then
                        m_ProcessReturnValue.Kill()
                    End If
                End If
                ' With cfgKillEmu on, a previous emulator that is still running is killed first.
                ' With it off, the old one keeps running and only the reference is replaced.
                m_ProcessReturnValue = Process.Start(szProgramPath, szCmdLine)

            End If

        Catch win As System.ComponentModel.Win32Exception
            ' Native code 2 is the Win32 file-not-found error, raised when szProgramPath does not
            ' name an existing program.
            Select Case win.NativeErrorCode


                Case 2 ' Check the file path for the emulator\viewer
                    ' tidy up error display
                    MessageBox.Show("Check the Emulator File Path!.", My.Settings.cfgAppName, _
                               MessageBoxButtons.OK, MessageBoxIcon.Information)

                Case Else

                    MessageBox.Show("Unknown exception. " & win.Message, My.Settings.cfgAppName, _
                                                    MessageBoxButtons.OK, MessageBoxIcon.Information)

            End Select

        End Try

        'Deselect the last selected Listings code 
        txtProgram.SelectionLength = 0

    End Sub

    '*****************************************************************************
    Public Sub ToolStripMenuItemGenerateAndLaunch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemGenerateAndLaunch.Click

        ' The empty file name makes GeneratePrgAndLaunch take the listing from the editor.
        GeneratePrgAndLaunch("")
    End Sub

    '*****************************************************************************
    'Renumber the listing
    '*****************************************************************************
    Public Sub ToolStripMenuItemRenumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemRenumber.Click

        Dim oTools As CC64Tools

        If dlgRenumber.ShowDialog = Windows.Forms.DialogResult.OK Then

            oTools = New CC64Tools(txtProgram)
            'update the text box.text with the new line numbers

            Dim szLines() = txtProgram.Lines
            ' Renumber gets the start line and increment from the dialog and changes the array's
            ' elements. That is why the same array is assigned back to Lines, which also marks the
            ' form edited.
            oTools.Renumber(dlgRenumber.StartLine, dlgRenumber.LineInc, szLines)
            'reasign the text box with the new lines array
            txtProgram.Lines = szLines
        End If

        'Deselect the last selected Listings code 
        txtProgram.SelectionLength = 0
    End Sub

    '*****************************************************************************
    ' Export code from the current code editor textbox as a memory dump binary
    '*****************************************************************************
    Private Sub ExportBinaryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' set up the controls for the dialog and scrub pervious selection details
        Dim oExportDlg As New dlgExportBin
        Dim nStartAddr, nLength As Integer
        Dim szFileName As String
        Dim binWriter As System.IO.BinaryWriter = Nothing
        Dim fsFileStream As System.IO.FileStream = Nothing
        Dim byWrite As Byte

        ' save the current selection and "deselect" the text in the code editor textbox if present
        SaveSelection()

        ' Export runs between SaveSelection and RestoreSelection(True), so the selection is
        ' restored whatever the dialog result.
        If oExportDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Deal with dialog result
            Try
                ' Get the filename
                szFileName = oExportDlg.FileName
                ' and then the start address - convert to decimal
                If oExportDlg.UseStartLine Then

                    nStartAddr = oExportDlg.StartLine
                Else

                    ' -1 marks an option that is not in use: here no start address, and below no
                    ' byte limit.
                    nStartAddr = -1
                End If

                ' and get the length of bytes to dump (decimal)
                If oExportDlg.UseGetThisManyBytes Then

                    nLength = oExportDlg.GetThisManyBytes
                Else

                    nLength = -1

                End If
                ' Create the binary data to write as an array
                If GetByteDataFromListing(szFileName, nLength, nStartAddr) = True Then

                    ' open filestream an ready to write
                    fsFileStream = New System.IO.FileStream(szFileName, IO.FileMode.Create, IO.FileAccess.Write)
                    ' A False return from GetByteDataFromListing creates no file. Otherwise
                    ' FileMode.Create replaces any existing file of that name. The data comes from
                    ' the form-level m_byByteBuffer and m_nByteBufferLen, and bytes go straight to
                    ' fsFileStream rather than through binWriter.
                    binWriter = New System.IO.BinaryWriter(fsFileStream)

                    ' A LoadAddress of -1 means no header. Any other value writes a two-byte
                    ' low/high load address ahead of the data; for example, 49152 writes 0 (49152
                    ' And 255) and then 192 ((49152 And 65280) >> 8).
                    If oExportDlg.LoadAddress <> -1 Then

                        ' If LoadAddress needed then Get load address (lo and hi reg and write as bytes
                        Dim nLoadAddr As Integer = oExportDlg.LoadAddress

                        'PUSH LO BYTE OUT
                        byWrite = nLoadAddr And 255
                        fsFileStream.WriteByte(byWrite)

                        'Push HI BYTE OUT
                        byWrite = (nLoadAddr And 65280) >> 8
                        ' Masking with 65280 before the shift keeps the result within a byte, and
                        ' bits above the low 16 are dropped.
                        fsFileStream.WriteByte(byWrite)

                    End If

                    ' Write out the remaining bytes
                    fsFileStream.Write(m_byByteBuffer, 0, m_nByteBufferLen)

                    ' close the file
                    binWriter.Close()
                    fsFileStream.Close()

                    ' The reported count adds the two header bytes when a load address was
                    ' written.
                    If oExportDlg.LoadAddress <> -1 Then

                        ' and trace
                        FrmMain.oTrace.Trace("Exported " & m_nByteBufferLen + 2 & " bytes to file """ & szFileName & _
                        """")
                    Else

                        ' and trace
                        FrmMain.oTrace.Trace("Exported " & m_nByteBufferLen & " bytes to file """ & szFileName & _
                        """")
                    End If

                End If

            Catch ex As Exception
                MessageBox.Show("Export failed. " & ex.Message, My.Settings.cfgAppName, _
                                MessageBoxButtons.OK, MessageBoxIcon.Information)
            Finally
                ' The Finally closes both objects again on every path, including after an
                ' exception partway through the write. Closing an already closed stream has no
                ' further effect.
                If binWriter IsNot Nothing Then binWriter.Close()
                If fsFileStream IsNot Nothing Then fsFileStream.Close()
            End Try

        End If

        'Deselect the last selected Listings code 
        RestoreSelection(True)

    End Sub

    '#############################################################################################
    '*****************************************************************************
    'Start of Test Programs
    '*****************************************************************************
    ' RECOMPILED 23th MAY 2010

    Private Sub AttackToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AttackToolStripMenuItem.Click
        ' Each sample handler passes a fixed key to oTestProgs.SelectTestProgram and traces the
        ' load only when it returns True. A False return is silent.
        If oTestProgs.SelectTestProgram("SAMPLEAttack") Then

            FrmMain.oTrace.Trace("SAMPLE ""Attack"" Loaded")
        End If
    End Sub

    Private Sub BallonToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BallonToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEballoon") Then

            FrmMain.oTrace.Trace("SAMPLE ""Balloon"" Loaded")
        End If
    End Sub

    Private Sub BouncingBallToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BouncingBallToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEBouncingBall") Then

            FrmMain.oTrace.Trace("SAMPLE ""Bouncing Ball"" Loaded")
        End If
    End Sub

    Private Sub ColourBarsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColourBarsToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEColourBars") Then

            FrmMain.oTrace.Trace("SAMPLE ""Colour Bars"" Loaded")
        End If
    End Sub

    Private Sub DancingMouseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DancingMouseToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEDancingMouse") Then

            FrmMain.oTrace.Trace("SAMPLE ""Dancing Mouse"" Loaded")
        End If
    End Sub

    Private Sub DiceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DiceToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEDice") Then

            FrmMain.oTrace.Trace("SAMPLE ""Dice"" Loaded")
        End If
    End Sub

    Private Sub DollToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DollToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEDoll") Then

            FrmMain.oTrace.Trace("SAMPLE ""Doll Crying"" Loaded")
        End If
    End Sub

    Private Sub GorfToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GorfToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEGorf") Then

            FrmMain.oTrace.Trace("SAMPLE ""Gorf"" Loaded")
        End If
    End Sub

    Private Sub GuessingGameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GuessingGameToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEGuessingGame") Then

            FrmMain.oTrace.Trace("SAMPLE ""Guessing Game"" Loaded")
        End If
    End Sub

    Private Sub JottoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JottoToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEJotto") Then

            FrmMain.oTrace.Trace("SAMPLE ""Jotto"" Loaded")
        End If
    End Sub

    Private Sub MoreBalloonsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MoreBalloonsToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEMoreBalloons") Then

            FrmMain.oTrace.Trace("SAMPLE ""More Balloons"" Loaded")
        End If
    End Sub

    Private Sub MultiProgCharsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MultiProgCharsToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEMulticolourProgChars") Then

            FrmMain.oTrace.Trace("SAMPLE ""Multi Colour Programmable Characters"" Loaded")
        End If
    End Sub

    Private Sub MusicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MusicToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEMusic") Then

            FrmMain.oTrace.Trace("SAMPLE ""Music"" Loaded")
        End If
    End Sub


    Private Sub MusicScaleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MusicScaleToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEMusicScale") Then

            FrmMain.oTrace.Trace("SAMPLE ""Music Scale"" Loaded")
        End If
    End Sub

    Private Sub PianoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PianoToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEPiano") Then

            FrmMain.oTrace.Trace("SAMPLE ""Piano"" Loaded")
        End If
    End Sub


    Private Sub ProgCharsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProgCharsToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEProgChars") Then

            FrmMain.oTrace.Trace("SAMPLE ""Programmable Characters"" Loaded")
        End If
    End Sub

    Private Sub SequenceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SequenceToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLESequence") Then

            FrmMain.oTrace.Trace("SAMPLE ""Sequence"" Loaded")
        End If
    End Sub

    Private Sub ShootToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShootToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEShoot") Then

            FrmMain.oTrace.Trace("SAMPLE ""Shoot"" Loaded")
        End If
    End Sub

    Private Sub TempConversionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempConversionToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLETempConversion") Then

            FrmMain.oTrace.Trace("SAMPLE ""Temp Conversion"" Loaded")
        End If
    End Sub

    Private Sub TuneToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TuneToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLETune") Then

            FrmMain.oTrace.Trace("SAMPLE ""Tune"" Loaded")
        End If
    End Sub

    'End of Test Programs
    '*****************************************************************************
    'Start of Assembler Sample Programs
    '*****************************************************************************
    ' RECOMPILED 23th MAY 2010

    Private Sub ToolStripMenuItemASM1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemASM1.Click
        ' The assembler samples follow the same pattern, with "TESTMC" keys, except the decimal
        ' and hex conversion samples, which use "SAMPLE" keys.
        If oTestProgs.SelectTestProgram("TESTMCIRQ") Then

            FrmMain.oTrace.Trace("SAMPLE ""Interrupt"" Loaded")
        End If
    End Sub

    Private Sub ToolStripMenuItemASM2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemASM2.Click
        If oTestProgs.SelectTestProgram("TESTMC2") Then

            FrmMain.oTrace.Trace("SAMPLE ""Free Memory"" Loaded")
        End If
    End Sub

    Private Sub ToolStripMenuItemASM3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemASM3.Click
        If oTestProgs.SelectTestProgram("TESTMC3") Then

            FrmMain.oTrace.Trace("SAMPLE ""Opcodes"" Loaded")
        End If
    End Sub

    Private Sub ToolStripMenuItemASM4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemASM4.Click
        If oTestProgs.SelectTestProgram("TESTMC4") Then

            FrmMain.oTrace.Trace("SAMPLE ""Sample 4"" Loaded")
        End If
    End Sub

    Private Sub ToolStripMenuItemASM5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemASM5.Click
        If oTestProgs.SelectTestProgram("TESTMC5") Then

            FrmMain.oTrace.Trace("SAMPLE ""Sample 5"" Loaded")
        End If
    End Sub

    Private Sub ToolStripMenuItemASM6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemASM6.Click
        If oTestProgs.SelectTestProgram("TESTMC6") Then

            FrmMain.oTrace.Trace("SAMPLE ""Sample 6"" Loaded")
        End If
    End Sub

    Private Sub ToolStripMenuItemASM7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemASM7.Click
        If oTestProgs.SelectTestProgram("TESTMC7") Then

            FrmMain.oTrace.Trace("SAMPLE ""Sample 7"" Loaded")
        End If
    End Sub

    Private Sub Sample8ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sample8ToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("TESTMC8") Then

            FrmMain.oTrace.Trace("SAMPLE ""Sample 8"" Loaded")
        End If
    End Sub

    Private Sub Sample9ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sample9ToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("TESTMC9") Then

            FrmMain.oTrace.Trace("SAMPLE ""Sample 9"" Loaded")
        End If
    End Sub
    Private Sub DecToHexToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DecToHexToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEDecToHex") Then

            FrmMain.oTrace.Trace("SAMPLE ""Sample Decimal to Hex"" Loaded")
        End If
    End Sub

    Private Sub HexToDecToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HexToDecToolStripMenuItem.Click
        If oTestProgs.SelectTestProgram("SAMPLEHexToDec") Then

            FrmMain.oTrace.Trace("SAMPLE ""Sample Hex to Decimal"" Loaded")
        End If

    End Sub

    'End of Assembler Sample Programs
    '*****************************************************************************
    '*****************************************************************************
    'Routine to run the independent Sprite Editor
    '*****************************************************************************
    Public Sub ToolStripMenuItemSpriteEd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemSpriteEd.Click

        ' The sprite editor dialog is given txtProgram itself.
        Dim SpriteEditor As New dlgSpriteEdit(txtProgram)

        SaveSelection()

        ' Data is pasted only when the dialog is confirmed and GenData is set. The selection is
        ' restored with True before the paste, so Paste replaces the restored selection.
        ' Cancelling restores with False and pastes nothing.
        If SpriteEditor.ShowDialog() = Windows.Forms.DialogResult.OK Then

            If SpriteEditor.GenData Then

                RestoreSelection(True)
                txtProgram.Paste()
            End If

        Else

            RestoreSelection(False)
        End If

    End Sub

    Public Sub ToolStripMenuItemCharEd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCharEd.Click

        ' This follows the sprite editor flow: confirming with GenData set pastes the clipboard at
        ' the restored selection.
        Dim CharEditor As New dlgCharEdit(txtProgram)

        SaveSelection()

        If CharEditor.ShowDialog() = Windows.Forms.DialogResult.OK Then

            If CharEditor.GenData Then

                RestoreSelection(True)
                txtProgram.Paste()
            End If

        Else

            RestoreSelection(False)
        End If

    End Sub

    '*****************************************************************************
    'Start Screen Code Builder
    '*****************************************************************************
    Public Sub ToolStripMenuItemScreenCodeBuilder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemScreenCodeBuilder.Click

        SaveSelection()
        ' frmTools is shown modally, and on OK the clipboard is pasted over the restored
        ' selection.
        If frmTools.ShowDialog() = Windows.Forms.DialogResult.OK Then

            RestoreSelection(False)
            txtProgram.Paste()
        End If

    End Sub

    Public Sub ToolStripMenuItemCodeSnippet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemCodeSnippet.Click

        SaveSelection()
        If dlgCodeSnippet.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' A SnippetNo of -1 means no snippet was chosen, so nothing is pasted even though OK
            ' was pressed.
            If dlgCodeSnippet.SnippetNo <> -1 Then

                RestoreSelection(False)
                txtProgram.Paste()

            End If

        End If

    End Sub


    Private Sub ToolStripMenuItemScreenCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItemScreenCalc.Click

        ' Show opens the calculator modeless, unlike the ShowDialog calls elsewhere, so the editor
        ' stays usable while it is open and no selection is saved.
        dlgScreenCalc.Show()

    End Sub


    '*****************************************************************************
    'End Screen Code Builder
    '*****************************************************************************
    Public Sub GenerateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateToolStripMenuItem.Click

        SaveSelection()

        Dim oAssembler As New cAssembler

        ' The library is assembled with the "LIB" argument. Unlike the loader handler, the return
        ' value is not examined.
        oAssembler.AssembleLibrary("LIB")


        RestoreSelection(False)

    End Sub
    'End of GenerateToolStripMenuItem_Click
End Class
