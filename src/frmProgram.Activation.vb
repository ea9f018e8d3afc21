Option Compare Text

Imports System.Runtime.InteropServices
Imports System.Threading
Imports System.IO.Ports

Partial Public Class frmProgram
    Inherits System.Windows.Forms.Form

    Private WithEvents m_MruBASICList As MruList
    ''' <summary>
    ''' The bound is inclusive, so this holds 65,536 bytes, one for each 16-bit address from $0000
    ''' to $FFFF.
    ''' </summary>
    Dim m_byByteBuffer(65535) As Byte

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_szFileName = ""
        txtProgram.Font = My.Settings.cfgFontName
        txtProgram.ForeColor = My.Settings.cfgFontColour
        ' The setting is in kilobytes, so a value of 64 allows 65,536 characters.
        txtProgram.MaxLength = My.Settings.cfgBuffSize * 1024

    End Sub

    ''' <summary>
    ''' FormActivate - normally called whenever the form gets focus we'll also call it just before the form becomes visible to
    ''' ensure the menus change in MDI preview mode. Cascaded control does weird things. Windows file members don't look right.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub FormActivate()

        ' decide what program we are dealing with - this will control menus etc.

        Select Case m_szProgType
            ' Option Compare Text makes these cases match regardless of letter case. The mode
            ' numbers are BASIC 1, ASSY 2, LIB 3 and PBASIC 4. An unmatched type leaves
            ' ProgramMode as it was. Unlike the Activated handler, this does not reset tab stops
            ' or the caps label.
            Case "BASIC"
                Me.UpdateGUIForBASIC()
                Me.ChangeBASICMDIControlStatus()
                FrmMain.ProgramMode = 1 'BASIC

            Case "PBASIC"
                Me.UpdateGUIForPBASIC()
                Me.ChangePBASICMDIControlStatus()
                FrmMain.ProgramMode = 4 'PBASIC

            Case "LIB"

                Me.UpdateGUIForLibrary()
                Me.ChangeLibraryMDIControlStatus()
                FrmMain.ProgramMode = 3 'Library


            Case "ASSY"
                Me.UpdateGUIForAssy()
                Me.ChangeAssemblerMDIControlStatus()
                FrmMain.ProgramMode = 2 'Source


        End Select

        ' Populate user tools menu
        If Me.BuildUserToolsMenu(ToolStripMenuItemUserTools) = 0 Then

            ' A count of zero greys the menu out rather than leaving it empty and clickable.
            ToolStripMenuItemUserTools.Enabled = False
        Else
            ToolStripMenuItemUserTools.Enabled = True
        End If


    End Sub

    Public Sub frmProgram_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' decide what program we are dealing with - this will control menus etc.
        Select Case m_szProgType
            Case "BASIC"
                Me.UpdateGUIForBASIC()
                Me.ChangeBASICMDIControlStatus()
                FrmMain.ProgramMode = 1 'BASIC

            Case "PBASIC"
                Me.UpdateGUIForPBASIC()
                Me.ChangePBASICMDIControlStatus()
                FrmMain.ProgramMode = 4 'PBASIC

            Case "LIB"
                Me.UpdateGUIForLibrary()
                Me.ChangeLibraryMDIControlStatus()

                Dim wParam As Long
                Dim lParam As Long

                ' Reset tab stops
                wParam = 1
                ' With wParam 1, EM_SETTABSTOPS places a stop every lParam dialog template units,
                ' and four units make one average character width. A setting of 8 gives 32 units,
                ' which is a stop every 8 characters.
                lParam = (My.Settings.cfgTabStop * 4) ' * 4 because 4 characters in mnemonic levels

                SendTabMessage(Me.txtProgram.Handle, EM_SETTABSTOPS, wParam, lParam)

                FrmMain.ProgramMode = 3 'Library
            Case "ASSY"
                Me.UpdateGUIForAssy()
                Me.ChangeAssemblerMDIControlStatus()

                Dim wParam As Long
                Dim lParam As Long

                ' Reset tab stops
                wParam = 1
                ' Same spacing as the library case: the setting times 4 dialog units.
                lParam = (My.Settings.cfgTabStop * 4) ' * 4 because 4 characters in mnemonic levels

                SendTabMessage(Me.txtProgram.Handle, EM_SETTABSTOPS, wParam, lParam)

                FrmMain.ProgramMode = 2 'Source


        End Select
        ' Populate user tools menu
        If Me.BuildUserToolsMenu(ToolStripMenuItemUserTools) = 0 Then

            ToolStripMenuItemUserTools.Enabled = False
        Else
            ToolStripMenuItemUserTools.Enabled = True
        End If

        ' Rechecked on every activation because caps lock may have changed while another window
        ' had focus.
        FrmMain.ToolStripStatusLabelCaps.Enabled = Control.IsKeyLocked(Keys.CapsLock)

    End Sub

    Private Sub frmProgram_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' decide what program we are dealing with - this will control menus etc.
        Select Case m_szProgType
            ' There is no PBASIC case here, so a PBASIC window keeps whatever title and icon it
            ' had, and m_bEdited is not reset.
            Case "BASIC"
                Me.UpdateGUIForBASIC()
                Me.ChangeBASICMDIControlStatus()
                ' CancelAsync throws InvalidOperationException unless the worker supports
                ' cancellation.
                Me.BackgroundLabelScanner.CancelAsync()
                Me.Text = "New BASIC File"
                Me.Icon = My.Resources.OpenBas
                m_bEdited = False

                'The user should be warned that when entering BASIC
                'caps lock is generally needed.
                If My.Settings.cfgCapsLockNagged = False Then
                    If Control.IsKeyLocked(Keys.Capital) = False Then
                        MessageBox.Show("Your caps lock is off. It's recommended that you enter BASIC programs with caps lock on." & vbNewLine &
                                        "You won't be reminded again.", My.Settings.cfgAppName,
                                        MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    ' Set whether or not the message appeared, so the check only ever runs for the
                    ' first BASIC window and is then saved.
                    My.Settings.cfgCapsLockNagged = True
                    My.Settings.Save()
                End If

            Case "ASSY"
                Me.UpdateGUIForAssy()
                Me.ChangeAssemblerMDIControlStatus()
                cVars = New Collection()
                ' RunWorkerAsync throws if the worker is already busy. Load fires once per form
                ' instance.
                BackgroundLabelScanner.RunWorkerAsync()
                Me.Text = "New Assembly File"
                Me.Icon = My.Resources.OpenASM
                m_bEdited = False

            Case "LIB"
                Me.UpdateGUIForLibrary()
                Me.ChangeLibraryMDIControlStatus()
                cVars = New Collection()
                BackgroundLabelScanner.RunWorkerAsync()
                Me.Text = "New Library File"
                Me.Icon = My.Resources.OpenLib
                ' "X2" pads to at least two hex digits, so 49152 gives "C000" and 10 gives "0A".
                Me.txtProgram.Text = "CreateLibrary " & m_szLibName & vbNewLine & vbNewLine &
                                     "*=$" & m_nStartAddress.ToString("X2") & vbNewLine & vbNewLine &
                                     "varblock = $" & m_nVarBlockAddress.ToString("X2") & vbNewLine & vbNewLine
                ' A start past the end is clamped to the text length, which leaves the caret after
                ' the starter text.
                txtProgram.SelectionStart = 99999
                txtProgram.SelectionLength = 0
                ' Flagged as edited because the window already holds generated text, unlike new
                ' BASIC and assembly windows.
                m_bEdited = True

        End Select

        ' The program toolbar replaces the main toolbar once this window has loaded.
        FrmMain.ToolStripMain.Visible = False
        FrmMain.ToolStripProgram.Visible = True

        oTestProgs = New CTestProgs(txtProgram)
        oTools = New CC64Tools(txtProgram)

        ' Populate user tools menu
        If Me.BuildUserToolsMenu(ToolStripMenuItemUserTools) = 0 Then

            ToolStripMenuItemUserTools.Enabled = False
        Else
            ToolStripMenuItemUserTools.Enabled = True
        End If

        FrmMain.Panel1.Visible = True

        ' tidy up the trace - assume we've started a new program
        FrmMain.oTrace.Clear()

    End Sub

    Private Sub txtProgram_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProgram.GotFocus

        Trace.WriteLine("Got Focus")

        GetCaretInfo(txtProgram)

    End Sub

    Private Sub txtProgram_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProgram.LostFocus
        Trace.WriteLine("Lost Focus")
        Trace.WriteLine("start " & txtProgram.SelectionStart.ToString & " length " & txtProgram.SelectionLength.ToString)
    End Sub

End Class
