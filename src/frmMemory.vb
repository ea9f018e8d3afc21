' Shows a hex-and-character dump of the main form's memory array, FrmMain.m_oMemory.m_byRAM, in
' the txtMemory text box, and keeps the main window's toolbar and window bookkeeping in step while
' the form is open. DisplayMemory walks the array from 0000 to FFFF in eight-byte rows grouped
' under section headings. DisplayRAMMemory dumps only 0800-7FFF and C000-CFFF and prints the other
' sections as heading lines alone. Both build each row with ToHexWord, ToHexByte and ToPETASCII,
' and ToPETASCII calls GetPETASCIIFromByte for each byte. SaveSelection must run before
' RestoreSelection, because the two share the stored selection fields.
Imports C64PrgGen.Constants
Imports System.Runtime.InteropServices

Public Class frmMemory

    ' Private data.
    Private m_nCaratPos As Integer
    ''' <summary>
    ''' Hold the text box selection between SaveSelection and RestoreSelection. They start at zero,
    ''' so restoring without a prior save puts the caret at the start with nothing selected.
    ''' </summary>
    Private m_nSelStart As Integer
    Private m_nSelLength As Integer

    ''' <remarks>
    ''' This procedure ensures that the correct toolbar buttons are visible
    ''' whilst this form is active. 
    ''' </remarks>
    Public Sub FormActivate()
        ' Enable toolbar items for this window.
        FrmMain.ToolStripButton2.Visible = True
        FrmMain.ToolStripButton3.Visible = True
        ' Only buttons 2, 3, 10 and 11 stay visible for this window. This list must stay identical
        ' to the one in frmMemory_Activated, or the toolbar will differ depending on how the form
        ' became active.
        FrmMain.ToolStripButton4.Visible = False
        FrmMain.ToolStripButton5.Visible = False
        FrmMain.ToolStripButton6.Visible = False
        FrmMain.ToolStripButton7.Visible = False
        FrmMain.ToolStripButton8.Visible = False
        FrmMain.ToolStripButton9.Visible = False
        FrmMain.ToolStripButton10.Visible = True
        FrmMain.ToolStripButton11.Visible = True
        FrmMain.ToolStripButton12.Visible = False
        FrmMain.ToolStripButton13.Visible = False
        FrmMain.ToolStripButton15.Visible = False

        ' Separators 15 to 17 are hidden as well, so no stray dividers are left between the hidden
        ' buttons.
        FrmMain.ToolStripSeparator15.Visible = False
        FrmMain.ToolStripSeparator16.Visible = False
        FrmMain.ToolStripSeparator17.Visible = False

    End Sub

    ''' <remarks>
    ''' When the form is activated, show the toolbar items for this window.
    ''' </remarks>
    Private Sub frmMemory_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        ' Enable toolbar items for this window.
        FrmMain.ToolStripButton2.Visible = True
        FrmMain.ToolStripButton3.Visible = True
        FrmMain.ToolStripButton4.Visible = False
        FrmMain.ToolStripButton5.Visible = False
        FrmMain.ToolStripButton6.Visible = False
        FrmMain.ToolStripButton7.Visible = False
        FrmMain.ToolStripButton8.Visible = False
        FrmMain.ToolStripButton9.Visible = False
        FrmMain.ToolStripButton10.Visible = True
        FrmMain.ToolStripButton11.Visible = True
        FrmMain.ToolStripButton12.Visible = False
        FrmMain.ToolStripButton13.Visible = False
        FrmMain.ToolStripButton15.Visible = False

        ' This is the same visibility set as FormActivate. That public method lets FrmMain apply
        ' it without raising the Activated event.
        FrmMain.ToolStripSeparator15.Visible = False
        FrmMain.ToolStripSeparator16.Visible = False
        FrmMain.ToolStripSeparator17.Visible = False

    End Sub

    ''' <summary>
    ''' Disposal also clears the flag. This way FrmMain sees the memory window as gone even if the
    ''' form is disposed without a FormClosed event.
    ''' </summary>
    Private Sub frmMemory_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed

        ' Update the flag which indicates if we are dispaying the 
        ' memory window or not.
        FrmMain.m_bDisplayingMemory = False

    End Sub

    ''' <summary>
    ''' The child count is decremented before UpdateMainToolsMenu runs, so the menu is rebuilt from
    ''' the count that no longer includes this window.
    ''' </summary>
    Private Sub frmMemory_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' Update the window counter, and the main window's menus as a program window does.
        FrmMain.m_nChildWins -= 1
        FrmMain.UpdateMainToolsMenu()

        ' Update the flag which indicates if we are dispaying the 
        ' memory window or not.
        FrmMain.m_bDisplayingMemory = False

    End Sub

    Private Sub frmMemory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Rebuilds the whole text from m_byRAM in 8192 rows of eight bytes, with a heading before each
    ''' region. The vertical scroll position is restored before and after the text is replaced, so a
    ''' refresh does not jump back to the top. Any exception is swallowed, which leaves the previous
    ''' text and caption in place.
    ''' </summary>
    Public Sub DisplayMemory()

        Dim nHexAddr As Integer
        Dim nNumChars As Integer
        Dim strLine As String
        Dim sb As System.Text.StringBuilder
        Dim e As Exception

        Try

            ' Save the scroll position so that we can restore it
            ' when dynamically loading the data into the textbox.
            Dim scrollpos As Integer
            ' An empty box has no meaningful scroll position yet, so the code uses 1 instead of
            ' asking the control.
            If txtMemory.Text = "" Then
                scrollpos = 1
            Else
                scrollpos = GetScrollPos(txtMemory.Handle, 1)
            End If

            ' If the vertical scroll position could be set...
            If (SetScrollPos(txtMemory.Handle, 1, scrollpos, True) <> -1) Then
                ' The posted wParam packs 4 into the low word and the scroll position into the
                ' high word. For example, scrollpos 3 gives 4 + &H10000 * 3 = &H30004.
                PostMessageA(txtMemory.Handle, &H115, 4 + &H10000 * scrollpos, 0)
            Else
                ' The data could not be scrolled.
                MsgBox("Can't set info (Err: " & Marshal.GetLastWin32Error() & ")")
            End If

            ' Ensure the correct font is used.
            My.Settings.Reload()
            ' The settings are reloaded first, so a memory font changed elsewhere since the
            ' constructor ran is picked up here. The constructor applies cfgFontName, while this
            ' line applies cfgMemFontName.
            txtMemory.Font = My.Settings.cfgMemFontName

            ' Build the RAM contents list.
            sb = New Text.StringBuilder
            nNumChars = 2048
            nHexAddr = 0
            strLine = ""
            sb.Append("0000-07ff  System Memory" & vbNewLine)
            ' 0 to &H7FF in steps of 8 gives 256 rows. Each row reads nHexAddr to nHexAddr + 7, so
            ' every loop start must be a multiple of 8 and its end must leave room for seven more
            ' bytes inside the array.
            For nHexAddr = 0 To &H7FF Step 8
                ' A row looks like "0800  01 08 0B 08  0A 00 99 22  ........". The address is four
                ' hex digits, then two groups of four bytes, then eight characters from
                ' ToPETASCII.
                strLine = String.Format("{0}  {1} {2} {3} {4}  {5} {6} {7} {8}  {9}", ToHexWord(nHexAddr), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 1)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 2)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 3)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 4)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 5)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 6)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 7)), ToPETASCII(nHexAddr))
                sb.Append(strLine & vbNewLine)
                nNumChars += 8
            Next
            FrmMain.m_oMemory.m_bDisplayed = True

            sb.Append("0800-7FFF  BASIC Memory" & vbNewLine)
            For nHexAddr = 2048 To &H7FFF Step 8
                strLine = String.Format("{0}  {1} {2} {3} {4}  {5} {6} {7} {8}  {9}", ToHexWord(nHexAddr), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 1)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 2)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 3)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 4)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 5)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 6)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 7)), ToPETASCII(nHexAddr))
                sb.Append(strLine & vbNewLine)
                nNumChars += 8
            Next

            sb.Append("8000-9FFF  Cartridge ROM" & vbNewLine)
            For nHexAddr = &H8000 To &H9FFF Step 8
                strLine = String.Format("{0}  {1} {2} {3} {4}  {5} {6} {7} {8}  {9}", ToHexWord(nHexAddr), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 1)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 2)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 3)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 4)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 5)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 6)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 7)), ToPETASCII(nHexAddr))
                sb.Append(strLine & vbNewLine)
                nNumChars += 8
            Next

            sb.Append("A000-BFFF  BASIC ROM" & vbNewLine)
            For nHexAddr = &HA000 To &HBFFF Step 8
                strLine = String.Format("{0}  {1} {2} {3} {4}  {5} {6} {7} {8}  {9}", ToHexWord(nHexAddr), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 1)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 2)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 3)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 4)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 5)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 6)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 7)), ToPETASCII(nHexAddr))
                sb.Append(strLine & vbNewLine)
                nNumChars += 8
            Next

            sb.Append("C000-CFFF  RAM" & vbNewLine)
            For nHexAddr = &HC000 To &HCFFF Step 8
                strLine = String.Format("{0}  {1} {2} {3} {4}  {5} {6} {7} {8}  {9}", ToHexWord(nHexAddr), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 1)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 2)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 3)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 4)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 5)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 6)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 7)), ToPETASCII(nHexAddr))
                sb.Append(strLine & vbNewLine)
                nNumChars += 8
            Next

            sb.Append("D000-DFFF  Character Generator ROM" & vbNewLine)
            For nHexAddr = &HD000 To &HDFFF Step 8
                strLine = String.Format("{0}  {1} {2} {3} {4}  {5} {6} {7} {8}  {9}", ToHexWord(nHexAddr), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 1)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 2)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 3)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 4)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 5)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 6)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 7)), ToPETASCII(nHexAddr))
                sb.Append(strLine & vbNewLine)
                nNumChars += 8
            Next

            sb.Append("E000-FFFF  KERNAL ROM" & vbNewLine)
            ' The last row starts at &HFFF8 and reads up to &HFFFF, so the array must hold at
            ' least 65536 bytes.
            For nHexAddr = &HE000 To &HFFFF Step 8
                strLine = String.Format("{0}  {1} {2} {3} {4}  {5} {6} {7} {8}  {9}", ToHexWord(nHexAddr), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 1)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 2)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 3)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 4)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 5)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 6)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 7)), ToPETASCII(nHexAddr))
                sb.Append(strLine & vbNewLine)
                nNumChars += 8
            Next

            ' Insert the text in to the edit control.
            txtMemory.Text = sb.ToString

            ' If the vertical scroll position could be set...
            If (SetScrollPos(txtMemory.Handle, 1, scrollpos, True) <> -1) Then
                PostMessageA(txtMemory.Handle, &H115, 4 + &H10000 * scrollpos, 0)
            Else
                ' The data could not be scrolled.
                MsgBox("Can't set info (Err: " & Marshal.GetLastWin32Error() & ")")
            End If

            ' Set the caption.
            Me.Text = "RAM"

        Catch e
            ' Catch and ignore exceptions.
        End Try

        Return

    End Sub

    ''' <summary>
    ''' Gives a shorter view that dumps only 0800-7FFF and C000-CFFF. Every other region appears as
    ''' a single heading line without data. Unlike DisplayMemory, it neither reloads the font nor
    ''' preserves the scroll position. Instead it puts the caret at the very start.
    ''' </summary>
    Public Sub DisplayRAMMemory()

        txtMemory.Text = ""

        Dim nHexAddr As Integer
        Dim nNumChars As Integer
        Dim strLine As String
        Dim sb As System.Text.StringBuilder
        sb = New Text.StringBuilder

        nNumChars = 2048
        nHexAddr = 0
        strLine = ""

        sb.Append("0000 - 07ff - System Memory" & vbNewLine)
        sb.Append("0800 - 7FFF - BASIC Memory" & vbNewLine)
        ' The dump starts at &H800 because the 0000-07FF range gets only a heading here. That
        ' gives 3840 rows up to &H7FF8.
        For nHexAddr = &H800 To &H7FFF Step 8
            strLine = String.Format("{0}  {1} {2} {3} {4}  {5} {6} {7} {8}  {9}", ToHexWord(nHexAddr), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 1)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 2)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 3)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 4)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 5)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 6)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 7)), ToPETASCII(nHexAddr))
            sb.Append(strLine & vbNewLine)
            nNumChars += 8
        Next

        sb.Append("8000-9FFF   32768-40959 VSP Cartridge ROM -- 8192 Bytes" & vbNewLine)
        sb.Append("A000-BFFF   40960-49151 BASIC ROM-8192 Bytes (or 8K RAM)" & vbNewLine)
        sb.Append("C000-CFFF   49152-53247 RAM-4096 Bytes" & vbNewLine)
        For nHexAddr = &HC000 To &HCFFF Step 8
            strLine = String.Format("{0}  {1} {2} {3} {4}  {5} {6} {7} {8}  {9}", ToHexWord(nHexAddr), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 1)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 2)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 3)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 4)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 5)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 6)), ToHexByte(FrmMain.m_oMemory.m_byRAM(nHexAddr + 7)), ToPETASCII(nHexAddr))
            sb.Append(strLine & vbNewLine)
            nNumChars += 8
        Next
        sb.Append("D000-DFFF   53248-57343 Input/Output Devices and Color RAM or Character Generator ROM or RAM-4096 Bytes" & vbNewLine)
        sb.Append("E000-FFFF   57344-65535 KERNAL ROM -- 8192 Bytes (or 8K RAM)" & vbNewLine)

        txtMemory.Text = sb.ToString

        ' A zero start and zero length leave the caret at the top with nothing selected. Callers
        ' who want the old selection back must call RestoreSelection after this method.
        txtMemory.SelectionStart = 0
        txtMemory.SelectionLength = 0

        ' Set the caption.
        Me.Text = "BASIC and RAM"

        Return

    End Sub

    ''' <remarks>
    ''' Resturns a two character hex string for a single byte.
    ''' </remarks>
    Private Function ToHexByte(ByVal byByte As Byte) As String

        ' Hex gives no leading zero, so a single digit is padded. For example, 10 gives "A" and
        ' becomes "0A". A byte never yields more than two digits.
        Dim strHex As String = Hex(byByte)
        If (strHex.Length = 1) Then
            strHex = "0" & strHex
        End If
        Return strHex

    End Function

    ''' <remarks>
    ''' Resturns a four character hex string for a two byte word.
    ''' </remarks>
    Private Function ToHexWord(ByVal nWord As Integer) As String

        Dim vbEndProgram As Object
        ' Pads to four digits by length, so 0 gives "0000" and &H800 gives "0800". A string of
        ' four or more characters is returned unchanged; the callers here pass at most &HFFF8.
        Dim strHex As String = Hex(nWord)
        vbEndProgram = strHex.Length
        Select Case vbEndProgram
            Case 1 : strHex = "000" & strHex
            Case 2 : strHex = "00" & strHex
            Case 3 : strHex = "0" & strHex
        End Select
        Return strHex
    End Function

    ''' <remarks>
    ''' Converts an 8 byte sequence into the PETSCII for it.
    ''' </remarks>
    Private Function ToPETASCII(ByVal nByteIndex As Integer) As String
        ' Builds the eight-character text column for the row starting at nByteIndex. It reads
        ' nByteIndex to nByteIndex + 7, so an index within seven of the array end would fail.
        Dim strPETSCII As String = ""
        With FrmMain.m_oMemory
            strPETSCII = String.Format("{0}{1}{2}{3}{4}{5}{6}{7}", GetPETASCIIFromByte(.m_byRAM(nByteIndex)), GetPETASCIIFromByte(.m_byRAM(nByteIndex + 1)), GetPETASCIIFromByte(.m_byRAM(nByteIndex + 2)), GetPETASCIIFromByte(.m_byRAM(nByteIndex + 3)), GetPETASCIIFromByte(.m_byRAM(nByteIndex + 4)), GetPETASCIIFromByte(.m_byRAM(nByteIndex + 5)), GetPETASCIIFromByte(.m_byRAM(nByteIndex + 6)), GetPETASCIIFromByte(.m_byRAM(nByteIndex + 7)))
        End With
        Return strPETSCII
    End Function

    ''' <remarks>
    ''' Resturns the PETSCII string for a given byte code.
    ''' </remarks>
    Private Function GetPETASCIIFromByte(ByVal byCode As Byte) As String
        Dim strPETASCII As String = ""
        ' Codes 32 to 93 map to the character with the same code; every other code, including 0 to
        ' 31 and 94 to 255, becomes ".". For example, 65 gives "A", 93 gives "]", 94 gives "." and
        ' 200 gives ".".
        Select Case byCode

            ' Map printable PETASCII characters.
            Case 64 To 93 : strPETASCII = Chr(byCode)
            ' This range and the 64 to 93 case above together cover 32 to 93 with no gap. Their
            ' order does not matter because they do not overlap.
            Case 32 To 63 : strPETASCII = Chr(byCode)

            ' Map non-printable characters as '.'
            Case Else : strPETASCII = "."

        End Select
        Return strPETASCII
    End Function

    ''' <remarks>
    ''' Constructor
    ''' </remarks>
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Restore font settings from saved settings file.
        txtMemory.Font = My.Settings.cfgFontName
        ' These are the general font and colour settings. DisplayMemory later overrides the font
        ' with cfgMemFontName but keeps this colour.
        txtMemory.ForeColor = My.Settings.cfgFontColour
        Return
    End Sub

    ''' <summary>
    ''' Call this before any rebuild of the text, because assigning txtMemory.Text resets the box's
    ''' selection.
    ''' </summary>
    Public Sub SaveSelection()
        Me.m_nSelStart = txtMemory.SelectionStart
        Me.m_nSelLength = txtMemory.SelectionLength
        Return
    End Sub

    ''' <summary>
    ''' Passing True keeps the saved start but collapses the selection to a caret. Passing False
    ''' reselects the saved length. A start or length past the end of new, shorter text depends on
    ''' how the TextBox handles it.
    ''' </summary>
    Public Sub RestoreSelection(ByVal bResetLength As Boolean)
        txtMemory.SelectionStart = Me.m_nSelStart
        If (bResetLength = True) Then
            txtMemory.SelectionLength = 0
        Else
            txtMemory.SelectionLength = Me.m_nSelLength
        End If
        Return
    End Sub

End Class
