Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmProgram
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CalcMemoryUsageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToMemoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToFileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToMemoryToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sample8ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LibraryBrowserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents D64ImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProgramToolStripMenuItemPBASIC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents P1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents DecToHexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HexToDecToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ReleaseBuildToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' PrintPage is raised for every page both while the preview dialog renders and again when the
    ''' user prints from it. Any page counter or text position used across pages must be reset
    ''' before each run, not only once.
    ''' </summary>
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents Sample9ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, so it must not read or change txtProgram or any other
    ''' control directly. When the worker is started from the UI thread, ProgressChanged and
    ''' RunWorkerCompleted run back on that thread and may touch the form.
    ''' </summary>
    Friend WithEvents BackgroundLabelScanner As System.ComponentModel.BackgroundWorker
    Friend WithEvents SIDToolToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItemGetAndLoad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GenerateSYSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private m_nCaratPos As Integer

    Public oTestProgs As CTestProgs


    '*********************VARIABLES****************************************************
    Public oTools As CC64Tools          'helper functions

    Public bExiting As Boolean          'exiting, don't do OnTextChanged then
    ''' <summary>
    ''' Assigning txtProgram.Text resets the text box selection, so these two values are only useful
    ''' if they are captured before such an assignment.
    ''' </summary>
    Dim m_nSelStart As Integer          'selection start of program text
    Dim m_nSelLength As Integer         'selection length of program text
    Dim m_szLastFind As String          'last "find" text
    Dim m_nLastFindPos As Integer       'last "find" pos

    'code process support stuff

    ''' <summary>
    ''' The array can be longer than the part in use. Readers must stop at this count rather than at
    ''' m_byByteBuffer.Length, or they will pick up stale bytes.
    ''' </summary>
    Dim m_nByteBufferLen As Integer     'length of used area of byte buffer

    '***************************************************************************************

    Public m_bEdited As Boolean

    ''' <summary>
    ''' ExitCode can be read only after the process has exited. Reading it earlier throws
    ''' InvalidOperationException.
    ''' </summary>
    Private m_ProcessReturnValue As System.Diagnostics.Process        'return value of assembly

    Public m_szLibName As String            'name of parent library for the program currently in edit window
    ''' <summary>
    ''' C64 addresses are 16-bit, so meaningful values lie in 0 to 65535 ($0000 to $FFFF). The
    ''' Integer type does not enforce that range, so larger values are not rejected by this
    ''' declaration.
    ''' </summary>
    Public m_nStartAddress As Integer       'start address for parent library code
    ''' <summary>
    ''' The same 0 to 65535 range applies here. A block placed near the top of memory has to fit
    ''' below 65536, e.g. a block starting at 65280 ($FF00) can hold at most 256 bytes.
    ''' </summary>
    Public m_nVarBlockAddress As Integer  'start address for variable block
    Public m_szFileName As String           'filename of current program (if any)
    Public m_szProgType As String           'program type (asm, prg, Display List etc.}

    ''' <summary>
    ''' A VB Collection is indexed from 1, not 0. Adding an item under a key that is already present
    ''' throws ArgumentException, so a repeated variable name must be checked with Contains before
    ''' Add.
    ''' </summary>
    Dim cVars As Collection                 'current variables in current basic program

    Private m_szLastToolTip As Object       'last tool tip shown, null if none

    Private m_bIgnore As Boolean            'true if disabling updates

    Dim m_bAddTab As Boolean                'delete last tab/space/newline(s)   

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally ensures MyBase.Dispose still runs if disposing the contained components
        ' throws, so the form's own window handle and resources are always released.
        Try
            ' When disposing is False the call comes from the finalizer, and other managed objects
            ' must not be touched there. components stays Nothing when the designer created
            ' nothing that needs disposal.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
