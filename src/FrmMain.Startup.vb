' Sets up the main MDI form's lifetime. The constructor deletes any existing log.txt, creates the
' memory object, picks the window menu style, and hides every PBASIC menu item when
' cfgPBasicActive is off. Load restores the saved position and size and creates the recent-files
' list. That list's OpenFile event sends a file to the matching opener. Closing asks for
' confirmation and saves the window geometry for the next Load.
Option Compare Text

Imports System.Drawing.Text
Imports System.IO
Imports System.Drawing.Printing

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets m_MruList_OpenFile handle this list's OpenFile event; the instance is
    ''' created in FrmMain_Load.
    ''' </summary>
    Private WithEvents m_MruList As MruList

    Friend m_oSprites As New CSprites
    Friend m_oCharSet As New CCharSet
    ''' <summary>
    ''' An upper bound of 65535 gives 65536 bytes, indices 0 to 65535.
    ''' </summary>
    Dim m_byByteBuffer(65535) As Byte
    Friend m_nChildWins As Integer = 0
    Friend m_bDisplayingMemory As Boolean = False

    Private Sub m_MruList_OpenFile(ByVal file_name As String) Handles m_MruList.OpenFile
        Trace.WriteLine(file_name)
        ' String.EndsWith compares case-sensitively by default, unaffected by Option Compare Text,
        ' so "PROG.ASM" goes to the dialog below.
        If file_name.EndsWith(".asm") Then
            OpenAssemblyFile(file_name)
        ElseIf file_name.EndsWith(".bas") Then
            OpenBASICFile(file_name)
        ElseIf file_name.EndsWith(".prb") Then
            OpenPBASICFile(file_name)
        ElseIf file_name.EndsWith(".lib") Then
            OpenLibraryFile(file_name)
        Else
            Dim oDlg As New dlgConfirmFileType
            If oDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Option Compare Text makes these Case string matches case-insensitive; any other
                ' value, or a cancelled dialog, opens nothing.
                Select Case oDlg.m_szFileType
                    Case "BASIC"
                        OpenBASICFile(file_name)
                    Case "PBASIC"
                        OpenPBASICFile(file_name)
                    Case "ASSY"
                        OpenAssemblyFile(file_name)
                    Case "LIB"
                        OpenLibraryFile(file_name)
                End Select
            End If
        End If
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        If File.Exists("log.txt") Then
            Kill("log.txt")
        End If


        m_oMemory = New CMemory

        ' Because the flag is set False just above, the Else branch runs, showing the standard
        ' Window menu.
        m_bTabbedMDI = False

        If m_bTabbedMDI Then
            TABWindowToolStripMenuItem.Visible = True
            WindowToolStripMenuItem.Visible = False
        Else
            TABWindowToolStripMenuItem.Visible = False
            WindowToolStripMenuItem.Visible = True
        End If

        If Not My.Settings.cfgPBasicActive Then
            PBASICProgramToolStripMenuItem2.Visible = False
            PBASICProgramToolStripMenuItem1.Visible = False
            PBASICFileToolStripMenuItem1.Visible = False
            PBASICFileToolStripMenuItem2.Visible = False
            PBASICProgramToolStripMenuItem.Visible = False
            PBASICFileToolStripMenuItem.Visible = False
        End If

        stringToPrint = ""

    End Sub

    Private Sub FrmMain_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When m_bExiting is True, the form closes with no prompt and no settings save.
        If Not m_bExiting Then
            If MessageBox.Show("Are you sure you want to quit?", My.Settings.cfgAppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                e.Cancel = True
            End If
            ' Geometry is saved even when the user answers No and the close is cancelled.
            My.Settings.cfgMainFormX = Me.Location.X
            My.Settings.cfgMainFormY = Me.Location.Y
            My.Settings.cfgMainFormWidth = Me.Width
            My.Settings.cfgMainFormHeight = Me.Height
            My.Settings.Save()
        End If
    End Sub

    Private Sub FrmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        oTrace = New CC64Trace

        m_bStatusWinOpen = True
        m_bExiting = False

        ToolStripMain.Visible = True
        ToolStripProgram.Visible = False

        UpdateMainToolsMenu()
        UpdateMDIWindowMenu(False)

        m_MruList = New MruList(My.Settings.cfgAppName, FileToolStripMenuItem, 4)
        ' Reload re-reads the stored settings, so the location and size below come from the last
        ' FormClosing save.
        My.Settings.Reload()
        Me.Location = New Point(My.Settings.cfgMainFormX, My.Settings.cfgMainFormY)
        Me.Width = My.Settings.cfgMainFormWidth
        Me.Height = My.Settings.cfgMainFormHeight

    End Sub

End Class
