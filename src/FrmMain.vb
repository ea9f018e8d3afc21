' Designer-side half of the main window class: it declares the toolbar buttons, drop-down menus,
' status-bar labels and print components of the main form, plus the state fields that the rest of
' the class shares. The menu and toolbar entries cover opening and importing BASIC, assembler and
' library files, memory load, save, clear, copy, set and display, disassembly, and printing.
' Status labels for line, column and caps state sit alongside them. Dispose is the only method
' here; it releases the designer's component container before handing off to the base form's
' cleanup.
Imports System.Diagnostics
Imports System.Drawing.Printing
Imports C64PrgGen.CCodeWinMDI
Imports System.Xml.XPath

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so any handler in this class with a matching Handles
    ''' clause is attached when the field is assigned and detached when it is reassigned. Being
    ''' Friend, these controls are reachable from any other code in the same assembly.
    ''' </summary>
    Friend WithEvents AssemblerFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LibraryToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownOpen As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents OpenBasicToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenAssyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenLibToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButtonImportBasic As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButtonImportBin As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripProgram As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton7 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton8 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton9 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton10 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton11 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton12 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton13 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton15 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton16 As System.Windows.Forms.ToolStripButton
    Friend WithEvents MemoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisplayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton14 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton17 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CharToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpriteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CreateDATAToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' ToolStripDispRam and ToolStripDisplayRam are two separate buttons with similar names; a
    ''' handler must name the right field, because Handles binds by field and not by caption.
    ''' </summary>
    Friend WithEvents ToolStripDispRam As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDisplayRam As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LibraryBrowserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents D64ImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator25 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PBASICProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PBASICProgramToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PBASICProgramToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PBASICFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PBASICFileToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PBASICFileToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' These status labels are plain fields; code elsewhere must set their Text for any line,
    ''' column or caps state to appear.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabelLine As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusColumn As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TABWindowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabelCaps As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DisassembleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' The preview dialog and the print document are separate objects; declaring PrintDocument1
    ''' WithEvents lets a Handles clause receive its page events directly.
    ''' </summary>
    Friend WithEvents PrintPreviewDialog1 As System.Windows.Forms.PrintPreviewDialog
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents ToolStripSeparator27 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintSetupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButtonGenAndLoad As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Private state from here on is shared by every method of this partial class, not only by the
    ''' designer half.
    ''' </summary>
    Private m_nCurrentMode As Integer

    Private cAss As cAssembler
    ''' <summary>
    ''' These members are Public, so any code that holds a reference to this form can read or change
    ''' them directly, with no property wrapper in between.
    ''' </summary>
    Public oTrace As CC64Trace
    Public m_bExiting As Boolean
    Public m_bPrgError As Boolean
    Public m_bHalt As Boolean
    ''' <summary>
    ''' Being fields rather than locals, the selection and find values here keep their contents
    ''' between separate event-handler calls on this form.
    ''' </summary>
    Private m_nSelStart As Integer
    Private m_nSelLength As Integer
    Private m_szLastFind As String
    Private m_nLastFindPos As Integer
    ''' <summary>
    ''' Declared Private, so only code inside FrmMain can change it.
    ''' </summary>
    Private m_nByteBufferLen As Integer
    Public m_bStatusWinOpen As Boolean
    ''' <summary>
    ''' A System.Diagnostics.Process reference kept at form level, so it stays reachable after the
    ''' method that assigns it has returned.
    ''' </summary>
    Private m_ProcessReturnValue As Process
    ''' <summary>
    ''' The memory object and the memory child form are held in separate public fields, so the form
    ''' and the data can be replaced or set to Nothing independently of each other.
    ''' </summary>
    Public m_oMemory As CMemory
    Public m_frmMemoryChild As frmMemory
    Public m_bTabbedMDI As Boolean
    ''' <summary>
    ''' The text and font used for printing are form fields, so both stay available across the page
    ''' events of a single print job.
    ''' </summary>
    Private stringToPrint As String
    Private m_prtFont As System.Drawing.Font

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees that MyBase.Dispose runs even if disposing the component
        ' container throws.
        Try
            ' When disposing is False the call comes from finalization, and other managed objects
            ' must not be touched then. The components container can also be Nothing if no
            ' designer component ever needed one, so both conditions are checked before it is
            ' used.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base Form.Dispose releases the window handle and the child controls; it runs
            ' last so that the components above are released while the form is still intact.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
