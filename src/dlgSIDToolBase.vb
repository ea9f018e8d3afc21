' Option Strict Off lets this partial class and its other parts use implicit narrowing conversions
' and late binding, such as assigning a NumericUpDown's Decimal Value to an Integer without an
' explicit conversion.
Option Strict Off

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSIDToolBase
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring each control WithEvents lets methods subscribe through Handles clauses, and
    ''' assigning a new control to one of these fields moves those subscriptions to it.
    ''' </summary>
    Friend WithEvents udResonance As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkFilterV1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkFiltExt As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents udVoice As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtIncrement As System.Windows.Forms.TextBox
    Friend WithEvents txtStart As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkFilter As System.Windows.Forms.CheckBox
    Friend WithEvents chkGenV3 As System.Windows.Forms.CheckBox
    Friend WithEvents chkGenV2 As System.Windows.Forms.CheckBox
    Friend WithEvents chkGenV1 As System.Windows.Forms.CheckBox
    Friend WithEvents cboPresets As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtPercent As System.Windows.Forms.TextBox
    Friend WithEvents txtLo As System.Windows.Forms.TextBox
    Friend WithEvents txtHi As System.Windows.Forms.TextBox
    Friend WithEvents txtVar As System.Windows.Forms.TextBox
    Friend WithEvents txtFilterHi As System.Windows.Forms.TextBox
    Friend WithEvents txtFilterLo As System.Windows.Forms.TextBox
    Friend WithEvents txtFilterValue As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtCodeBuffer As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents txtVarName As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents optUseVar As System.Windows.Forms.RadioButton
    Friend WithEvents chkNotes As System.Windows.Forms.CheckBox
    Friend WithEvents chkComment As System.Windows.Forms.CheckBox
    Friend WithEvents chkVolume As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents optGenAssy As System.Windows.Forms.RadioButton
    Friend WithEvents optGenBASIC As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBoxOptions As System.Windows.Forms.GroupBox
    Friend WithEvents btnGenerate As System.Windows.Forms.Button
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents chkClearSID As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' This is created as part of constructing the form, so the settings object exists before
    ''' InitializeComponent runs and before any event handler can read it.
    ''' </summary>
    Dim m_cSID As New SIDSettings()
    Dim m_nCurrentVoice As Integer

    Dim m_bLocked As Boolean

    ''' <summary>
    ''' InitializeComponent must run first so the WithEvents fields refer to live controls before
    ''' any other code uses them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally ensures the base Form still releases its window handle and child controls
        ' even if disposing the component container throws.
        Try
            ' Components are released only when disposing is True, meaning a call from Dispose
            ' rather than from the finalizer, where other managed objects may already be
            ' finalized. The Nothing check covers a form whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
