' Keeps the program editor's text box and the shared FrmMain menus and toolbar in step with the
' kind of source being edited. Two routines add or remove a leading semicolon on every line
' touched by the selection. Each rebuilds the whole text and then shifts m_nSelStart and
' m_nSelLength, the fields that SaveSelection fills and RestoreSelection applies back. The
' UpdateGUIFor routines decide which menus and buttons are visible for each mode. The
' Change...MDIControlStatus routines enable those commands only while the text box holds text, and
' the context menu handlers forward to the main-menu handlers.
Option Compare Text

Imports System.Runtime.InteropServices

Partial Public Class frmProgram
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Puts a semicolon in front of each non-blank line that overlaps the selection, unless the
    ''' line already starts with one after trimming, then rewrites the whole text box. Only the
    ''' stored selection fields are adjusted, not the text box selection, so the shifted range shows
    ''' only after RestoreSelection(False) copies them back.
    ''' </summary>
    Private Sub CreateAssemblerComments()

        Dim lLine As Integer
        Dim lStartLine As Integer
        Dim lEndLine As Integer

        Dim sLine As String
        Dim sLines() As String
        Dim Retval As Object

        Dim lLinesCnt As Integer
        Dim lCommentedLinesCnt As Integer

        ' Save the current scroll position
        Retval = GetScrollPos(txtProgram.Handle, 1)
        ' The position is read and at once written back, and the same value is posted as message
        ' 277, with the position in the high word of wParam and 4 in the low word. For position 10
        ' that gives 4 + 65536 * 10 = 655364. A return of -1 from SetScrollPos is treated as
        ' failure and reported with the last Win32 error code.
        If (SetScrollPos(txtProgram.Handle, 1, Retval, True) <> -1) Then
            PostMessageA(txtProgram.Handle, 277, 4 + (&H10000 * Retval), 0)
        Else
            MsgBox("Can't set info (Err: " & Marshal.GetLastWin32Error() & ")")
        End If

        ' Identify the selected lines
        lStartLine = txtProgram.GetLineFromCharIndex(txtProgram.SelectionStart)
        ' The end line is taken from the character just past the selection, so a selection ending
        ' right after a line break also takes in the following line. With nothing selected, both
        ' values name the caret's line and only that line is processed.
        lEndLine = txtProgram.GetLineFromCharIndex(txtProgram.SelectionStart + txtProgram.SelectionLength)

        ' The loop edits this array, and nothing shows in the control until the array is joined
        ' back into Text below.
        sLines = txtProgram.Lines

        lLinesCnt = 0
        lCommentedLinesCnt = 0

        ' Put on a comment for each selected line (if row is not empty)
        For lLine = lStartLine To lEndLine

            ' Trimming is used only for the blank test and the already-commented test.
            ' Whitespace-only lines are skipped, and a line such as "  ;x" counts as already
            ' commented.
            sLine = Trim(sLines(lLine))
            If (sLine <> "") Then
                If (sLine(0) <> ";") Then
                    ' The semicolon goes in front of the untrimmed line, so indentation is kept: "
                    ' LDA #1" becomes ";  LDA #1". A line that was already commented is written
                    ' back in its trimmed form, so "  ;x" becomes ";x".
                    sLine = ";" & sLines(lLine)
                    lCommentedLinesCnt += 1
                End If
                sLines(lLine) = sLine
            End If

        Next

        ' Rebuild the text box
        ' The lines are joined by vbCrLf, so the rebuilt text ends with a line break only when
        ' the original text did.
        txtProgram.Text = String.Join(vbCrLf, sLines)

        ' Restore the scroll position
        If (SetScrollPos(txtProgram.Handle, 1, Retval, True) <> -1) Then
            ' Reapplies the position captured before the edit, now that the text has been
            ' replaced, using the same write-and-post pair as above.
            PostMessageA(txtProgram.Handle, 277, 4 + (&H10000 * Retval), 0)
        Else
            MsgBox("Can't set info (Err: " & Marshal.GetLastWin32Error() & ")")
        End If

        ' Update selection
        If (lCommentedLinesCnt > 0) Then

            ' Reset the selection (adjust for the newly-added comment chars)
            m_nSelStart += 1
            ' The start moves past the one semicolon added on the first line, and the length grows
            ' by one for each further commented line. Commenting 3 lines gives start + 1 and
            ' length + 2. Blank or already-commented lines are not counted, so they add nothing to
            ' the length.
            m_nSelLength += 1 * (lCommentedLinesCnt - 1)

        End If

    End Sub

    ''' <summary>
    ''' Reverse of CreateAssemblerComments: drops one leading semicolon from each selected line
    ''' whose very first character is a semicolon, rewrites the text, then narrows the stored
    ''' selection fields for RestoreSelection.
    ''' </summary>
    Private Sub RemoveAssemblerComments()

        Dim lLine As Integer
        Dim lStartLine As Integer
        Dim lEndLine As Integer

        Dim sLine As String
        Dim sLines() As String
        Dim Retval As Object

        Dim lLinesCnt As Integer
        Dim lUncommentedLinesCnt As Integer

        ' Save the current scroll position
        Retval = GetScrollPos(txtProgram.Handle, 1)
        If (SetScrollPos(txtProgram.Handle, 1, Retval, True) <> -1) Then
            PostMessageA(txtProgram.Handle, 277, 4 + (&H10000 * Retval), 0)
        Else
            MsgBox("Can't set info (Err: " & Marshal.GetLastWin32Error() & ")")
        End If

        lLinesCnt = 0
        lUncommentedLinesCnt = 0

        ' Identify the selected lines
        lStartLine = txtProgram.GetLineFromCharIndex(txtProgram.SelectionStart)
        ' Same range rule as in CreateAssemblerComments: the end is the line holding the character
        ' right after the selection.
        lEndLine = txtProgram.GetLineFromCharIndex(txtProgram.SelectionStart + txtProgram.SelectionLength)

        sLines = txtProgram.Lines

        ' Blank or whitespace-only text ends the routine here, after the scroll position was
        ' already written and posted, so the text and the stored selection stay unchanged.
        If (Trim(txtProgram.Text) = "") Then Exit Sub

        ' Remove the comment from each selected line (if row is not empty)
        For lLine = lStartLine To lEndLine

            ' Unlike the commenting pass, no trimming is done here, so only a semicolon in the
            ' first column is removed; "  ;x" stays as it is.
            sLine = sLines(lLine)
            If (sLine <> "") Then
                If (sLine(0) = ";") Then
                    ' Replace with start 1 and count 1 removes only the first semicolon. ";;x"
                    ' becomes ";x", and ";LDA #1 ;load" becomes "LDA #1 ;load", keeping the inner
                    ' semicolon.
                    sLine = Replace(sLine, ";", "", 1, 1)
                    lUncommentedLinesCnt += 1
                End If
                sLines(lLine) = sLine
            End If

        Next

        ' Rebuild the text box
        txtProgram.Text = String.Join(vbCrLf, sLines)

        ' Restore the scroll position
        If (SetScrollPos(txtProgram.Handle, 1, Retval, True) <> -1) Then
            ' Brings back the scroll position captured before the rebuild, the same way the
            ' commenting routine does.
            PostMessageA(txtProgram.Handle, 277, 4 + (&H10000 * Retval), 0)
        Else
            MsgBox("Can't set info (Err: " & Marshal.GetLastWin32Error() & ")")
        End If

        ' Update selection
        If (lUncommentedLinesCnt > 0) Then

            ' Reset the selection (adjust for the comment chars being removed!)
            If (m_nSelStart > 0) Then m_nSelStart -= 1
            ' The start moves back by one but never below zero. The length shrinks by one for each
            ' uncommented line after the first, so 4 uncommented lines give length - 3, and with a
            ' single uncommented line only the start changes.
            m_nSelLength -= 1 * (lUncommentedLinesCnt - 1)

        End If

    End Sub

    ''' <summary>
    ''' Records the text box selection in the two fields that the comment routines adjust and
    ''' RestoreSelection reads back.
    ''' </summary>
    Sub SaveSelection()

        m_nSelStart = txtProgram.SelectionStart
        m_nSelLength = txtProgram.SelectionLength

    End Sub

    ''' <summary>
    ''' Copies the stored start back to the text box. Passing True collapses the selection to a
    ''' caret at that start; False reselects the stored length.
    ''' </summary>
    Sub RestoreSelection(ByVal bResetLength As Boolean)

        txtProgram.SelectionStart = m_nSelStart
        If (bResetLength = True) Then
            txtProgram.SelectionLength = 0
        Else
            txtProgram.SelectionLength = m_nSelLength
        End If

    End Sub

    ''' <summary>
    ''' Enables or disables the assembler commands on this form's menu, its context menu, and
    ''' FrmMain's toolbar and Save items, all from one flag. Only Enabled is changed here;
    ''' visibility comes from the UpdateGUIFor routines.
    ''' </summary>
    Private Sub ChangeAssemblerMDIControlStatus()

        Dim bStatus As Boolean

        ' Any character, whitespace included, counts as content, so a text box holding only spaces
        ' keeps every command enabled.
        bStatus = Not (txtProgram.Text.Length = 0)

        ' Main MDI Menu Bar (assembler section)
        ' *************************************
        ToolStripMenuItemUndo.Enabled = bStatus
        ToolStripMenuItemCut.Enabled = bStatus
        ToolStripMenuItemCopy.Enabled = bStatus
        ToolStripMenuItemCommentSel.Enabled = bStatus
        ToolStripMenuItemUnCommentSel.Enabled = bStatus
        ToolStripMenuItemFind.Enabled = bStatus
        ToolStripMenuItemFindNext.Enabled = bStatus
        ToolStripMenuItemGenerateBASprg.Enabled = bStatus
        ToolStripMenuItemGenerateAndLaunch.Enabled = bStatus
        ToolStripMenuItemRenumber.Enabled = bStatus
        ToolStripMenuItemReformatBASCode.Enabled = bStatus
        ToolStripMenuItemgenPrg.Enabled = bStatus
        ToolStripMenuItemGenp00.Enabled = bStatus
        ToolStripMenuItemGetAndLoad.Enabled = bStatus
        ToolStripMenuItemGenerateBASICLoader.Enabled = bStatus
        ToolStripMenuItemReformatCode.Enabled = bStatus

        ' Toolbar icons (assembler section)
        ' *********************************
        FrmMain.ToolStripButton4.Enabled = bStatus
        FrmMain.ToolStripButton5.Enabled = bStatus
        FrmMain.ToolStripButton6.Enabled = bStatus
        FrmMain.ToolStripButton8.Enabled = bStatus
        FrmMain.ToolStripButton7.Enabled = bStatus
        FrmMain.ToolStripButton9.Enabled = bStatus
        FrmMain.ToolStripButton1.Enabled = bStatus

        ' Toolbar and Menu bar icons (assembler section)
        ' **********************************************
        FrmMain.SaveToolStripMenuItem.Enabled = bStatus
        FrmMain.SaveAsToolStripMenuItem.Enabled = bStatus

        ' These context menu entries forward their clicks to the matching main-menu handlers, so
        ' they are toggled together with them.
        ToolStripMenuItem9.Enabled = bStatus        ' Cut
        ToolStripMenuItem11.Enabled = bStatus       ' Copy
        ToolStripMenuItem8.Enabled = bStatus        ' Undo
        ToolStripMenuItem15.Enabled = bStatus       ' comment selection
        ToolStripMenuItem16.Enabled = bStatus       ' uncomment selection

    End Sub

    ''' <summary>
    ''' BASIC version of the assembler routine, driven by the same not-empty flag. It adds the
    ''' memory usage item and leaves untouched the assembler-only generation items, ReformatCode and
    ''' toolbar buttons 5 and 6.
    ''' </summary>
    Sub ChangeBASICMDIControlStatus()

        Dim bStatus As Boolean

        bStatus = Not (txtProgram.Text.Length = 0)

        ' Main MDI Menu Bar (BASIC section)
        ' *****************************************************
        ToolStripMenuItemUndo.Enabled = bStatus
        ToolStripMenuItemCut.Enabled = bStatus
        ToolStripMenuItemCopy.Enabled = bStatus
        ToolStripMenuItemCommentSel.Enabled = bStatus
        ToolStripMenuItemUnCommentSel.Enabled = bStatus
        ToolStripMenuItemFind.Enabled = bStatus
        ToolStripMenuItemFindNext.Enabled = bStatus
        ToolStripMenuItemGenerateBASprg.Enabled = bStatus
        ToolStripMenuItemGenerateAndLaunch.Enabled = bStatus
        ToolStripMenuItemRenumber.Enabled = bStatus
        ToolStripMenuItemReformatBASCode.Enabled = bStatus
        CalcMemoryUsageToolStripMenuItem.Enabled = bStatus

        ' Toolbar and Menu bar icons (assembler section)
        ' **********************************************
        FrmMain.SaveToolStripMenuItem.Enabled = bStatus
        FrmMain.SaveAsToolStripMenuItem.Enabled = bStatus

        ' Toolbar icons (generic assembler and BASIC section)
        ' **************************************************
        FrmMain.ToolStripButton4.Enabled = bStatus
        FrmMain.ToolStripButton8.Enabled = bStatus
        FrmMain.ToolStripButton7.Enabled = bStatus
        FrmMain.ToolStripButton9.Enabled = bStatus
        FrmMain.ToolStripButton1.Enabled = bStatus

        ' Toolbar and Menu bar icons (assembler section)
        ' **********************************************
        FrmMain.SaveToolStripMenuItem.Enabled = bStatus
        FrmMain.SaveAsToolStripMenuItem.Enabled = bStatus

        ToolStripMenuItem9.Enabled = bStatus        ' Cut
        ToolStripMenuItem11.Enabled = bStatus       ' Copy
        ToolStripMenuItem8.Enabled = bStatus        ' Undo
        ToolStripMenuItem15.Enabled = bStatus       ' comment selection
        ToolStripMenuItem16.Enabled = bStatus       ' uncomment selection

    End Sub

    ''' <summary>
    ''' PBASIC version: the not-empty flag drives the compile entries, renumbering, reformatting and
    ''' the compression entry in the context menu.
    ''' </summary>
    Sub ChangePBASICMDIControlStatus()

        Dim bStatus As Boolean

        bStatus = Not (txtProgram.Text.Length = 0)

        ' Main MDI Menu Bar (BASIC section)
        ' *****************************************************
        ToolStripMenuItemUndo.Enabled = bStatus
        ToolStripMenuItemCut.Enabled = bStatus
        ToolStripMenuItemCopy.Enabled = bStatus
        ToolStripMenuItemCommentSel.Enabled = bStatus
        ToolStripMenuItemUnCommentSel.Enabled = bStatus
        ToolStripMenuItemFind.Enabled = bStatus
        ToolStripMenuItemFindNext.Enabled = bStatus
        ToolStripMenuItem2.Enabled = bStatus            'Compile PBASIC source code
        ToolStripMenuItem5.Enabled = bStatus            'Compile PBASIC code and load it in the C64.
        ToolStripMenuItemRenumber.Enabled = bStatus
        ToolStripMenuItemReformatBASCode.Enabled = bStatus
        CalcMemoryUsageToolStripMenuItem.Enabled = bStatus

        ' Toolbar and Menu bar icons
        ' **************************
        FrmMain.SaveToolStripMenuItem.Enabled = bStatus
        FrmMain.SaveAsToolStripMenuItem.Enabled = bStatus

        ' Toolbar icons (generic assembler and BASIC section)
        ' **************************************************
        FrmMain.ToolStripButton4.Enabled = bStatus
        FrmMain.ToolStripButton8.Enabled = bStatus
        FrmMain.ToolStripButton7.Enabled = bStatus
        ' Button 9 stays disabled in this mode even when text is present, matching
        ' UpdateGUIForPBASIC, which also hides it.
        FrmMain.ToolStripButton9.Enabled = False
        FrmMain.ToolStripButton1.Enabled = bStatus

        ' Toolbar and Menu bar icons (assembler section)
        ' **********************************************
        FrmMain.SaveToolStripMenuItem.Enabled = bStatus
        FrmMain.SaveAsToolStripMenuItem.Enabled = bStatus

        ToolStripMenuItem9.Enabled = bStatus        ' Cut
        ToolStripMenuItem11.Enabled = bStatus       ' Copy
        ToolStripMenuItem8.Enabled = bStatus        ' Undo
        ToolStripMenuItem15.Enabled = bStatus       ' comment selection
        ToolStripMenuItem16.Enabled = bStatus       ' uncomment selection
        ToolStripMenuItem10.Enabled = bStatus       ' Compress PBASIC Code

    End Sub

    ''' <summary>
    ''' Library version: besides the shared edit items, it enables the library reformat and generate
    ''' entries and toolbar buttons 15, 7, 1 and 6 from the not-empty flag.
    ''' </summary>
    Private Sub ChangeLibraryMDIControlStatus()

        Dim bStatus As Boolean

        bStatus = Not (txtProgram.Text.Length = 0)

        ' Main MDI Menu Bar (Library section)
        ' **************************************************
        ToolStripMenuItemUndo.Enabled = bStatus
        ToolStripMenuItemCut.Enabled = bStatus
        ToolStripMenuItemCopy.Enabled = bStatus
        ToolStripMenuItemCommentSel.Enabled = bStatus
        ToolStripMenuItemUnCommentSel.Enabled = bStatus
        ToolStripMenuItemFind.Enabled = bStatus
        ToolStripMenuItemFindNext.Enabled = bStatus
        ToolStripMenuItemGenerateBASprg.Enabled = bStatus
        ToolStripMenuItemGenerateAndLaunch.Enabled = bStatus
        ToolStripMenuItemRenumber.Enabled = bStatus
        ToolStripMenuItemReformatBASCode.Enabled = bStatus
        ReformatCodeToolStripMenuItem.Enabled = bStatus
        GenerateToolStripMenuItem.Enabled = bStatus

        ' Toolbar icons (generic assembler and BASIC section)
        ' **************************************************
        FrmMain.ToolStripButton15.Enabled = bStatus
        FrmMain.ToolStripButton7.Enabled = bStatus
        FrmMain.ToolStripButton1.Enabled = bStatus
        FrmMain.ToolStripButton6.Enabled = bStatus

        ' Toolbar and Menu bar icons (assembler section)
        ' **********************************************
        FrmMain.SaveToolStripMenuItem.Enabled = bStatus
        FrmMain.SaveAsToolStripMenuItem.Enabled = bStatus

        ToolStripMenuItem9.Enabled = bStatus        ' Cut
        ToolStripMenuItem11.Enabled = bStatus       ' Copy
        ToolStripMenuItem8.Enabled = bStatus        ' Undo
        ToolStripMenuItem15.Enabled = bStatus       ' comment selection
        ToolStripMenuItem16.Enabled = bStatus       ' uncomment selection

        ' Disable Save As
        FrmMain.SaveToolStripMenuItem.Enabled = bStatus
        ' This assignment comes last, so Save As always ends up disabled in library mode and
        ' overrides the earlier bStatus value; Save still follows the flag.
        FrmMain.SaveAsToolStripMenuItem.Enabled = False

    End Sub

    ''' <summary>
    ''' Keeps the editor selection across the modal configuration dialog. On OK the user tools menu
    ''' is rebuilt, then disabled when BuildUserToolsMenu returns 0 and enabled otherwise. On any
    ''' other result the menu is left as it was.
    ''' </summary>
    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click

        SaveSelection()

        If (dlgConfig.ShowDialog() = DialogResult.OK) Then

            If (BuildUserToolsMenu(ToolStripMenuItemUserTools) = 0) Then
                ToolStripMenuItemUserTools.Enabled = False
            Else
                ToolStripMenuItemUserTools.Enabled = True
            End If

        End If

        ' False reselects the full saved range instead of only placing the caret.
        RestoreSelection(False)

    End Sub

    ''' <summary>
    ''' Switches toolbar and menu visibility to BASIC mode. Each of the four UpdateGUIFor routines
    ''' shows exactly one of the Assy, BASIC, PBASIC and Library program menus and hides the other
    ''' three. ToolStripSeparator13, the generation items, ToolStripSeparator36, ToolStripSeparator1
    ''' and ToolStripMenuItem26 are not set here, so they keep whatever the previous mode left.
    ''' </summary>
    Private Sub UpdateGUIForBASIC()

        ' Toolbar icons assembler section
        ' *********************************
        FrmMain.ToolStripButton2.Visible = True
        FrmMain.ToolStripButton3.Visible = True
        FrmMain.ToolStripButton4.Visible = True
        FrmMain.ToolStripButton5.Visible = False
        FrmMain.ToolStripButton6.Visible = False
        FrmMain.ToolStripButtonGenAndLoad.Visible = False
        FrmMain.ToolStripButton7.Visible = True
        FrmMain.ToolStripButton8.Visible = True
        FrmMain.ToolStripButton9.Visible = True
        FrmMain.ToolStripButton10.Visible = True
        FrmMain.ToolStripButton11.Visible = True
        FrmMain.ToolStripButton12.Visible = True
        FrmMain.ToolStripButton13.Visible = True
        FrmMain.ToolStripButton15.Visible = False

        ' Toolbar separators
        ' ******************
        FrmMain.ToolStripSeparator17.Visible = False

        ' MDI Menu bar
        ' *************************************
        FrmMain.PrintPreviewToolStripMenuItem.Enabled = True
        FrmMain.PrintToolStripMenuItem.Enabled = True


        ProgramToolStripMenuItemAssy.Visible = False

        ProgramToolStripMenuItemBASIC.Visible = True

        ProgramToolStripMenuItemPBASIC.Visible = False

        LibraryToolStripMenuItem.Visible = False

        ToolStripMenuItemScreenCodeBuilder.Visible = True

        ToolStripSeparator39.Visible = True

    End Sub

    ''' <summary>
    ''' PBASIC mode uses the BASIC toolbar layout, except that button 9 is hidden and the PBASIC
    ''' program menu replaces the BASIC one.
    ''' </summary>
    Private Sub UpdateGUIForPBASIC()

        ' Toolbar icons assembler section
        ' *********************************
        FrmMain.ToolStripButton2.Visible = True
        FrmMain.ToolStripButton3.Visible = True
        FrmMain.ToolStripButton4.Visible = True
        FrmMain.ToolStripButton5.Visible = False
        FrmMain.ToolStripButton6.Visible = False
        FrmMain.ToolStripButtonGenAndLoad.Visible = False
        FrmMain.ToolStripButton7.Visible = True
        FrmMain.ToolStripButton8.Visible = True
        FrmMain.ToolStripButton9.Visible = True
        FrmMain.ToolStripButton10.Visible = True
        FrmMain.ToolStripButton11.Visible = True
        FrmMain.ToolStripButton12.Visible = True
        FrmMain.ToolStripButton13.Visible = True
        FrmMain.ToolStripButton15.Visible = False

        ' Overrides the True set above, so button 9 ends up hidden in this mode.
        FrmMain.ToolStripButton9.Visible = False

        ' Toolbar separators
        ' ******************
        FrmMain.ToolStripSeparator17.Visible = False

        ' MDI Menu bar
        ' *************************************
        FrmMain.PrintPreviewToolStripMenuItem.Enabled = True
        FrmMain.PrintToolStripMenuItem.Enabled = True


        ProgramToolStripMenuItemAssy.Visible = False

        ProgramToolStripMenuItemBASIC.Visible = False

        ProgramToolStripMenuItemPBASIC.Visible = True

        LibraryToolStripMenuItem.Visible = False

        ToolStripMenuItemScreenCodeBuilder.Visible = True

        ToolStripSeparator39.Visible = True

    End Sub

    ''' <summary>
    ''' Assembler mode hides buttons 2, 3, 9, 12 and 15 and shows the generate-and-load button. It
    ''' explicitly shows the program generation items and their separators and hides the screen code
    ''' builder.
    ''' </summary>
    Private Sub UpdateGUIForAssy()

        ' Toolbar icons assembler section
        ' *********************************
        FrmMain.ToolStripButton2.Visible = False
        FrmMain.ToolStripButton3.Visible = False
        FrmMain.ToolStripButton4.Visible = True
        FrmMain.ToolStripButton5.Visible = True
        FrmMain.ToolStripButton6.Visible = True
        FrmMain.ToolStripButton7.Visible = True
        FrmMain.ToolStripButtonGenAndLoad.Visible = True
        FrmMain.ToolStripButton9.Visible = False
        FrmMain.ToolStripButton10.Visible = True
        FrmMain.ToolStripButton11.Visible = True
        FrmMain.ToolStripButton12.Visible = False
        FrmMain.ToolStripButton13.Visible = True
        FrmMain.ToolStripButton15.Visible = False

        ' Toolbar separators
        ' ******************
        FrmMain.ToolStripSeparator13.Visible = False
        FrmMain.ToolStripSeparator17.Visible = False

        ' MDI Menu bar
        ' *************************************
        FrmMain.PrintPreviewToolStripMenuItem.Enabled = True
        FrmMain.PrintToolStripMenuItem.Enabled = True

        ToolStripMenuItemgenPrg.Visible = True
        ToolStripMenuItemGenp00.Visible = True
        ToolStripSeparator52.Visible = True
        ToolStripMenuItemGenerateBASICLoader.Visible = True


        ToolStripMenuItemScreenCodeBuilder.Visible = False

        ToolStripSeparator36.Visible = True
        ToolStripSeparator1.Visible = True
        ToolStripMenuItem26.Visible = True


        ProgramToolStripMenuItemAssy.Visible = True

        ProgramToolStripMenuItemBASIC.Visible = False

        ProgramToolStripMenuItemPBASIC.Visible = False

        LibraryToolStripMenuItem.Visible = False

        ToolStripSeparator39.Visible = False

    End Sub

    ''' <summary>
    ''' Library mode leaves only buttons 6, 7, 10, 11, 13 and 15 visible and hides the generation
    ''' items and their separators. Because the BASIC and PBASIC routines never set those items,
    ''' they stay hidden after a later switch to either of those modes.
    ''' </summary>
    Private Sub UpdateGUIForLibrary()

        ' Toolbar icons assembler section
        ' *******************************
        FrmMain.ToolStripButton2.Visible = False
        FrmMain.ToolStripButton3.Visible = False
        FrmMain.ToolStripButton4.Visible = False
        FrmMain.ToolStripButton5.Visible = False
        FrmMain.ToolStripButton6.Visible = True
        FrmMain.ToolStripButtonGenAndLoad.Visible = False
        FrmMain.ToolStripButton7.Visible = True
        FrmMain.ToolStripButton8.Visible = False
        FrmMain.ToolStripButton9.Visible = False
        FrmMain.ToolStripButton10.Visible = True
        FrmMain.ToolStripButton11.Visible = True
        FrmMain.ToolStripButton12.Visible = False
        FrmMain.ToolStripButton13.Visible = True
        FrmMain.ToolStripButton15.Visible = True

        ' Toolbar separators
        ' ******************
        FrmMain.ToolStripSeparator13.Visible = False

        ' MDI Menu bar
        ' *************************************
        FrmMain.PrintPreviewToolStripMenuItem.Enabled = True
        FrmMain.PrintToolStripMenuItem.Enabled = True

        ToolStripMenuItemgenPrg.Visible = False
        ToolStripMenuItemGenp00.Visible = False
        ToolStripSeparator52.Visible = False
        ToolStripMenuItemGenerateBASICLoader.Visible = False

        ToolStripMenuItemScreenCodeBuilder.Visible = False

        ToolStripSeparator36.Visible = False
        ToolStripSeparator1.Visible = False
        ToolStripMenuItem26.Visible = False


        ProgramToolStripMenuItemAssy.Visible = False

        ProgramToolStripMenuItemBASIC.Visible = False

        ProgramToolStripMenuItemPBASIC.Visible = False

        LibraryToolStripMenuItem.Visible = True

        ToolStripSeparator39.Visible = False

    End Sub

    ''' <summary>
    ''' Decrements FrmMain's count of open child windows and refreshes its tools menu, then requests
    ''' cancellation of the background label scan.
    ''' </summary>
    Private Sub frmProgram_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        FrmMain.m_nChildWins -= 1
        FrmMain.UpdateMainToolsMenu()
        BackgroundLabelScanner.CancelAsync()
    End Sub

    ''' <summary>
    ''' Attaches the form's context menu on a right-button press; once set, it stays assigned for
    ''' later clicks.
    ''' </summary>
    Private Sub txtProgram_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtProgram.MouseDown
        If (e.Button = Windows.Forms.MouseButtons.Right) Then
            txtProgram.ContextMenuStrip = ContextMenuStripProgram
        End If
    End Sub

    ''' <summary>
    ''' From here down, each context menu handler forwards to the matching main-menu handler with
    ''' the same sender and arguments, so both entry points share one implementation: 9 cut, 11
    ''' copy, 12 paste, 8 undo, 15 and 16 comment and uncomment, 14 code snippet.
    ''' </summary>
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        ToolStripMenuItemCut_Click(sender, e)
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        ToolStripMenuItemCopy_Click(sender, e)
    End Sub

    Private Sub ToolStripMenuItem12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem12.Click
        ToolStripMenuItemPaste_Click(sender, e)
    End Sub

    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        ToolStripMenuItemUndo_Click(sender, e)
    End Sub

    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        ToolStripMenuItemCommentSel_Click(sender, e)
    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        ToolStripMenuItemUnCommentSel_Click(sender, e)
    End Sub

    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        ToolStripMenuItemCodeSnippet_Click(sender, e)
    End Sub

End Class
