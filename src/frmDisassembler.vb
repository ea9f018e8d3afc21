''' <summary>
''' MDI child that lists a range of FrmMain.m_oMemory as 6502 instructions, one a line, each line
''' starting with its four-digit hex address (File > Print matches the lines on it), e.g.
''' "C000  20 D2 FF  JSR $FFD2  ; CHROUT".
''' </summary>
Public Class frmDisassembler

    ''' <summary>How each addressing mode (cInstruction's mode = index, as in cAssembler) shows its operand.</summary>
    Private Shared ReadOnly m_szOperands() As String = {"", "A", "#$%", "$%", "$%,X", "$%,Y", "$%", "$%,X", "$%,Y", "($%)", "($%,X)", "($%),Y", "$%"}

    ''' <summary>The KERNAL jump table, named after a JSR or JMP to it.</summary>
    Private Shared ReadOnly m_szROMRoutines As String =
        "FF81 CINT,FF84 IOINIT,FF87 RAMTAS,FF8A RESTOR,FF8D VECTOR,FF90 SETMSG,FF93 SECOND,FF96 TKSA,FF99 MEMTOP," &
        "FF9C MEMBOT,FF9F SCNKEY,FFA2 SETTMO,FFA5 ACPTR,FFA8 CIOUT,FFAB UNTLK,FFAE UNLSN,FFB1 LISTEN,FFB4 TALK," &
        "FFB7 READST,FFBA SETLFS,FFBD SETNAM,FFC0 OPEN,FFC3 CLOSE,FFC6 CHKIN,FFC9 CHKOUT,FFCC CLRCHN,FFCF CHRIN," &
        "FFD2 CHROUT,FFD5 LOAD,FFD8 SAVE,FFDB SETTIM,FFDE RDTIM,FFE1 STOP,FFE4 GETIN,FFE7 CLALL,FFEA UDTIM," &
        "FFED SCREEN,FFF0 PLOT,FFF3 IOBASE"

    Private Shared m_oInstructions() As cInstruction
    Private Shared m_oROMRoutines As List(Of CROMRoutine)

    ''' <summary>Builds the 256 opcodes (unknown ones as a one-byte "???") and the ROM names once.</summary>
    Private Shared Sub LoadTables()
        Dim nOpCode As Integer

        If m_oInstructions IsNot Nothing Then Exit Sub
        ReDim m_oInstructions(255)
        For nOpCode = 0 To 255
            m_oInstructions(nOpCode) = New cInstruction("???", CByte(nOpCode), 1, 0)
        Next
        For Each oInst As cInstruction In cAssembler.Instructions()
            m_oInstructions(oInst.GetOpCode) = oInst
        Next
        m_oROMRoutines = New List(Of CROMRoutine)
        For Each szEntry As String In m_szROMRoutines.Split(","c)
            m_oROMRoutines.Add(New CROMRoutine(szEntry.Substring(0, 4), szEntry.Substring(5)))
        Next
    End Sub

    ''' <summary>Lists the instructions that start from nStart to nEnd.</summary>
    Public Sub Disassemble(ByVal nStart As Integer, ByVal nEnd As Integer)
        Dim sb As New System.Text.StringBuilder
        Dim byRAM() As Byte = FrmMain.m_oMemory.m_byRAM
        Dim nAddr As Integer = nStart
        Dim nValue, nIndex As Integer
        Dim oInst As cInstruction
        Dim oROM As CROMRoutine
        Dim szBytes, szOperand As String

        LoadTables()
        While nAddr <= nEnd
            oInst = m_oInstructions(byRAM(nAddr))
            szBytes = ""
            nValue = 0
            ' the operand is stored low byte first
            For nIndex = oInst.GetNumBytes - 1 To 0 Step -1
                szBytes = byRAM((nAddr + nIndex) And &HFFFF).ToString("X2") & " " & szBytes
                If nIndex > 0 Then nValue = nValue * 256 + byRAM((nAddr + nIndex) And &HFFFF)
            Next
            If oInst.GetAddrMode = 12 Then
                ' a branch shows its target: the offset counts from the next instruction
                nValue = (nAddr + 2 + If(nValue > 127, nValue - 256, nValue)) And &HFFFF
            End If
            szOperand = m_szOperands(oInst.GetAddrMode).Replace("%", nValue.ToString(If(oInst.GetNumBytes = 3 Or oInst.GetAddrMode = 12, "X4", "X2")))
            If oInst.GetNumBytes = 3 Then
                oROM = m_oROMRoutines.Find(Function(o) o.m_szAddress = nValue.ToString("X4"))
                If oROM IsNot Nothing Then szOperand &= "  ; " & oROM.m_szName
            End If
            sb.Append(nAddr.ToString("X4") & "  " & szBytes.PadRight(10) & Trim(oInst.GetMnemonic & " " & szOperand) & vbNewLine)
            nAddr += oInst.GetNumBytes
        End While

        txtDisassembly.Text = sb.ToString
        Me.Text = "Disassembly $" & nStart.ToString("X4") & "-$" & nEnd.ToString("X4")
    End Sub

    Private Sub frmDisassembler_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtDisassembly.Font = My.Settings.cfgMemFontName
        txtDisassembly.ForeColor = My.Settings.cfgMemFontColour
        btnDisassemble_Click(sender, e)
    End Sub

    Private Sub btnDisassemble_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisassemble.Click
        Dim nStart, nEnd As Integer

        If GetRange(txtStartAddr, txtEndAddr, nStart, nEnd) Then Disassemble(nStart, nEnd)
    End Sub

    ''' <remarks>
    ''' The program toolbar keeps only the buttons that open other windows, as for the memory
    ''' window; the others would take this window for an editor.
    ''' </remarks>
    Private Sub frmDisassembler_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        For Each oItem As ToolStripItem In New ToolStripItem() {FrmMain.ToolStripButton1, FrmMain.ToolStripButton4,
                FrmMain.ToolStripButton5, FrmMain.ToolStripButton6, FrmMain.ToolStripButton7, FrmMain.ToolStripButton8,
                FrmMain.ToolStripButton9, FrmMain.ToolStripButton10, FrmMain.ToolStripButton11, FrmMain.ToolStripButton12,
                FrmMain.ToolStripButton13, FrmMain.ToolStripButton15, FrmMain.ToolStripButtonGenAndLoad,
                FrmMain.ToolStripSeparator15, FrmMain.ToolStripSeparator16, FrmMain.ToolStripSeparator17}
            oItem.Visible = False
        Next
        FrmMain.ToolStripButton2.Visible = True
        FrmMain.ToolStripButton3.Visible = True
    End Sub

    ''' <summary>The window is not counted in FrmMain.m_nChildWins, but the menus follow its closing.</summary>
    Private Sub frmDisassembler_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        FrmMain.UpdateMainToolsMenu()
    End Sub

End Class
