Option Compare Text

Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.ComponentModel
Imports System.IO

Imports C64PrgGen.modGenLib

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    Private Sub ContentsToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        Dim hnv As System.Windows.Forms.HelpNavigator = HelpNavigator.TableOfContents

        hnv = Windows.Forms.HelpNavigator.TableOfContents

        Help.ShowHelp(Me, "C64PrgGen.chm", hnv)

        Dim hlpP As HelpProvider = New HelpProvider
        ' GetFullPath resolves the help file name against the current working directory, which is
        ' not necessarily the program folder.
        hlpP.HelpNamespace = Path.GetFullPath("C64PrgGen.chm")

        hlpP.SetHelpNavigator(Me, HelpNavigator.TableOfContents)

    End Sub

    Private Sub SearchToolStripMenuItem_Click_2(ByVal sender As Object, ByVal e As EventArgs) Handles SearchToolStripMenuItem.Click
        Dim hnv As System.Windows.Forms.HelpNavigator = HelpNavigator.TableOfContents

        hnv = Windows.Forms.HelpNavigator.Find

        Help.ShowHelp(Me, "C64PrgGen.chm", hnv, "")

        Dim hlpP As HelpProvider = New HelpProvider

        hlpP.HelpNamespace = Path.GetFullPath("C64PrgGen.chm")
        hlpP.SetHelpNavigator(Me, HelpNavigator.Find)
    End Sub

    Private Sub MemoryMapToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles MemoryMapToolStripMenuItem.Click
        Dim hnv As System.Windows.Forms.HelpNavigator = HelpNavigator.TableOfContents

        hnv = Windows.Forms.HelpNavigator.KeywordIndex

        ' KeywordIndex with "Memory Map" opens the help index at that keyword instead of at the
        ' contents page.
        Help.ShowHelp(Me, "C64PrgGen.chm", hnv, "Memory Map")

    End Sub

    Private Sub HomepageToolStripMenuItem_Click_1(ByVal sender As Object, ByVal e As EventArgs) Handles HomepageToolStripMenuItem.Click
        ' If no program can open the address, Process.Start throws Win32Exception, which is
        ' ignored so the menu click just does nothing.
        Try
            Process.Start("www.homepage.example")
        Catch win32ex As Win32Exception
            Return
        End Try
    End Sub

    Private Sub AboutToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        dlgHelpAboutBox.Show()
    End Sub

    Private Sub BASICProgramToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BASICProgramToolStripMenuItem.Click
        Dim frmchild As frmProgram
        frmchild = New frmProgram


        frmchild.m_szProgType = "BASIC"
        ProgramMode = 1

        ' In tabbed mode the child is shown by FormActivate instead of being made an MDI child
        ' here.
        If m_bTabbedMDI = True Then
            frmchild.FormActivate()
        Else
            ' MdiParent is set before Show so the form first appears as a child. Maximizing comes
            ' after Show so it applies to the child inside the main window.
            frmchild.MdiParent = Me
            frmchild.Show()
            If My.Settings.cfgMaxOnStart Then
                frmchild.WindowState = FormWindowState.Maximized
            End If
        End If

        ' Every path that opens a child increments m_nChildWins and then calls
        ' UpdateMDIWindowMenu(True). UpdateMainToolsMenu picks the toolbars from this count, so a
        ' path that skips the increment leaves the wrong toolbar showing.
        m_nChildWins += 1

        UpdateMDIWindowMenu(True)


    End Sub

    Private Sub AssemblerProgramToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssemblerProgramToolStripMenuItem.Click
        Dim frmchild As frmProgram
        frmchild = New frmProgram

        frmchild.m_szProgType = "ASSY"
        ProgramMode = 2

        If m_bTabbedMDI = True Then
            frmchild.FormActivate()
        Else
            frmchild.MdiParent = Me
            frmchild.Show()
            If My.Settings.cfgMaxOnStart Then
                frmchild.WindowState = FormWindowState.Maximized
            End If
        End If

        m_nChildWins += 1

        UpdateMDIWindowMenu(True)
    End Sub

    Private Sub LibraryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LibraryToolStripMenuItem.Click
        ' "not set" is the settings value that means the library path was never chosen. Under
        ' Option Compare Text any casing of it matches.
        If My.Settings.cfgLibPath = "not set" Then
            MessageBox.Show("The Library Path has not been set yet. Open the Options dialog and set the path before continuing. See the help for more details.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If


        If (dlgNewLibrary.ShowDialog() = Windows.Forms.DialogResult.OK) Then
            Dim frmchild As frmProgram

            frmchild = New frmProgram

            frmchild.m_szLibName = dlgNewLibrary.m_szName
            frmchild.m_nStartAddress = dlgNewLibrary.m_nStartAddress
            frmchild.m_nVarBlockAddress = dlgNewLibrary.m_nVarBlockAddress


            frmchild.m_szProgType = "LIB"
            ProgramMode = 3

            If m_bTabbedMDI = True Then
                frmchild.FormActivate()
            Else

                frmchild.MdiParent = Me
                frmchild.Show()
                If My.Settings.cfgMaxOnStart = True Then
                    frmchild.WindowState = FormWindowState.Maximized
                End If
            End If

            m_nChildWins += 1

            UpdateMDIWindowMenu(True)

            ' The window title comes from the dialog's text box, while the library name stored on
            ' the child comes from m_szName.
            Dim sz As String = dlgNewLibrary.txtLibName.Text
            frmchild.Text = "Library - " & sz

            ' Save is enabled only here, once a new library window exists.
            SaveToolStripMenuItem.Enabled = True

        End If
    End Sub

    Private Sub TileHorizontallyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontallyToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub TileVerticallyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticallyToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub PuzzleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PuzzleToolStripMenuItem.Click
        frmPzle.Show()

    End Sub

    Private Sub BASICFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BASICFileToolStripMenuItem.Click

        OpenBASICFile()

    End Sub

    Private Sub AssemblyFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssemblyFileToolStripMenuItem.Click
        OpenAssemblyFile()

    End Sub

    Private Sub LibraryFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LibraryFileToolStripMenuItem.Click
        OpenLibraryFile()


    End Sub

    Private Sub SaveToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToolStripMenuItem.Click
        Me.ToolStripButton1_Click(sender, e)
    End Sub

    Private Sub ExitToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        If MessageBox.Show("Are you sure you want to quit?", My.Settings.cfgAppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Set before closing so the flag is already true while the forms close.
            m_bExiting = True
            Me.Close()
        End If
    End Sub

    Private Sub BASICFileToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BASICFileToolStripMenuItem1.Click
        Dim oPrg As New CC64Prg
        Dim szFilename = ""
        Dim szResult As String = ""

        szResult = oPrg.ImportPrg(szFilename)

        ' The window opens only when szFilename no longer equals "##NOFILE##" after the import
        ' call. That value means no file was chosen, and szResult is then not used.
        If szFilename = "##NOFILE##" Then Return

        Dim frmchild As frmProgram
        frmchild = New frmProgram

        frmchild.m_szProgType = "BASIC"

        If m_bTabbedMDI = True Then
            frmchild.FormActivate()
        Else
            frmchild.MdiParent = Me
            frmchild.Show()
            If My.Settings.cfgMaxOnStart Then
                frmchild.WindowState = FormWindowState.Maximized
            End If
        End If

        m_nChildWins += 1

        UpdateMDIWindowMenu(True)

        ' The child's editor is found by the control name "txtProgram", so that control must keep
        ' this name.
        frmchild.Controls.Item("txtProgram").Text = szResult
        frmchild.Text = "Imported BASIC File - " & szFilename

    End Sub

    Private Sub BinaryFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BinaryFileToolStripMenuItem.Click
        Dim fd As OpenFileDialog = New OpenFileDialog()
        Dim strFileName As String

        fd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        fd.Filter = "Binary Files (*.bin)|*.bin|All Files (*.*)|*.*"

        If fd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            strFileName = fd.FileName
            If My.Computer.FileSystem.FileExists(strFileName) Then

                Dim fInfo As FileInfo
                fInfo = My.Computer.FileSystem.GetFileInfo(strFileName)
                Dim size As Integer
                size = fInfo.Length

                ' Only files of 1 to 65534 bytes (strictly between 0 and &HFFFF) reach the import
                ' dialog. Empty files never get here.
                If ((size < &HFFFF) And (size > &H0)) Then

                    Dim dlg As New dlgImportBin

                    ' The dialog gets the full file size before any bytes are skipped.
                    dlg.m_nFileSize = size
                    If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

                        Dim myStream As FileStream = New FileStream(strFileName, FileMode.Open, FileAccess.Read)
                        Dim bytData As Byte
                        Dim nCharCount As Integer
                        Dim i As Integer
                        Dim nStartLine As Integer
                        Dim nIncrement As Integer
                        Dim nValsPerLine As Integer
                        Dim nThisLine As Integer

                        Dim binReader As BinaryReader
                        binReader = New BinaryReader(myStream)

                        Dim bOK = True
                        nCharCount = 0


                        Dim szProgramText As String = ""

                        nStartLine = dlg.m_nStartLine
                        nIncrement = dlg.m_nIncrement
                        nValsPerLine = dlg.m_nDATAValsPerLine

                        ' Skipped bytes are read and thrown away so that the first DATA value is
                        ' the byte after them.
                        For i = 1 To dlg.m_nSkipBytes
                            binReader.ReadByte()
                        Next

                        'if skipped MUST recalc.
                        size = (size - dlg.m_nSkipBytes)

                        Me.Cursor = Cursors.WaitCursor

                        Try
                            nThisLine = 1
                            ' The first line number and keyword are written before the first byte
                            ' is read, so each line begins with its number and " DATA ".
                            szProgramText = szProgramText & nStartLine & " DATA "
                            ' The loop ends only when ReadByte throws EndOfStreamException at the
                            ' end of the file, so the catch below is the normal exit and bOK is
                            ' never false while the loop is running.
                            While bOK
                                bytData = binReader.ReadByte

                                nCharCount = nCharCount + 1
                                szProgramText = szProgramText & bytData
                                ' A comma or a new DATA line is added only while bytes remain, so
                                ' the text never ends with a trailing comma or an empty DATA line.
                                ' For example, 5 bytes with start 10, increment 10 and 2 values
                                ' per line give "10 DATA a,b", "20 DATA c,d" and "30 DATA e".
                                If (nCharCount < size) Then
                                    ' nThisLine counts the values already on the current line. It
                                    ' goes back to 1 after nValsPerLine values, when the next line
                                    ' number is nStartLine plus nIncrement.
                                    If nThisLine <> nValsPerLine Then
                                        szProgramText = szProgramText & ","
                                        nThisLine = (nThisLine + 1)
                                    Else
                                        nThisLine = 1
                                        szProgramText = szProgramText & vbNewLine
                                        nStartLine = (nStartLine + nIncrement)
                                        szProgramText = szProgramText & nStartLine & " DATA "
                                    End If
                                End If

                            End While
                        Catch eEOF As EndOfStreamException
                            bOK = False
                        End Try
                        binReader.Close()

                        ' The arrow cursor is restored only after the Try, so it comes back
                        ' whether the loop ended at end of file or not.
                        Me.Cursor = Cursors.Arrow

                        Dim frmchild As frmProgram
                        frmchild = New frmProgram
                        frmchild.m_szProgType = "BASIC"

                        If m_bTabbedMDI = True Then
                            frmchild.FormActivate()
                        Else
                            frmchild.MdiParent = Me
                            frmchild.Show()
                            If My.Settings.cfgMaxOnStart Then
                                frmchild.WindowState = FormWindowState.Maximized
                            End If
                        End If

                        m_nChildWins += 1

                        UpdateMDIWindowMenu(True)

                        frmchild.Controls.Item("txtProgram").Text = szProgramText

                        Dim szInfName As String = "Imported file " & Chr(34) & strFileName & Chr(34)
                        oTrace.Trace(szInfName)
                        frmchild.Text = "Imported Binary File - " & szInfName
                    End If
                Else
                    MessageBox.Show("Invalid File size. (must be 1 - 65535 bytes).", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show("Can't find requested file.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click

        If dlgConfig.ShowDialog() = Windows.Forms.DialogResult.OK Then

            UpdateMainToolsMenu()


        End If
    End Sub

    ''' <summary>
    ''' Called after the Options dialog closes with OK, to re-sync the toolbars, the user tools menu
    ''' and the font and colour of every open program window with the current settings.
    ''' </summary>
    Public Sub UpdateMainToolsMenu()

        System.Diagnostics.Trace.WriteLine("child count is :" & m_nChildWins.ToString)

        ' With no children open, the main toolbar comes back, the program toolbar and panel are
        ' hidden, the line and column labels are cleared and printing is disabled. Any child makes
        ' the reverse true.
        If m_nChildWins = 0 Then
            UpdateMDIWindowMenu(False)

            ToolStripMain.Visible = True
            ToolStripProgram.Visible = False
            Panel1.Visible = False

            ToolStripStatusColumn.Text = "Col: "
            ToolStripStatusLabelLine.Text = "Line: "

            PrintPreviewToolStripMenuItem.Enabled = False
            PrintToolStripMenuItem.Enabled = False
        Else
            UpdateMDIWindowMenu(True)

            ToolStripMain.Visible = False
            ToolStripProgram.Visible = True
            Panel1.Visible = True

            PrintPreviewToolStripMenuItem.Enabled = True
            PrintToolStripMenuItem.Enabled = True
        End If

        'check if we have any user menu items
        If BuildUserToolsMenu(UserToolStripMenuItem) = 0 Then
            UserToolStripMenuItem.Enabled = False
        Else
            UserToolStripMenuItem.Enabled = True
        End If
        Dim child As Form
        For Each child In Me.MdiChildren
            System.Diagnostics.Trace.WriteLine(child.Name.ToString)
            ' Only children whose Name matches "frmProgram" get the new font and colour. Other MDI
            ' children keep theirs.
            If child.Name.ToString = "frmProgram" Then
                Dim frmProg As frmProgram
                frmProg = child
                frmProg.txtProgram.Font = My.Settings.cfgFontName
                frmProg.txtProgram.ForeColor = My.Settings.cfgFontColour


            End If

        Next


    End Sub

    Private Sub BASICFileToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BASICFileToolStripMenuItem2.Click
        Me.BASICProgramToolStripMenuItem_Click(sender, e)

    End Sub

    Private Sub AssemblerFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssemblerFileToolStripMenuItem.Click
        Me.AssemblerProgramToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub LibraryToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LibraryToolStripMenuItem1.Click
        Me.LibraryToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub OpenBasicToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenBasicToolStripMenuItem.Click
        BASICFileToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub OpenAssyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenAssyToolStripMenuItem.Click
        AssemblyFileToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub OpenLibToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenLibToolStripMenuItem.Click
        LibraryFileToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonImportBasic.Click
        BASICFileToolStripMenuItem1_Click(sender, e)
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonImportBin.Click
        Me.BinaryFileToolStripMenuItem_Click(sender, e)
    End Sub


    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Me.BASICProgramToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Me.AssemblerProgramToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Me.LibraryToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        Me.BASICFileToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        Me.AssemblyFileToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        Me.LibraryFileToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        'import binary
        Me.BinaryFileToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripButton3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        'import basic
        Me.BASICFileToolStripMenuItem1_Click(sender, e)
    End Sub

    Private Sub ToolStripButtonOptions_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonOptions.Click
        OptionsToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton16.Click
        OptionsToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton4.Click
        Dim frmProg As frmProgram

        If m_bTabbedMDI = True Then
        Else
            frmProg = ActiveMdiChild
        End If

        ' The generator follows the program type of the active child.
        Select Case frmProg.m_szProgType

            Case "BASIC"
                frmProg.ToFileToolStripMenuItem_Click(sender, e)

            Case "ASSY"
                frmProg.ToFileToolStripMenuItem1_Click(sender, e)

            Case "PBASIC"
                frmProg.ToolStripMenuItem3_Click(sender, e)
        End Select

    End Sub

    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Dim frmProg As frmProgram

        If m_bTabbedMDI = True Then
        Else
            frmProg = ActiveMdiChild
        End If

        frmProg.ToolStripMenuItemGenp00_Click(sender, e)

    End Sub

    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click
        Dim frmProg As frmProgram

        If m_bTabbedMDI = True Then
        Else
            frmProg = ActiveMdiChild
        End If

        frmProg.ToolStripMenuItemGenerateBASICLoader_Click(sender, e)

    End Sub

    Private Sub ToolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton8.Click
        Dim frmProg As frmProgram

        If m_bTabbedMDI = True Then
        Else
            frmProg = ActiveMdiChild
        End If
        ' Under Option Compare Text these program type matches ignore case.
        Select Case frmProg.m_szProgType
            Case "BASIC"
                frmProg.ToolStripMenuItemGenerateAndLaunch_Click(sender, e)
            Case "ASSY"
                frmProg.ToolStripMenuItem1_Click(sender, e)
        End Select

    End Sub

    Sub ToolStripButton7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        Dim frmProg As frmProgram

        If m_bTabbedMDI Then
        Else
            frmProg = ActiveMdiChild
        End If
        Select Case frmProg.m_szProgType
            Case "BASIC"
                frmProg.ToolStripMenuItemReformatBASCode_Click(sender, e)
            Case "LIB", "ASSY"
                frmProg.ToolStripMenuItemReformatCode_Click(sender, e)
            ' PBASIC windows use their own reformat command, separate from both BASIC and
            ' assembler.
            Case "PBASIC"
                Call frmProg.ToolStripMenuItem10_Click(sender, e)
        End Select

    End Sub

    Private Sub ToolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        Dim frmProg As frmProgram

        If m_bTabbedMDI = True Then
        Else
            frmProg = ActiveMdiChild
        End If


        frmProg.ToolStripMenuItemRenumber_Click(sender, e)
    End Sub

    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        'open sprite editor
        Dim cform As Form
        If m_bTabbedMDI = True Then
        Else
            cform = ActiveMdiChild
        End If


        Dim dlg As dlgSpriteEdit
        Dim ncf As frmProgram

        ' A memory window gives the sprite editor no text box to work with. Any other active child
        ' is treated as a program window and its text box is passed in.
        If cform.Name = "frmMemory" Then
            dlg = New dlgSpriteEdit(Nothing)
        Else
            If m_bTabbedMDI = True Then
            Else
                ncf = ActiveMdiChild
            End If

            If ncf Is Nothing Then
                dlg = New dlgSpriteEdit(Nothing)
            Else
                dlg = New dlgSpriteEdit(ncf.txtProgram)
            End If
        End If

        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then

            ' Text is inserted only when the editor reports generated data. A plain OK without
            ' data changes nothing.
            If dlg.GenData Then
                If m_bTabbedMDI = True Then
                Else
                    ncf = ActiveMdiChild
                End If

                'do a paste operation
                ncf.txtProgram.SelectionLength = 0
                ncf.txtProgram.Paste()
                ncf.RestoreSelection(True)
            End If

        End If

    End Sub

    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        ToolStripButton17_Click(sender, e)
    End Sub

    Private Sub ToolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton12.Click
        Dim frmProg As frmProgram

        If m_bTabbedMDI = True Then
        Else
            frmProg = ActiveMdiChild
        End If
        frmProg.ToolStripMenuItemScreenCodeBuilder_Click(sender, e)
    End Sub

    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton13.Click
        Dim frmProg As frmProgram

        If m_bTabbedMDI = True Then
        Else
            frmProg = ActiveMdiChild
        End If
        frmProg.ToolStripMenuItemCodeSnippet_Click(sender, e)
    End Sub

    Private Sub ToolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolStripButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton15.Click
        Dim frmProg As frmProgram

        If m_bTabbedMDI = True Then
        Else
            frmProg = ActiveMdiChild
        End If

        frmProg.GenerateToolStripMenuItem_Click(sender, e)
    End Sub

    Private Sub FrmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        System.Diagnostics.Trace.WriteLine("BACK in MAIN")

        System.Diagnostics.Trace.WriteLine("child count is :" & m_nChildWins.ToString)

        ' The Caps label is refreshed only when the main window is activated, from the current
        ' Caps Lock state.
        ToolStripStatusLabelCaps.Enabled = Control.IsKeyLocked(Keys.CapsLock)


    End Sub

    ''' <summary>
    ''' Opens a library by path without a dialog and adds it to the recent files list. A missing
    ''' file only shows a message and no window is created.
    ''' </summary>
    Private Sub OpenLibraryFile(ByVal FileName As String)

        If My.Computer.FileSystem.FileExists(FileName) Then
            Dim frmchild As frmProgram
            frmchild = New frmProgram
            frmchild.MdiParent = Me
            frmchild.m_szProgType = "LIB"
            frmchild.Show()
            If My.Settings.cfgMaxOnStart = True Then
                frmchild.WindowState = FormWindowState.Maximized
            End If

            m_nChildWins += 1

            UpdateMDIWindowMenu(True)

            ' The text is loaded after the child is shown and counted, so a read error leaves an
            ' empty window that is still counted as open.
            Dim res = File.ReadAllText(FileName)
            frmchild.Controls.Item("txtProgram").Text = res

            Dim szInfName As String = "Loaded library " & Chr(34) & FileName & Chr(34)

            m_MruList.Add(FileName)

            oTrace.Trace(szInfName)

            frmchild.Text = FileName
        Else
            MessageBox.Show("Can't find requested file.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)

        End If
    End Sub

    ''' <summary>
    ''' Opens a library chosen in dlgBrowseLib. Unlike the overload above, it also stores the file's
    ''' short name as the library name.
    ''' </summary>
    Public Sub OpenLibraryFile()

        Dim dlg As New dlgBrowseLib

        dlg.IsFileOpen = True

        If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim strFileName = dlg.FileName
            If My.Computer.FileSystem.FileExists(strFileName) Then
                Dim frmchild As frmProgram
                frmchild = New frmProgram
                frmchild.MdiParent = Me
                frmchild.m_szProgType = "LIB"
                frmchild.Show()
                If My.Settings.cfgMaxOnStart = True Then
                    frmchild.WindowState = FormWindowState.Maximized
                End If

                frmchild.m_szLibName = dlg.SafeFileName
                m_nChildWins += 1

                UpdateMDIWindowMenu(True)

                Dim res = File.ReadAllText(strFileName)
                frmchild.Controls.Item("txtProgram").Text = res

                Dim szInfName As String = "Loaded library " & Chr(34) & strFileName & Chr(34)

                m_MruList.Add(strFileName)
                oTrace.Trace(szInfName)

                frmchild.Text = strFileName
            Else
                MessageBox.Show("Can't find requested file.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Uses a plain file dialog starting in the library path, and does not add the file to the
    ''' recent files list.
    ''' </summary>
    Public Sub OpenLibraryFileBACKUP()

        Dim fd As OpenFileDialog = New OpenFileDialog()
        Dim strFileName As String

        fd.InitialDirectory = My.Settings.cfgLibPath
        fd.Filter = "Library Files (*.lib)|*.lib|All Files (*.*)|*.*"

        If fd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            strFileName = fd.FileName
            If My.Computer.FileSystem.FileExists(strFileName) Then


                Dim frmchild As frmProgram
                frmchild = New frmProgram
                frmchild.MdiParent = Me
                frmchild.m_szProgType = "LIB"
                frmchild.Show()
                If My.Settings.cfgMaxOnStart = True Then
                    frmchild.WindowState = FormWindowState.Maximized
                End If

                frmchild.m_szLibName = fd.SafeFileName
                m_nChildWins += 1

                UpdateMDIWindowMenu(True)

                Dim res = File.ReadAllText(strFileName)
                frmchild.Controls.Item("txtProgram").Text = res

                Dim szInfName As String = "Loaded library " & Chr(34) & strFileName & Chr(34)

                oTrace.Trace(szInfName)

                frmchild.Text = strFileName
            Else
                MessageBox.Show("Can't find requested file.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Opens a BASIC file by path. m_szFileName is set before Show, which the library open paths do
    ''' not do.
    ''' </summary>
    Private Sub OpenBASICFile(ByVal FileName As String)

        If My.Computer.FileSystem.FileExists(FileName) Then
            Dim frmchild As frmProgram
            frmchild = New frmProgram
            frmchild.MdiParent = Me
            frmchild.m_szProgType = "BASIC"
            frmchild.m_szFileName = FileName
            frmchild.Show()
            If My.Settings.cfgMaxOnStart = True Then
                frmchild.WindowState = FormWindowState.Maximized
            End If

            m_nChildWins += 1

            UpdateMDIWindowMenu(True)

            Dim res = File.ReadAllText(FileName)
            frmchild.Controls.Item("txtProgram").Text = res
            Dim szInfName As String = "Loaded file " & Chr(34) & FileName & Chr(34)


            ' Only files that were found and loaded are added to the recent files list.
            m_MruList.Add(FileName)


            oTrace.Trace(szInfName)

            frmchild.Text = FileName
        Else
            MessageBox.Show("Can't find requested file.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub


End Class
