''' <summary>
''' MDI child that lists a range of FrmMain.m_oMemory as 6502 instructions, one a line, each line
''' starting with its four-digit hex address (File > Print matches the lines on it), e.g.
''' "C000  20 D2 FF  JSR $FFD2  ; CHROUT".
''' </summary>
Public Class frmDisassembler

    ''' <summary>The documented opcodes as "opcode mnemonic mode"; no mode means implied.</summary>
    Private Shared ReadOnly m_szOpCodes As String =
        "00 BRK,01 ORA izx,05 ORA zp,06 ASL zp,08 PHP,09 ORA imm,0A ASL acc,0D ORA abs,0E ASL abs," &
        "10 BPL rel,11 ORA izy,15 ORA zpx,16 ASL zpx,18 CLC,19 ORA aby,1D ORA abx,1E ASL abx," &
        "20 JSR abs,21 AND izx,24 BIT zp,25 AND zp,26 ROL zp,28 PLP,29 AND imm,2A ROL acc,2C BIT abs,2D AND abs,2E ROL abs," &
        "30 BMI rel,31 AND izy,35 AND zpx,36 ROL zpx,38 SEC,39 AND aby,3D AND abx,3E ROL abx," &
        "40 RTI,41 EOR izx,45 EOR zp,46 LSR zp,48 PHA,49 EOR imm,4A LSR acc,4C JMP abs,4D EOR abs,4E LSR abs," &
        "50 BVC rel,51 EOR izy,55 EOR zpx,56 LSR zpx,58 CLI,59 EOR aby,5D EOR abx,5E LSR abx," &
        "60 RTS,61 ADC izx,65 ADC zp,66 ROR zp,68 PLA,69 ADC imm,6A ROR acc,6C JMP ind,6D ADC abs,6E ROR abs," &
        "70 BVS rel,71 ADC izy,75 ADC zpx,76 ROR zpx,78 SEI,79 ADC aby,7D ADC abx,7E ROR abx," &
        "81 STA izx,84 STY zp,85 STA zp,86 STX zp,88 DEY,8A TXA,8C STY abs,8D STA abs,8E STX abs," &
        "90 BCC rel,91 STA izy,94 STY zpx,95 STA zpx,96 STX zpy,98 TYA,99 STA aby,9A TXS,9D STA abx," &
        "A0 LDY imm,A1 LDA izx,A2 LDX imm,A4 LDY zp,A5 LDA zp,A6 LDX zp,A8 TAY,A9 LDA imm,AA TAX,AC LDY abs,AD LDA abs,AE LDX abs," &
        "B0 BCS rel,B1 LDA izy,B4 LDY zpx,B5 LDA zpx,B6 LDX zpy,B8 CLV,B9 LDA aby,BA TSX,BC LDY abx,BD LDA abx,BE LDX aby," &
        "C0 CPY imm,C1 CMP izx,C4 CPY zp,C5 CMP zp,C6 DEC zp,C8 INY,C9 CMP imm,CA DEX,CC CPY abs,CD CMP abs,CE DEC abs," &
        "D0 BNE rel,D1 CMP izy,D5 CMP zpx,D6 DEC zpx,D8 CLD,D9 CMP aby,DD CMP abx,DE DEC abx," &
        "E0 CPX imm,E1 SBC izx,E4 CPX zp,E5 SBC zp,E6 INC zp,E8 INX,E9 SBC imm,EA NOP,EC CPX abs,ED SBC abs,EE INC abs," &
        "F0 BEQ rel,F1 SBC izy,F5 SBC zpx,F6 INC zpx,F8 SED,F9 SBC aby,FD SBC abx,FE INC abx"

    ''' <summary>The addressing modes (cInstruction's mode = index) and how each shows its operand.</summary>
    Private Shared ReadOnly m_szModes() As String = {"imp", "acc", "imm", "zp", "zpx", "zpy", "abs", "abx", "aby", "ind", "izx", "izy", "rel"}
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
        Dim nOpCode, nMode As Integer
        Dim szParts() As String

        If m_oInstructions IsNot Nothing Then Exit Sub
        ReDim m_oInstructions(255)
        For nOpCode = 0 To 255
            m_oInstructions(nOpCode) = New cInstruction("???", CByte(nOpCode), 1, 0)
        Next
        For Each szEntry As String In m_szOpCodes.Split(","c)
            szParts = (szEntry & " imp").Split(" "c)
            nOpCode = Convert.ToInt32(szParts(0), 16)
            nMode = Array.IndexOf(m_szModes, szParts(2))
            ' implied and accumulator take one byte, the absolute modes and (indirect) three
            m_oInstructions(nOpCode) = New cInstruction(szParts(1), CByte(nOpCode), CByte(If(nMode < 2, 1, If(nMode >= 6 And nMode <= 9, 3, 2))), nMode)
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
