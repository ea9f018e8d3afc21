' Opens and saves program source files in editor child windows, builds the user tools menu, and
' runs the memory menu commands (display, load, save, clear, copy, set, DATA generation) and the
' editor dialogs. Every opener follows one path: get a path, check that it exists, create a
' frmProgram tagged with a program type, show it, increment m_nChildWins, enable the
' window-arrange items, then read the whole file into its txtProgram box and record the path in
' m_MruList and the trace. Saving reads txtProgram from the active child, writes it as ASCII, and
' stores the path back on the child so a later plain save reuses it. The memory commands share
' m_oMemory, the single m_frmMemoryChild view and the m_bDisplayingMemory flag. Option Compare
' Text makes every = and <> string test here case-insensitive, including the Select Case type
' tags.
Option Compare Text

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form


    ' Load the file to be oprned into a child window
    Private Sub OpenBASICFile()
        ' szTmpPath only carries the trace message built after a successful load; szProgText
        ' carries the file contents on their way into the editor.
        Dim szTmpPath As String = ""
        Dim szProgText As String = ""


        ' The dialog starts in the user's Documents folder and lists .bas files first, with All
        ' Files as the second filter choice.
        Dim dlg As New OpenFileDialog
        dlg.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        dlg.Filter = "BASIC Files (*.bas)|*.bas|All Files (*.*)|*.*"

        ' Any result other than OK, such as Cancel or closing the dialog, leaves the method
        ' without creating a window.
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            Dim FileName As String

            FileName = dlg.FileName

            ' ** If we can find the specified file, then open a child window
            '    with that filename/
            If My.Computer.FileSystem.FileExists(FileName) Then
                Dim newMDIChild As frmProgram = New frmProgram
                newMDIChild.MdiParent = Me
                ' The "BASIC" tag is what the save button later switches on to choose between Save
                ' and Save As for this window.
                newMDIChild.m_szProgType = "BASIC"
                newMDIChild.m_szFileName = FileName
                ' The window is shown before cfgMaxOnStart is applied, so the maximize takes
                ' effect on a window that is already visible.
                newMDIChild.Show()
                If My.Settings.cfgMaxOnStart = True Then
                    newMDIChild.WindowState = FormWindowState.Maximized
                End If
                ' m_nChildWins counts child windows opened by this form; each successful open adds
                ' one.
                m_nChildWins += 1
                UpdateMDIWindowMenu(True)
                ' ReadAllText reads the whole file at once, detecting the encoding from a byte
                ' order mark or using UTF-8 otherwise, so ASCII files written by the save routines
                ' read back unchanged.
                szProgText = IO.File.ReadAllText(FileName)
                ' The editor box is found by its control Name, so the child form must keep a
                ' control named txtProgram for loading to work.
                newMDIChild.Controls("txtProgram").Text = szProgText
                szTmpPath = "Loaded file " & ControlChars.Quote & FileName & ControlChars.Quote
                m_MruList.Add(FileName)
                oTrace.Trace(szTmpPath)
                ' The title is set to the bare path; the save routines later change it to the "app
                ' name - path" form.
                newMDIChild.Text = FileName
            Else
                ' This branch is reached when the path no longer exists, for example a file
                ' removed after it was picked.
                MessageBox.Show("Can't find requested file.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ' Load the file to be oprned into a child window
    Private Sub OpenPBASICFile(ByVal FileName As String)
        ' Takes the path from the caller instead of a dialog; unlike the BASIC and assembly
        ' openers it does not consult cfgMaxOnStart, so the window opens at its default size.
        Dim szTmpPath As String = ""
        Dim szProgText As String = ""

        ' ** If we can find the specified file, then open a child window
        '    with that filename/
        If My.Computer.FileSystem.FileExists(FileName) Then
            Dim newMDIChild As frmProgram = New frmProgram
            newMDIChild.MdiParent = Me
            ' "PBASIC" is the tag the save button and Save As use for .prb files.
            newMDIChild.m_szProgType = "PBASIC"
            newMDIChild.m_szFileName = FileName
            newMDIChild.Show()
            m_nChildWins += 1
            UpdateMDIWindowMenu(True)
            ' The file is read only after the window is shown and counted, so the window appears
            ' even if reading fails.
            szProgText = IO.File.ReadAllText(FileName)
            newMDIChild.Controls("txtProgram").Text = szProgText
            szTmpPath = "Loaded file " & ControlChars.Quote & FileName & ControlChars.Quote
            m_MruList.Add(FileName)
            oTrace.Trace(szTmpPath)
            newMDIChild.Text = FileName
        Else
            MessageBox.Show("Can't find requested file.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    ' Load the file to be oprned into a child window
    Private Sub OpenPBASICFile()
        Dim szTmpPath As String = ""
        Dim szProgText As String = ""

        ' Same flow as the path-taking overload, but the path comes from a dialog filtered to .prb
        ' files.
        Dim dlg = New OpenFileDialog
        dlg.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        dlg.Filter = "pBASIC Files (*.prb)|*.prb|All Files (*.*)|*.*"

        ' ** If we cancel out of "Open File" then don't do anything...
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            Dim FileName As String

            FileName = dlg.FileName

            ' ** If we can find the specified file, then open a child window
            '    with that filename/
            If My.Computer.FileSystem.FileExists(FileName) Then
                Dim newMDIChild As frmProgram = New frmProgram
                newMDIChild.MdiParent = Me
                ' The pBASIC dialog path also skips cfgMaxOnStart, matching the path-taking
                ' overload.
                newMDIChild.m_szProgType = "PBASIC"
                newMDIChild.m_szFileName = FileName
                newMDIChild.Show()
                m_nChildWins += 1
                UpdateMDIWindowMenu(True)
                szProgText = IO.File.ReadAllText(FileName)
                newMDIChild.Controls("txtProgram").Text = szProgText
                szTmpPath = "Loaded file " & ControlChars.Quote & FileName & ControlChars.Quote
                m_MruList.Add(FileName)
                oTrace.Trace(szTmpPath)
                newMDIChild.Text = FileName
            Else
                MessageBox.Show("Can't find requested file.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub


    ' Load the file to be oprned into a child window
    Private Sub OpenAssemblyFile(ByVal FileName As String)
        ' Path-taking opener for assembler source; the child is tagged "ASSY".
        Dim szTmpPath As String = ""
        Dim szProgText As String = ""

        ' ** If we can find the specified file, then open a child window
        '    with that filename/
        If My.Computer.FileSystem.FileExists(FileName) Then
            Dim newMDIChild As frmProgram = New frmProgram
            newMDIChild.MdiParent = Me
            newMDIChild.m_szProgType = "ASSY"
            newMDIChild.m_szFileName = FileName
            newMDIChild.Show()
            If My.Settings.cfgMaxOnStart = True Then
                newMDIChild.WindowState = FormWindowState.Maximized
            End If
            m_nChildWins += 1
            ' Only the assembly openers enable the Window menu itself here; the other openers only
            ' enable its arrange items.
            WindowToolStripMenuItem.Enabled = True
            UpdateMDIWindowMenu(True)
            szProgText = IO.File.ReadAllText(FileName)
            newMDIChild.Controls("txtProgram").Text = szProgText
            szTmpPath = "Loaded file " & ControlChars.Quote & FileName & ControlChars.Quote
            m_MruList.Add(FileName)
            oTrace.Trace(szTmpPath)
            newMDIChild.Text = FileName
        Else
            MessageBox.Show("Can't find requested file.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


    ' Load the file to be oprned into a child window
    Private Sub OpenAssemblyFile()
        Dim szTmpPath As String = ""
        Dim szProgText As String = ""

        ' Dialog version of the assembly opener, filtered to .asm files; the rest of the flow
        ' matches the path-taking overload.
        Dim dlg As New OpenFileDialog
        dlg.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        dlg.Filter = "Assembly Files (*.asm)|*.asm|All Files (*.*)|*.*"

        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

            Dim FileName As String

            FileName = dlg.FileName

            ' ** If we can find the specified file, then open a child window
            '    with that filename/
            If My.Computer.FileSystem.FileExists(FileName) Then
                Dim newMDIChild As frmProgram = New frmProgram
                newMDIChild.MdiParent = Me
                newMDIChild.m_szProgType = "ASSY"
                newMDIChild.m_szFileName = FileName
                newMDIChild.Show()
                If My.Settings.cfgMaxOnStart = True Then
                    newMDIChild.WindowState = FormWindowState.Maximized
                End If
                m_nChildWins += 1
                WindowToolStripMenuItem.Enabled = True
                UpdateMDIWindowMenu(True)
                szProgText = IO.File.ReadAllText(FileName)
                newMDIChild.Controls("txtProgram").Text = szProgText
                szTmpPath = "Loaded file " & ControlChars.Quote & FileName & ControlChars.Quote
                m_MruList.Add(FileName)
                oTrace.Trace(szTmpPath)
                newMDIChild.Text = FileName
            Else
                MessageBox.Show("Can't find requested file.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub


    ' Save to file. No path. Overwrite file.
    Public Sub SaveProgram(ByVal szChild As String)
        Dim newMDIChild As frmProgram

        ' The target is the active MDI child at the moment of the call, not a window chosen by the
        ' argument.
        If m_bTabbedMDI = True Then
        Else
            ' ActiveMdiChild is typed as Form and is narrowed to frmProgram by implicit
            ' conversion; a non-program window here would fail the conversion.
            newMDIChild = Me.ActiveMdiChild
        End If

        Dim szPath As String = ""
        Dim szTmpPath As String = ""
        Dim szProgText As String = ""

        ' The path starts as the child's stored file name and is replaced only when the child has
        ' a library name.
        szPath = newMDIChild.m_szFileName
        szProgText = newMDIChild.Controls("txtProgram").Text

        ' Library children are always written under cfgLibPath with a .lib extension. For example,
        ' m_szLibName "sprites" gives cfgLibPath\sprites.lib, while "sprites.lib", or
        ' "SPRITES.LIB" because the test is text-mode, is used as given.
        If newMDIChild.m_szLibName <> "" Then
            If InStr(newMDIChild.m_szLibName, ".lib", CompareMethod.Text) > 0 Then
                szPath = My.Settings.cfgLibPath & "\" & newMDIChild.m_szLibName

            Else
                ' Both branches write the text with ASCII encoding, which writes no byte order
                ' mark and one byte per character.
                szPath = My.Settings.cfgLibPath & "\" & newMDIChild.m_szLibName & ".lib"
            End If

            ' ** Using ASCII encoding eliminates "?" characters for CRTC?
            IO.File.WriteAllText(szPath, szProgText, System.Text.Encoding.ASCII)
        Else
            ' ** Using ASCII encoding eliminates "?" characters for CRTC?
            IO.File.WriteAllText(szPath, szProgText, System.Text.Encoding.ASCII)
        End If

        szTmpPath = "Saved file " & ControlChars.Quote & szPath & ControlChars.Quote
        ' The title switches to "app name - path" after a save, unlike the bare path set when a
        ' file is opened.
        newMDIChild.Text = My.Settings.cfgAppName & " - " & szPath
        oTrace.Trace(szTmpPath)
        ' Storing the final path, which for a library is the computed .lib path, lets the next
        ' plain save reach the same file.
        newMDIChild.m_szFileName = szPath

    End Sub


    ' Save to file. Ask for path and filename. Does NOT create a new window.
    Public Sub SaveProgramAs(ByVal szChild As String)
        Dim szPath As String = ""
        Dim szProgText As String = ""

        ' Documents is the default folder; the Select Case below can replace it and sets the
        ' filter, and a tag that matches no case leaves the dialog with no filter.
        Dim dlg As New SaveFileDialog
        dlg.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments

        Select Case szChild
            Case "BASIC"
                dlg.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                dlg.Filter = "BASIC Files (*.bas)|*.bas|All Files (*.*)|*.*"
            Case "LIB"
                ' Library saves start in the configured library folder, matching where SaveProgram
                ' writes library children.
                dlg.InitialDirectory = My.Settings.cfgLibPath
                dlg.Filter = "Library Files (*.lib)|*.lib|All Files (*.*)|*.*"
            Case "ASSY"
                dlg.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                dlg.Filter = "Assembler Files (*.asm)|*.asm|All Files (*.*)|*.*"
            Case "PBASIC"
                dlg.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                dlg.Filter = "pBASIC Files (*.prb)|*.prb|All Files (*.*)|*.*"
        End Select

        ' Cancelling writes nothing and leaves the child's name and title untouched.
        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ' SaveFileDialog asks before overwriting an existing file by default, so no separate
            ' existence check is made here.
            szPath = dlg.FileName
            Dim newMDIChild As frmProgram

            If m_bTabbedMDI = True Then
            Else
                newMDIChild = Me.ActiveMdiChild
            End If

            Dim szTmpPath As String

            ' The text comes from whichever MDI child is active when OK is pressed.
            szProgText = newMDIChild.Controls("txtProgram").Text
            ' ** Using ASCII encoding eliminates "?" characters for CRTC?
            IO.File.WriteAllText(szPath, szProgText, System.Text.Encoding.ASCII)
            szTmpPath = "Saved file " & ControlChars.Quote & szPath & ControlChars.Quote
            newMDIChild.Text = My.Settings.cfgAppName & " - " & szPath
            oTrace.Trace(szTmpPath)
            ' Once a name is stored here, the save button sees a non-empty m_szFileName and calls
            ' SaveProgram instead of coming back to Save As.
            newMDIChild.m_szFileName = szPath
        End If
    End Sub


    Private Sub CreateNewProg()

    End Sub

    Private Sub CreateNewAssemblyProgram()

    End Sub


    ' Mode accessor used to determine what kind of controls should be enabled/shown
    '   0 - No window, no menus, no toolbar, etc.
    '   1 - BASIC
    '   2 - Assembly
    '   3 - Library
    '   4 - pBASIC
    Public Property ProgramMode As Integer
        Get
            ' m_nCurrentMode is the backing value; SaveAsToolStripMenuItem_Click maps 1 to 4 onto
            ' the type tags used by SaveProgramAs.
            Return m_nCurrentMode
        End Get
        Set(value As Integer)
            ' The value is stored without range checks; a value outside 1 to 4 makes Save As do
            ' nothing.
            m_nCurrentMode = value
        End Set
    End Property


    ' Run User selected tool in User Tools Menu
    Private Sub RunUserTools(sender As Object, e As EventArgs)
        Dim szPath As String
        Dim szArgs As String
        Dim i As Integer
        Dim szError As String = ""
        Dim WhichMenu As ToolStripMenuItem
        Dim szItem As String

        ' The sender is one of the items built by BuildUserToolsMenu, whose Tag holds the tool's
        ' display name.
        WhichMenu = sender
        szItem = WhichMenu.Tag

        ' cfgTools, cfgExes and cfgParams are parallel lists read at the same index; tool name i
        ' runs cfgExes(i) with cfgParams(i).
        For i = 0 To My.Settings.cfgTools.Count - 1
            ' Names match case-insensitively. The first entry with a matching name and an existing
            ' program runs and ends the loop; an entry whose program is missing shows an error and
            ' the loop moves on to later entries.
            If My.Settings.cfgTools(i) = szItem Then
                szPath = My.Settings.cfgExes(i)

                If System.IO.File.Exists(szPath) Then
                    ' "<NULL>" marks a tool that takes no arguments and is replaced by an empty
                    ' argument string; the match ignores case.
                    If My.Settings.cfgParams(i) = "<NULL>" Then
                        szArgs = ""
                    Else
                        szArgs = My.Settings.cfgParams(i)
                    End If
                    ' Process.Start launches the program separately and does not wait for it.
                    System.Diagnostics.Process.Start(szPath, szArgs)
                    Exit For
                Else
                    ' Handle error...
                    szError = "Can't find requested tool." & vbNewLine & ControlChars.Quote & szPath & ControlChars.Quote
                    MessageBox.Show(szError, My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Next

    End Sub

    ' Dynamically build My.Settings.cfgTools menu item
    Private Function BuildUserToolsMenu(whichMenu As ToolStripMenuItem) As Integer
        Dim mnuItem As ToolStripMenuItem
        Dim i As Integer

        ' ** Clear out any items in the menu to prevent dups
        whichMenu.DropDownItems.Clear()

        ' ** Reload the user tools in case we've changed them
        ' ** MRU File - Reload My.Settings.cfgTools to make sure
        '    reopens don't result in bad file paths and names
        My.Settings.Reload()

        ' Reload re-reads the stored settings and drops any changes not yet saved, so the menu
        ' reflects the stored tool list. Each item gets the tool name as both its text and its
        ' Tag, and RunUserTools looks the name up again at click time.
        For i = 0 To My.Settings.cfgTools.Count - 1

            ' ** Dynamically allocate new control and assign it's text and
            '    the associated event handler
            mnuItem = New ToolStripMenuItem(My.Settings.cfgTools(i))

            ' ** Tag the control with the user name of the tool
            mnuItem.Tag = My.Settings.cfgTools(i)

            ' ** Add the new menu item to the collection
            whichMenu.DropDownItems.Add(mnuItem)

            ' ** Add the event-handler. We do it here instead of with the Events
            '    tag since we are creating these controls on-the-fly, and we
            '    execute this function every time the menu drops down. If we don't
            '    clear this out here, then we'll get multiple event handlers firing.
            AddHandler mnuItem.Click, AddressOf RunUserTools

        Next

        ' ** Return the number of tools to the caller
        Return My.Settings.cfgTools.Count


    End Function


    ' Enable or disable the MDI window arrangement menu items
    Private Sub UpdateMDIWindowMenu(bStatus As Boolean)
        ' Callers here pass True after creating a program window; these four items are the MDI
        ' arrange commands.
        TileHorizontallyToolStripMenuItem.Enabled = bStatus
        TileVerticallyToolStripMenuItem.Enabled = bStatus
        CascadeToolStripMenuItem.Enabled = bStatus
        ArrangeIconsToolStripMenuItem.Enabled = bStatus
    End Sub

    Public Sub DisplayToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisplayToolStripMenuItem.Click
        ' m_bDisplayingMemory marks that m_frmMemoryChild already exists, so only a redraw is
        ' needed.
        If m_bDisplayingMemory Then
            m_frmMemoryChild.DisplayMemory()
        Else
            m_frmMemoryChild = New frmMemory

            ' In tabbed mode the view is activated through FormActivate instead of being parented
            ' as an MDI child.
            If m_bTabbedMDI = True Then
                m_frmMemoryChild.FormActivate()
            Else
                m_frmMemoryChild.MdiParent = Me
                m_frmMemoryChild.Show()

                If My.Settings.cfgMaxOnStart = True Then
                    m_frmMemoryChild.WindowState = FormWindowState.Maximized
                End If
            End If

            ' Memory is drawn after the window is shown; the view is counted as a child window and
            ' flagged so later calls reuse it.
            m_frmMemoryChild.DisplayMemory()
            m_nChildWins += 1
            m_bDisplayingMemory = True
        End If

        ' The caret moves to the start of the memory text with nothing selected, after both a
        ' fresh display and a refresh.
        m_frmMemoryChild.txtMemory.SelectionStart = 0
        m_frmMemoryChild.txtMemory.SelectionLength = 0
        ' Printing is enabled whenever a memory view is displayed.
        PrintPreviewToolStripMenuItem.Enabled = True
        PrintToolStripMenuItem.Enabled = True

    End Sub

    Private Sub AllToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Same create-or-refresh logic as the Display handler, but always as an MDI child, without
        ' resetting the selection or enabling printing.
        If m_bDisplayingMemory Then
            m_frmMemoryChild.DisplayMemory()
        Else
            m_frmMemoryChild = New frmMemory
            m_frmMemoryChild.MdiParent = Me
            m_frmMemoryChild.Show()
            If My.Settings.cfgMaxOnStart = True Then
                m_frmMemoryChild.WindowState = FormWindowState.Maximized
            End If
            m_frmMemoryChild.DisplayMemory()
            m_nChildWins += 1
            m_bDisplayingMemory = True
        End If
    End Sub

    Private Sub RAMOnlyToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Identical to the All handler: a redraw when the view exists, otherwise a new view that
        ' is shown, drawn and flagged.
        If m_bDisplayingMemory Then
            m_frmMemoryChild.DisplayMemory()
        Else
            m_frmMemoryChild = New frmMemory
            m_frmMemoryChild.MdiParent = Me
            m_frmMemoryChild.Show()
            If My.Settings.cfgMaxOnStart = True Then
                m_frmMemoryChild.WindowState = FormWindowState.Maximized
            End If
            m_frmMemoryChild.DisplayMemory()
            m_nChildWins += 1
            m_bDisplayingMemory = True
        End If
    End Sub

    Private Sub LoadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoadToolStripMenuItem.Click
        Dim iResult As DialogResult
        Dim LABDlg As dlgGetLoadAddress

        ' The answer picks the load mode: Yes uses the file's start address, No asks for one, and
        ' Cancel loads nothing.
        iResult = MessageBox.Show("Click 'Yes' to load the file using the start address" &
                                  " in the file. " & vbNewLine &
                                  "Click 'No' to specify the address to use." & vbNewLine &
                                  "Click 'Cancel' to abort the load.", My.Settings.cfgAppName,
                                  MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)

        ' Unless we have read 2K of actual ROM, I think we should not allow loading into
        '   the ROM area. May need a global flag to turn this off while doing some
        '   experimental things. ;-).
        Select Case iResult
            Case MsgBoxResult.Yes
                ' Yes passes 0, the value this prompt uses to ask for the start address stored in
                ' the file.
                m_oMemory.Load(0)
            Case MsgBoxResult.No
                LABDlg = New dlgGetLoadAddress
                ' A cancelled address dialog skips the load.
                If LABDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    m_oMemory.Load(LABDlg.m_nLoadAddress)
                End If
            Case MsgBoxResult.Cancel
        End Select

        ' ** Trying to get rid of Null Reference Exception because m_frmMemoryChild is
        '    Nothing when we try to display data after loading from a file.
        If m_oMemory.Updated = True Then
            ' After a load sets Updated, the memory commands are enabled and the Display handler
            ' creates or refreshes the view, so m_frmMemoryChild exists before it is drawn.
            SaveToolStripMenuItem1.Enabled = True
            ClearToolStripMenuItem.Enabled = True
            CopyToolStripMenuItem.Enabled = True
            DisplayToolStripMenuItem_Click(sender, e)
        End If
    End Sub

    Private Sub ClearToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearToolStripMenuItem.Click
        Dim nResult As Integer


        ' Clearing is offered only when m_oMemory reports changes.
        If m_oMemory.Updated Then
            ' MessageBox.Show returns a DialogResult and is compared with MsgBoxResult.Yes; both
            ' enumerations give Yes the value 6, so the comparison holds.
            nResult = MessageBox.Show("Clear All Memory? All contents will be reset!", My.Settings.cfgAppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If nResult = MsgBoxResult.Yes Then
                m_oMemory.Clear()
                ' Save and Clear are disabled after clearing, while Copy keeps its state.
                SaveToolStripMenuItem1.Enabled = False
                ClearToolStripMenuItem.Enabled = False
                ' The view may never have been opened, so it is redrawn only if it exists.
                If Not m_frmMemoryChild Is Nothing Then m_frmMemoryChild.DisplayMemory()
            End If
        End If
    End Sub
    Private Sub SaveToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem1.Click
        Dim SMB As New dlgSaveMemBlock
        ' The memory view is captured before the modal dialog opens so its selection can be saved
        ' and restored around it.
        Dim frmMemChild As frmMemory = m_frmMemoryChild

        If m_bTabbedMDI = True Then
        End If

        ' SaveSelection and RestoreSelection bracket the dialog, keeping the user's selection in
        ' the memory text.
        If m_bDisplayingMemory = True Then
            frmMemChild.SaveSelection()
        End If

        If SMB.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If SMB.m_bSaveBASICBlock = True Then
                ' The BASIC block choice always saves addresses 2048 through 32767 with the third
                ' argument True.
                m_oMemory.Save(2048, 32767, True)
            Else
                ' Otherwise the range and the address option come from the dialog.
                m_oMemory.Save(SMB.m_nStartAddress, SMB.m_nEndAddress, SMB.m_bIncludeAddress)
            End If
        End If

        If m_bDisplayingMemory = True Then
            frmMemChild.RestoreSelection(False)
        End If
    End Sub

    Private Sub CopyToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyToolStripMenuItem.Click
        Dim CMDlg As New dlgCopyMemory

        If CMDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Copies the start-to-end range to the destination address given in the dialog.
            m_oMemory.Copy(CMDlg.m_nStartAddr, CMDlg.m_nEndAddr, CMDlg.m_nDestAddr)
        End If

        ' The view is redrawn whether or not the dialog was confirmed, and only when it exists.
        If Not m_frmMemoryChild Is Nothing Then m_frmMemoryChild.DisplayMemory()
    End Sub


    Private Sub SetToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SetToolStripMenuItem.Click
        Dim SBDlg As New dlgSetMemory

        If SBDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Fills the address range with the chosen value.
            m_oMemory.SetOrClear(SBDlg.m_nStartAddr, SBDlg.m_nEndAddr, SBDlg.m_nValue)

            ' A set changes memory, so the save, clear and copy commands are enabled, matching the
            ' post-load state.
            SaveToolStripMenuItem1.Enabled = True
            ClearToolStripMenuItem.Enabled = True
            CopyToolStripMenuItem.Enabled = True
            If m_bDisplayingMemory Then
                m_frmMemoryChild.DisplayMemory()
            End If
        End If
    End Sub

    ' Launch the Sprite Editor
    Private Sub ToolStripButton14_Click_1(sender As Object, e As EventArgs) Handles ToolStripButton14.Click
        ' Passing Nothing opens the sprite editor without a program text box attached.
        Dim spredit As New dlgSpriteEdit(Nothing)

        If (spredit.ShowDialog() <> Windows.Forms.DialogResult.OK) Then
        End If

    End Sub

    ' Launch the Character Editor
    Private Sub ToolStripButton17_Click(sender As Object, e As EventArgs) Handles ToolStripButton17.Click
        Dim chredit As dlgCharEdit
        Dim childWin As Form
        Dim childBas As frmProgram

        ' ** Is MDI or SDI active? If the Active Window is Not nothing and is called
        '    "frmMemory" then we launch the Character editor in "Memory" change mode.

        If m_bTabbedMDI = True Then
        Else
            ' Only the non-tabbed path reads the active child; the editor's target depends on what
            ' kind of window it is.
            childWin = Me.ActiveMdiChild
        End If
        If Not (childWin Is Nothing) Then

            ' The memory view is found by form Name; for it the character editor gets no text box.
            ' Other children are treated as program windows and their txtProgram box is passed in.
            If (childWin.Name = "frmMemory") Then
                ' ** Launch the Character Editor
                chredit = New dlgCharEdit(Nothing)
            Else
                ' We are in a pBASIC, Assembler, or Library file.

                ' ** Get the currently active child
                If m_bTabbedMDI = True Then
                Else
                    childBas = Me.ActiveMdiChild
                End If
                ' If the active child is not a program window, the editor opens without a text
                ' box.
                If childBas Is Nothing Then
                    chredit = New dlgCharEdit(Nothing)
                Else
                    chredit = New dlgCharEdit(childBas.txtProgram)
                End If
            End If

            If chredit.ShowDialog() <> Windows.Forms.DialogResult.OK Then

            End If

        Else
            ' With no active child the editor opens without a text box.
            chredit = New dlgCharEdit(Nothing)
            If chredit.ShowDialog() <> Windows.Forms.DialogResult.OK Then

            End If

        End If

    End Sub

    Private Sub SpriteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpriteToolStripMenuItem.Click
        ' The menu item reuses the sprite toolbar handler.
        ToolStripButton14_Click_1(sender, e)
    End Sub

    Private Sub CharToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CharToolStripMenuItem.Click
        ToolStripButton11_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The Save toolbar button: a memory view goes to the memory save, a program window is saved by
    ''' its type tag.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim childWin As Form
        Dim basChild As frmProgram

        If m_bTabbedMDI = True Then
        Else
            childWin = Me.ActiveMdiChild
        End If
        ' Nothing is saved when no child window is active.
        If childWin Is Nothing Then Exit Sub
        If childWin.Name = "frmMemory" Then
            SaveToolStripMenuItem1_Click(sender, e)
        Else
            If m_bTabbedMDI = True Then
            Else
                basChild = Me.ActiveMdiChild
            End If
            ' The editor selection is saved before and restored after the save, so prompts and
            ' writes don't lose the caret position.
            basChild.SaveSelection()

            Select Case basChild.m_szProgType
                Case "ASSY", "BASIC", "PBASIC"
                    ' A window with no stored name goes to Save As, whose filter comes from
                    ' ProgramMode rather than from this window's tag.
                    If basChild.m_szFileName = "" Then
                        SaveAsToolStripMenuItem_Click(sender, e)
                    Else
                        SaveProgram("")
                    End If
                Case "LIB"
                    ' ** Get the library file name from Line 1
                    Dim Words() As String
                    Dim szLibStatement As String
                    ' A library takes its name from the second space-separated word of its first
                    ' line. For example, "LIBRARY sprites" splits into two words and saves to
                    ' cfgLibPath\sprites.lib.
                    szLibStatement = If(basChild.txtProgram.Lines.Length > 0, basChild.txtProgram.Lines(0), "")
                    Words = szLibStatement.Split(" ")
                    ' Any first line that doesn't split into exactly two words shows the message.
                    ' "LIBRARY  x" with two spaces splits into "LIBRARY", "" and "x", so both
                    ' messages show and nothing is saved.
                    If Words.GetUpperBound(0) <> 1 Then
                        MessageBox.Show("Library name",
                               My.Settings.cfgAppName, MessageBoxButtons.OK,
                               MessageBoxIcon.Error)
                    End If
                    If Words.GetUpperBound(0) >= 1 AndAlso Trim(Words(1)) = "" Then
                        MessageBox.Show("Library name",
                               My.Settings.cfgAppName, MessageBoxButtons.OK,
                               MessageBoxIcon.Error)
                    End If
                    If Words.GetUpperBound(0) >= 1 AndAlso Trim(Words(1)) <> "" Then
                        ' The computed .lib path is stored on the child before saving so
                        ' SaveProgram and later saves use it.
                        basChild.m_szFileName = My.Settings.cfgLibPath & "\" & Trim(Words(1)) & ".lib"

                        SaveProgram(basChild.m_szFileName)
                    End If
            End Select

            basChild.RestoreSelection(False)
        End If

    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click
        ' Mode 0 or any unlisted value does nothing.
        Select Case ProgramMode
            Case 1
                SaveProgramAs("BASIC")
            Case 4
                SaveProgramAs("PBASIC")
            Case 2
                SaveProgramAs("ASSY")
            Case 3
                SaveProgramAs("LIB")
        End Select
    End Sub

    ' *********************************************************************************
    ' * * * * Result of this routine is the creation of new child window with         *
    ' * * * * an appropriate Commodore BASIC DATA statement pointing to the contents *
    ' * * * * of memory from the specified start address to the user specified end   *
    ' * * * * address.                                                               *
    ' *********************************************************************************
    Private Sub CreateDATAToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CreateDATAToolStripMenuItem.Click
        Dim CDDlg As New dlgCreateDATAFromMemory
        Dim szDATA As String = ""
        Dim nLine As Integer
        Dim nIncrement As Integer
        Dim nValsPerLine As Integer
        Dim nStartAddr As Integer
        Dim nEndAddr As Integer
        Dim nCnt As Integer
        Dim newChild As frmProgram
        Dim i As Integer

        ' All generation parameters come from the dialog; nothing is generated if it is cancelled.
        If CDDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            nLine = CDDlg.m_nStartLine
            nIncrement = CDDlg.m_nIncrement
            nValsPerLine = CDDlg.m_nDATAValsPerLine
            nStartAddr = CDDlg.m_nStartAddress
            nEndAddr = CDDlg.m_nEndAddress
            ' nCnt counts the values already on the current DATA line, starting at 1 for the first
            ' value.
            nCnt = 1

            szDATA &= nLine & " DATA "
            For i = nStartAddr To nEndAddr
                ' Each memory value is appended in decimal through string concatenation.
                szDATA = szDATA & m_oMemory.m_byRAM(i)
                ' No separator follows the last value. If the start address is above the end
                ' address the loop doesn't run and only the first line header remains.
                If i <> nEndAddr Then
                    If nCnt <> nValsPerLine Then
                        szDATA = szDATA & ","
                        nCnt += 1
                    Else
                        nCnt = 1
                        szDATA = szDATA & vbNewLine
                        nLine += nIncrement
                        szDATA &= nLine & " DATA "
                    End If
                End If
            Next

            ' ** Create a new BASIC child window and load it with the generated text
            newChild = New frmProgram
            ' The generated text goes into a new BASIC-tagged child with no file name assigned.
            newChild.MdiParent = Me
            newChild.m_szProgType = "BASIC"
            newChild.Show()
            If My.Settings.cfgMaxOnStart = True Then
                newChild.WindowState = FormWindowState.Maximized
            End If
            m_nChildWins += 1
            UpdateMDIWindowMenu(True)
            newChild.Controls("txtProgram").Text = szDATA
            ' The title marks the window as generated; it has no path until it is saved.
            newChild.Text = "Generated DATA"
        End If
    End Sub

    Private Sub FrmMain_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

    End Sub

    Private Sub ToolStripButton18_Click(sender As Object, e As EventArgs) Handles ToolStripDispRam.Click
        ' Both RAM toolbar buttons reuse the Display handler.
        DisplayToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripButton19_Click(sender As Object, e As EventArgs) Handles ToolStripDisplayRam.Click
        DisplayToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub LibraryBrowserToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LibraryBrowserToolStripMenuItem.Click
        Dim libBrwsr As New dlgBrowseLib

        ' The browser is opened modeless with IsFileOpen set to False before it is shown.
        libBrwsr.IsFileOpen = False

        libBrwsr.Show()

    End Sub

    Public Sub D64ImageToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles D64ImageToolStripMenuItem.Click
        Dim newD64Dlg As New dlgNewD64Image

        If newD64Dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
        End If

    End Sub

    Private Sub PBASICProgramToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PBASICProgramToolStripMenuItem.Click
        PBASICProgramToolStripMenuItem2_Click(sender, e)
    End Sub

    Private Sub PBASICProgramToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PBASICProgramToolStripMenuItem1.Click
        PBASICProgramToolStripMenuItem2_Click(sender, e)
    End Sub

    Private Sub PBASICProgramToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles PBASICProgramToolStripMenuItem2.Click
        ' Creates an empty pBASIC editor with no file name; in tabbed mode it is activated instead
        ' of parented.
        Dim newPBASICChild As frmProgram = New frmProgram

        newPBASICChild.m_szProgType = "PBASIC"
        If m_bTabbedMDI = True Then
            newPBASICChild.FormActivate()
        Else
            newPBASICChild.MdiParent = Me
            newPBASICChild.Show()
        End If

        ' The new window is counted and the arrange items are enabled, as in the openers.
        m_nChildWins += 1
        UpdateMDIWindowMenu(True)
    End Sub

    Private Sub PBASICFileToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles PBASICFileToolStripMenuItem2.Click
        ' All three pBASIC open menu items end here, which opens the .prb file dialog.
        OpenPBASICFile()
    End Sub

    Private Sub PBASICFileToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PBASICFileToolStripMenuItem1.Click
        PBASICFileToolStripMenuItem2_Click(sender, e)
    End Sub

    Private Sub PBASICFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PBASICFileToolStripMenuItem.Click
        PBASICFileToolStripMenuItem2_Click(sender, e)
    End Sub

    Private Sub DisassembleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DisassembleToolStripMenuItem.Click
        ' The disassembler opens as a new MDI child each time, and printing is enabled for it.
        Dim disAsmChild As frmDisassembler = New frmDisassembler()
        disAsmChild.MdiParent = Me
        disAsmChild.Show()

        PrintPreviewToolStripMenuItem.Enabled = True
        PrintToolStripMenuItem.Enabled = True

    End Sub

    Private Sub PrintSetupToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintSetupToolStripMenuItem.Click

    End Sub
End Class
