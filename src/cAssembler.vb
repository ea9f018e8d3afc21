Option Compare Text

Imports System.IO

''' <summary>
''' A two-pass 6502 assembler of the text in the active editor window. Pass 1 sizes every line and
''' collects the labels; pass 2 writes the bytes with every label known. Errors go to the Output
''' panel with their line number and make Assemble return their count.
''' </summary>
Public Class cAssembler

    ' Addressing modes as kept in cInstruction.GetAddrMode, in the column order of the table below.
    ' A zero page mode plus 3 is its absolute mode.
    Private Const IMP As Integer = 0, ACC As Integer = 1, IMM As Integer = 2, ZP As Integer = 3, ZPX As Integer = 4
    Private Const ZPY As Integer = 5, ABSO As Integer = 6, IND As Integer = 9, IZX As Integer = 10, IZY As Integer = 11, REL As Integer = 12
    Private Shared ReadOnly m_byModeBytes() As Byte = {1, 1, 2, 2, 2, 2, 3, 3, 3, 3, 2, 2, 2}

    ' One row a mnemonic, its opcode in each mode: IMP ACC IMM ZP ZP,X ZP,Y ABS ABS,X ABS,Y (IND) (ZP,X) (ZP),Y REL.
    Private Shared ReadOnly m_szOpcodeTable() As String = {
        "ADC -- -- 69 65 75 -- 6D 7D 79 -- 61 71 --", "AND -- -- 29 25 35 -- 2D 3D 39 -- 21 31 --",
        "ASL -- 0A -- 06 16 -- 0E 1E -- -- -- -- --", "BCC -- -- -- -- -- -- -- -- -- -- -- -- 90",
        "BCS -- -- -- -- -- -- -- -- -- -- -- -- B0", "BEQ -- -- -- -- -- -- -- -- -- -- -- -- F0",
        "BIT -- -- -- 24 -- -- 2C -- -- -- -- -- --", "BMI -- -- -- -- -- -- -- -- -- -- -- -- 30",
        "BNE -- -- -- -- -- -- -- -- -- -- -- -- D0", "BPL -- -- -- -- -- -- -- -- -- -- -- -- 10",
        "BRK 00 -- -- -- -- -- -- -- -- -- -- -- --", "BVC -- -- -- -- -- -- -- -- -- -- -- -- 50",
        "BVS -- -- -- -- -- -- -- -- -- -- -- -- 70", "CLC 18 -- -- -- -- -- -- -- -- -- -- -- --",
        "CLD D8 -- -- -- -- -- -- -- -- -- -- -- --", "CLI 58 -- -- -- -- -- -- -- -- -- -- -- --",
        "CLV B8 -- -- -- -- -- -- -- -- -- -- -- --", "CMP -- -- C9 C5 D5 -- CD DD D9 -- C1 D1 --",
        "CPX -- -- E0 E4 -- -- EC -- -- -- -- -- --", "CPY -- -- C0 C4 -- -- CC -- -- -- -- -- --",
        "DEC -- -- -- C6 D6 -- CE DE -- -- -- -- --", "DEX CA -- -- -- -- -- -- -- -- -- -- -- --",
        "DEY 88 -- -- -- -- -- -- -- -- -- -- -- --", "EOR -- -- 49 45 55 -- 4D 5D 59 -- 41 51 --",
        "INC -- -- -- E6 F6 -- EE FE -- -- -- -- --", "INX E8 -- -- -- -- -- -- -- -- -- -- -- --",
        "INY C8 -- -- -- -- -- -- -- -- -- -- -- --", "JMP -- -- -- -- -- -- 4C -- -- 6C -- -- --",
        "JSR -- -- -- -- -- -- 20 -- -- -- -- -- --", "LDA -- -- A9 A5 B5 -- AD BD B9 -- A1 B1 --",
        "LDX -- -- A2 A6 -- B6 AE -- BE -- -- -- --", "LDY -- -- A0 A4 B4 -- AC BC -- -- -- -- --",
        "LSR -- 4A -- 46 56 -- 4E 5E -- -- -- -- --", "NOP EA -- -- -- -- -- -- -- -- -- -- -- --",
        "ORA -- -- 09 05 15 -- 0D 1D 19 -- 01 11 --", "PHA 48 -- -- -- -- -- -- -- -- -- -- -- --",
        "PHP 08 -- -- -- -- -- -- -- -- -- -- -- --", "PLA 68 -- -- -- -- -- -- -- -- -- -- -- --",
        "PLP 28 -- -- -- -- -- -- -- -- -- -- -- --", "ROL -- 2A -- 26 36 -- 2E 3E -- -- -- -- --",
        "ROR -- 6A -- 66 76 -- 6E 7E -- -- -- -- --", "RTI 40 -- -- -- -- -- -- -- -- -- -- -- --",
        "RTS 60 -- -- -- -- -- -- -- -- -- -- -- --", "SBC -- -- E9 E5 F5 -- ED FD F9 -- E1 F1 --",
        "SEC 38 -- -- -- -- -- -- -- -- -- -- -- --", "SED F8 -- -- -- -- -- -- -- -- -- -- -- --",
        "SEI 78 -- -- -- -- -- -- -- -- -- -- -- --", "STA -- -- -- 85 95 -- 8D 9D 99 -- 81 91 --",
        "STX -- -- -- 86 -- 96 8E -- -- -- -- -- --", "STY -- -- -- 84 94 -- 8C -- -- -- -- -- --",
        "TAX AA -- -- -- -- -- -- -- -- -- -- -- --", "TAY A8 -- -- -- -- -- -- -- -- -- -- -- --",
        "TSX BA -- -- -- -- -- -- -- -- -- -- -- --", "TXA 8A -- -- -- -- -- -- -- -- -- -- -- --",
        "TXS 9A -- -- -- -- -- -- -- -- -- -- -- --", "TYA 98 -- -- -- -- -- -- -- -- -- -- -- --"}

    Private m_oOpcodes As New Collection        ' cInstruction, keyed "mnemonic mode"

    ' The result of AssembleLines: the 64K image, one cPrg a *= segment, the labels, and the
    ' lowest address written and the one after the highest.
    Friend m_byMem(65535) As Byte
    Friend m_cPrgs As New Collection
    Friend m_oLabels As New Collection          ' cLabel, keyed by name
    Friend m_nStartAddress As Integer
    Friend m_nEndAddress As Integer
    Friend m_nErrors As Integer

    Private m_nPass As Integer
    Private m_nLine As Integer
    Private m_nPC As Integer
    Private m_nSegStart As Integer
    Private m_nLineModes() As Integer           ' mode picked in pass 1, so pass 2 keeps the sizes
    Private m_bUnknown As Boolean               ' set by Evaluate for a label not known yet or bad text
    Private m_szExpr As String
    Private m_nPos As Integer

    Public Sub New()
        For Each oInst As cInstruction In Instructions()
            m_oOpcodes.Add(oInst, oInst.GetMnemonic & " " & oInst.GetAddrMode)
        Next
    End Sub

    ''' <summary>Every opcode of the table as a cInstruction (the disassembler lists them too).</summary>
    Friend Shared Function Instructions() As List(Of cInstruction)
        Dim oList As New List(Of cInstruction)
        For Each szRow As String In m_szOpcodeTable
            Dim szCols() As String = szRow.Split(" "c)
            For nMode As Integer = 0 To 12
                If szCols(nMode + 1) <> "--" Then
                    oList.Add(New cInstruction(szCols(0), Convert.ToByte(szCols(nMode + 1), 16), m_byModeBytes(nMode), nMode))
                End If
            Next
        Next
        Return oList
    End Function

    ''' <summary>
    ''' Assembles the active editor window's text. szMode: "PRGFILE" asks for a .prg, "p00FILE" for a
    ''' .p00, "PRGMEM" writes FrmMain.m_oMemory, "AUTOPRGFILE" writes the temp auto-run .prg, "prg" only
    ''' keeps the result for GenerateBASIC. Returns 0, or the number of errors.
    ''' </summary>
    Public Function Assemble(ByVal szMode As String, ByVal szFile As String) As Integer
        Dim oWin As frmProgram = DirectCast(FrmMain.ActiveMdiChild, frmProgram)

        If My.Settings.cfgClearStatus = True Then
            FrmMain.oTrace.Clear()
        End If
        FrmMain.oTrace.Trace("Assembling...")
        If AssembleLines(oWin.txtProgram.Lines) <> 0 Then
            FrmMain.oTrace.Trace(m_nErrors & " error(s), nothing generated")
            Return m_nErrors
        End If

        ' A .prg holds the load address, then every byte from the lowest address to the highest.
        Dim byPrg(m_nEndAddress - m_nStartAddress + 1) As Byte
        byPrg(0) = CByte(m_nStartAddress And 255)
        byPrg(1) = CByte(m_nStartAddress >> 8)
        Array.Copy(m_byMem, m_nStartAddress, byPrg, 2, m_nEndAddress - m_nStartAddress)

        Select Case szMode
            Case "PRGFILE", "p00FILE"
                Dim oSave As New SaveFileDialog
                oSave.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                If szMode = "PRGFILE" Then
                    oSave.Filter = "Program Files (*.prg)|*.prg|All Files (*.*)|*.*"
                Else
                    oSave.Filter = "PC64 Files (*.p00)|*.p00|All Files (*.*)|*.*"
                End If
                If oSave.ShowDialog() <> DialogResult.OK Then
                    Return 0
                End If
                If szMode = "p00FILE" Then
                    ' PC64 header: "C64File", 0, the C64 name in 16 bytes padded with 0, 0, REL record size 0.
                    Dim byHeader(25) As Byte
                    Dim szName As String = UCase(Path.GetFileNameWithoutExtension(oSave.FileName))
                    System.Text.Encoding.ASCII.GetBytes("C64File").CopyTo(byHeader, 0)
                    System.Text.Encoding.ASCII.GetBytes(Left(szName, 16)).CopyTo(byHeader, 8)
                    byPrg = byHeader.Concat(byPrg).ToArray()
                End If
                File.WriteAllBytes(oSave.FileName, byPrg)
            Case "PRGMEM"
                For Each oPrg As cPrg In m_cPrgs
                    Array.Copy(oPrg.m_byBuffer, 0, FrmMain.m_oMemory.m_byRAM, oPrg.m_nStartAddress, oPrg.m_nSize)
                Next
                FrmMain.m_oMemory.Updated = True
            Case "AUTOPRGFILE"
                File.WriteAllBytes(FormTempAutoDirectoryName(My.Settings.cfgTempDir, My.Settings.cfgAutoPrg), byPrg)
        End Select

        FrmMain.oTrace.Trace(String.Format("Assembled {0} bytes, ${1:X4}-${2:X4}", m_nEndAddress - m_nStartAddress, m_nStartAddress, m_nEndAddress - 1))
        Return 0
    End Function

    ''' <summary>
    ''' Assembles the active library window (line 1 "CreateLibrary name") into cfgLibPath\name.bin,
    ''' its bytes from the start address with no load address, and name.def, the definition
    ''' cLibrary reads: the name, the start, the var block and each label of the code (a procedure).
    ''' </summary>
    Public Sub AssembleLibrary(ByVal szMode As String)
        Dim szLines() As String = DirectCast(FrmMain.ActiveMdiChild, frmProgram).txtProgram.Lines
        Dim szName() As String = szLines(0).Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)

        If My.Settings.cfgClearStatus = True Then
            FrmMain.oTrace.Clear()
        End If
        If szName.Length <> 2 OrElse szName(0) <> "CreateLibrary" Then
            FrmMain.oTrace.TraceError("Line 1 must be: CreateLibrary name")
            Return
        End If
        FrmMain.oTrace.Trace("Assembling library " & szName(1) & "...")
        ' The CreateLibrary line is no 6502 code.
        szLines(0) = ""
        If AssembleLines(szLines) <> 0 Then
            FrmMain.oTrace.Trace(m_nErrors & " error(s), nothing generated")
            Return
        End If

        Dim szPath As String = My.Settings.cfgLibPath & "\" & szName(1)
        File.WriteAllBytes(szPath & ".bin", m_byMem.Skip(m_nStartAddress).Take(m_nEndAddress - m_nStartAddress).ToArray())
        Dim szDef As String = "CreateLibrary " & szName(1) & vbCrLf & "*=$" & Hex(m_nStartAddress) & vbCrLf
        If m_oLabels.Contains("varblock") Then
            szDef &= "varblock = $" & Hex(DirectCast(m_oLabels("varblock"), cLabel).GetAddress) & vbCrLf
        End If
        For Each oLabel As cLabel In m_oLabels
            If oLabel.GetAddress >= m_nStartAddress And oLabel.GetAddress < m_nEndAddress Then
                szDef &= oLabel.GetLabel & " = $" & Hex(oLabel.GetAddress) & vbCrLf
            End If
        Next
        File.WriteAllText(szPath & ".def", szDef)
        FrmMain.oTrace.Trace("Generated library " & szPath & ".bin")
    End Sub

    ''' <summary>Shows the BASIC loader of the last "prg" assembly in frmPreview.</summary>
    Public Sub GenerateBASIC()
        Dim oPreview As New frmPreview(m_cPrgs)
        oPreview.MdiParent = FrmMain
        oPreview.Show()
    End Sub

    ''' <summary>The origin of a *= line (a label may stand before it), or -4 for any other line.</summary>
    Public Function GetStartAddress(ByVal szLine As String) As Integer
        Dim szText As String = StripComment(szLine)
        Dim nPos As Integer = szText.IndexOf("*=")

        If nPos < 0 Then
            Return -4
        End If
        m_nPass = 1
        Dim nValue As Integer = Evaluate(Squeeze(szText.Substring(nPos + 2)))
        If m_bUnknown Then
            Return -4
        End If
        Return nValue
    End Function

    ''' <summary>
    ''' Assembles the lines in two passes; the result is left in m_byMem, m_cPrgs, m_oLabels,
    ''' m_nStartAddress and m_nEndAddress. Returns the number of errors (each one traced).
    ''' </summary>
    Friend Function AssembleLines(ByVal szLines() As String) As Integer
        ReDim m_nLineModes(szLines.Length)
        m_oLabels.Clear()
        m_nErrors = 0
        For m_nPass = 1 To 2
            m_nPC = -1
            m_nSegStart = -1
            m_cPrgs.Clear()
            For m_nLine = 0 To szLines.Length - 1
                AssembleLine(szLines(m_nLine))
            Next
            CloseSegment()
        Next

        If m_nErrors = 0 And m_cPrgs.Count = 0 Then
            m_nErrors = 1
            FrmMain.oTrace.TraceError("No code to assemble")
        End If
        m_nStartAddress = 65536
        m_nEndAddress = 0
        For Each oPrg As cPrg In m_cPrgs
            m_nStartAddress = Math.Min(m_nStartAddress, oPrg.m_nStartAddress)
            m_nEndAddress = Math.Max(m_nEndAddress, oPrg.m_nStartAddress + oPrg.m_nSize)
        Next
        Return m_nErrors
    End Function

    Private Sub AssembleLine(ByVal szLine As String)
        Dim szText As String = StripComment(szLine).TrimEnd()
        Dim nEquals As Integer = FindOutsideQuotes(szText, "="c)
        Dim nValue As Integer

        If szText.Trim() = "" Then
            Return
        End If

        If nEquals > 0 AndAlso szText(nEquals - 1) = "*"c Then
            ' *= origin, perhaps after a label: a new segment starts there.
            nValue = Evaluate(Squeeze(szText.Substring(nEquals + 1)))
            If m_nPass = 1 And m_bUnknown Then
                m_nLineModes(m_nLine) = -1
                Return
            End If
            If m_nLineModes(m_nLine) = -1 Or nValue < 0 Or nValue > 65535 Then
                AsmError("Invalid origin (*=)")
                Return
            End If
            CloseSegment()
            m_nPC = nValue
            m_nSegStart = nValue
            If szText.Substring(0, nEquals - 1).Trim() <> "" Then
                DefineLabel(szText.Substring(0, nEquals - 1).Trim(), nValue)
            End If
            Return
        End If

        If nEquals >= 0 Then
            ' NAME = value
            nValue = Evaluate(Squeeze(szText.Substring(nEquals + 1)))
            If Not m_bUnknown Then
                DefineLabel(szText.Substring(0, nEquals).Trim(), nValue)
            End If
            Return
        End If

        ' A line that starts in column 0 starts with a label, unless it starts with an instruction.
        Dim szRest As String = szText
        Dim szLabel As String = ""
        Dim szMnemonic As String = NextWord(szRest)
        If Not Char.IsWhiteSpace(szText(0)) And Not IsMnemonic(szMnemonic) Then
            szLabel = szMnemonic
            szMnemonic = NextWord(szRest)
        End If
        If m_nPC < 0 Then
            AsmError("No start address (*=) before the code")
            Return
        End If
        If szLabel <> "" Then
            DefineLabel(szLabel, m_nPC)
        End If
        If szMnemonic <> "" Then
            AssembleInstruction(szMnemonic, Squeeze(szRest))
        End If
    End Sub

    Private Sub AssembleInstruction(ByVal szMnemonic As String, ByVal szOperand As String)
        Dim szUpper As String = szOperand.ToUpper()
        Dim szExpr As String = szOperand
        Dim nMode As Integer
        Dim nValue As Integer

        Select Case szMnemonic
            Case "BYTE", "WORD"
                For Each szItem As String In SplitOutsideQuotes(szOperand)
                    nValue = Evaluate(szItem)
                    EmitValue(nValue, If(szMnemonic = "BYTE", 1, 2))
                Next
                Return
            Case "TEXT"
                If szOperand.Length < 2 OrElse (szOperand(0) <> "'"c And szOperand(0) <> """"c) OrElse szOperand(szOperand.Length - 1) <> szOperand(0) Then
                    AsmError("TEXT needs a quoted string")
                    Return
                End If
                For Each c As Char In szOperand.Substring(1, szOperand.Length - 2)
                    Emit(Petscii(c))
                Next
                Return
        End Select

        If Not IsMnemonic(szMnemonic) Then
            AsmError("Unknown instruction " & szMnemonic)
            Return
        End If

        ' The addressing mode follows from the operand's form.
        If szOperand = "" Or (szUpper = "A" And Opcode(szMnemonic, ACC) IsNot Nothing) Then
            nMode = If(Opcode(szMnemonic, IMP) Is Nothing, ACC, IMP)
            szExpr = ""
        ElseIf szOperand.StartsWith("#") Then
            nMode = IMM
            szExpr = szOperand.Substring(1)
        ElseIf szUpper.StartsWith("(") And szUpper.EndsWith(",X)") Then
            nMode = IZX
            szExpr = szOperand.Substring(1, szOperand.Length - 4)
        ElseIf szUpper.StartsWith("(") And szUpper.EndsWith("),Y") Then
            nMode = IZY
            szExpr = szOperand.Substring(1, szOperand.Length - 4)
        ElseIf szUpper.StartsWith("(") And szUpper.EndsWith(")") Then
            nMode = IND
            szExpr = szOperand.Substring(1, szOperand.Length - 2)
        ElseIf szUpper.EndsWith(",X") Or szUpper.EndsWith(",Y") Then
            nMode = If(szUpper.EndsWith(",X"), ZPX, ZPY)
            szExpr = szOperand.Substring(0, szOperand.Length - 2)
        ElseIf Opcode(szMnemonic, REL) IsNot Nothing Then
            nMode = REL
        Else
            nMode = ZP
        End If
        If szExpr <> "" Then
            nValue = Evaluate(szExpr)
        End If

        ' Zero page when the value is known in pass 1 and below 256; pass 2 keeps that choice, so
        ' a forward reference stays absolute.
        If nMode = ZP Or nMode = ZPX Or nMode = ZPY Then
            If m_nPass = 1 Then
                If (m_bUnknown Or nValue > 255 Or Opcode(szMnemonic, nMode) Is Nothing) And Opcode(szMnemonic, nMode + 3) IsNot Nothing Then
                    nMode += 3
                End If
                m_nLineModes(m_nLine) = nMode
            Else
                nMode = m_nLineModes(m_nLine)
            End If
        End If

        Dim oInst As cInstruction = Opcode(szMnemonic, nMode)
        If oInst Is Nothing Then
            AsmError("Addressing mode not allowed for " & szMnemonic)
            Return
        End If
        If nMode = REL Then
            nValue -= m_nPC + 2
            If m_nPass = 2 And (nValue < -128 Or nValue > 127) Then
                AsmError("Branch out of range")
            End If
            nValue = nValue And 255
        End If
        Emit(oInst.GetOpCode)
        If oInst.GetNumBytes > 1 Then
            EmitValue(nValue, oInst.GetNumBytes - 1)
        End If
    End Sub

    ''' <summary>Writes a value as 1 byte or as 2 bytes low byte first.</summary>
    Private Sub EmitValue(ByVal nValue As Integer, ByVal nBytes As Integer)
        If m_nPass = 2 And (nValue < 0 Or nValue > If(nBytes = 1, 255, 65535)) Then
            AsmError("Value out of range: " & nValue)
        End If
        Emit(CByte(nValue And 255))
        If nBytes = 2 Then
            Emit(CByte((nValue >> 8) And 255))
        End If
    End Sub

    Private Sub Emit(ByVal byValue As Byte)
        If m_nPC > 65535 Then
            AsmError("Code beyond $FFFF")
            Return
        End If
        If m_nPass = 2 Then
            m_byMem(m_nPC) = byValue
        End If
        m_nPC += 1
    End Sub

    ''' <summary>Ends the current *= segment and keeps its bytes as a cPrg (pass 2).</summary>
    Private Sub CloseSegment()
        If m_nPass = 2 And m_nSegStart >= 0 And m_nPC > m_nSegStart Then
            Dim oPrg As New cPrg
            oPrg.m_nStartAddress = m_nSegStart
            oPrg.m_nSize = m_nPC - m_nSegStart
            ReDim oPrg.m_byBuffer(oPrg.m_nSize - 1)
            Array.Copy(m_byMem, m_nSegStart, oPrg.m_byBuffer, 0, oPrg.m_nSize)
            m_cPrgs.Add(oPrg)
        End If
    End Sub

    ''' <summary>
    ''' Pass 1 adds the label unresolved; pass 2 marks it resolved, so a second definition of a
    ''' name is found as already resolved.
    ''' </summary>
    Private Sub DefineLabel(ByVal szName As String, ByVal nValue As Integer)
        If Not szName Like "[A-Z_]*" Or IsMnemonic(szName) Then
            AsmError("Invalid label " & szName)
            Return
        End If
        If m_oLabels.Contains(szName) Then
            If DirectCast(m_oLabels(szName), cLabel).Resolved Then
                AsmError("Label " & szName & " defined twice")
                Return
            End If
            m_oLabels.Remove(szName)
        End If
        Dim oLabel As New cLabel(szName, nValue)
        oLabel.Resolved = (m_nPass = 2)
        m_oLabels.Add(oLabel, szName)
    End Sub

    Private Sub AsmError(ByVal szMsg As String)
        ' Pass 1 meets labels not defined yet, so only pass 2 reports.
        If m_nPass = 2 Then
            m_nErrors += 1
            FrmMain.oTrace.TraceError("Line " & (m_nLine + 1) & ": " & szMsg)
        End If
    End Sub

    Private Function Opcode(ByVal szMnemonic As String, ByVal nMode As Integer) As cInstruction
        If m_oOpcodes.Contains(szMnemonic & " " & nMode) Then
            Return DirectCast(m_oOpcodes(szMnemonic & " " & nMode), cInstruction)
        End If
        Return Nothing
    End Function

    Private Function IsMnemonic(ByVal szWord As String) As Boolean
        If szWord = "BYTE" Or szWord = "WORD" Or szWord = "TEXT" Then
            Return True
        End If
        For nMode As Integer = IMP To REL
            If Opcode(szWord, nMode) IsNot Nothing Then
                Return True
            End If
        Next
        Return False
    End Function

#Region "Expressions"
    ''' <summary>
    ''' [&lt;|&gt;] term {+|-|*|/ term}, * and / first; a term is -term, $hex, %bin, decimal, 'c' or
    ''' "c", or a label. Sets m_bUnknown for a label not known (yet) or text that is no expression.
    ''' </summary>
    Private Function Evaluate(ByVal szExpr As String) As Integer
        Dim nValue As Integer

        m_bUnknown = False
        m_szExpr = szExpr
        m_nPos = If(szExpr.StartsWith("<") Or szExpr.StartsWith(">"), 1, 0)
        Try
            nValue = Sum()
        Catch ex As Exception
            m_nPos = -1
        End Try
        If m_nPos <> m_szExpr.Length Then
            AsmError("Invalid expression " & szExpr)
            m_bUnknown = True
            Return 0
        End If
        If szExpr.StartsWith("<") Then
            nValue = nValue And 255
        ElseIf szExpr.StartsWith(">") Then
            nValue = (nValue >> 8) And 255
        End If
        Return nValue
    End Function

    Private Function Sum() As Integer
        Dim nValue As Integer = Product()
        Do While m_nPos < m_szExpr.Length AndAlso (m_szExpr(m_nPos) = "+"c Or m_szExpr(m_nPos) = "-"c)
            m_nPos += 1
            If m_szExpr(m_nPos - 1) = "+"c Then
                nValue += Product()
            Else
                nValue -= Product()
            End If
        Loop
        Return nValue
    End Function

    Private Function Product() As Integer
        Dim nValue As Integer = Term()
        Do While m_nPos < m_szExpr.Length AndAlso (m_szExpr(m_nPos) = "*"c Or m_szExpr(m_nPos) = "/"c)
            m_nPos += 1
            If m_szExpr(m_nPos - 1) = "*"c Then
                nValue *= Term()
            Else
                Dim nDivisor As Integer = Term()
                nValue = If(nDivisor = 0, 0, nValue \ nDivisor)
            End If
        Loop
        Return nValue
    End Function

    Private Function Term() As Integer
        Dim c As Char = m_szExpr(m_nPos)
        Select Case c
            Case "-"c
                m_nPos += 1
                Return -Term()
            Case "$"c
                m_nPos += 1
                Return Convert.ToInt32(Scan("[0-9A-F]"), 16)
            Case "%"c
                m_nPos += 1
                Return Convert.ToInt32(Scan("[01]"), 2)
            Case "0"c To "9"c
                Return Convert.ToInt32(Scan("[0-9]"), 10)
            Case "'"c, """"c
                If m_szExpr(m_nPos + 2) <> c Then
                    Throw New FormatException()
                End If
                m_nPos += 3
                Return Petscii(m_szExpr(m_nPos - 2))
        End Select
        Dim szName As String = Scan("[A-Z0-9_]")
        If m_oLabels.Contains(szName) Then
            Return DirectCast(m_oLabels(szName), cLabel).GetAddress
        End If
        If Not szName Like "[A-Z_]*" Then
            Throw New FormatException()
        End If
        m_bUnknown = True
        AsmError("Undefined label " & szName)
        Return 0
    End Function

    ''' <summary>Reads the characters from m_nPos that match the Like pattern.</summary>
    Private Function Scan(ByVal szPattern As String) As String
        Dim nStart As Integer = m_nPos
        Do While m_nPos < m_szExpr.Length AndAlso m_szExpr(m_nPos) Like szPattern
            m_nPos += 1
        Loop
        Return m_szExpr.Substring(nStart, m_nPos - nStart)
    End Function
#End Region

#Region "Text helpers"
    ''' <summary>The C64's code of a character: letters are upper case, as the C64 shows them at start.</summary>
    Private Shared Function Petscii(ByVal c As Char) As Byte
        Return CByte(Asc(Char.ToUpper(c)) And 255)
    End Function

    ''' <summary>The index of ch outside '...' and "..." quotes, or -1.</summary>
    Private Shared Function FindOutsideQuotes(ByVal szText As String, ByVal ch As Char) As Integer
        Dim cQuote As Char = Nothing
        For nIdx As Integer = 0 To szText.Length - 1
            If cQuote <> Nothing Then
                If szText(nIdx) = cQuote Then cQuote = Nothing
            ElseIf szText(nIdx) = "'"c Or szText(nIdx) = """"c Then
                cQuote = szText(nIdx)
            ElseIf szText(nIdx) = ch Then
                Return nIdx
            End If
        Next
        Return -1
    End Function

    Friend Shared Function StripComment(ByVal szLine As String) As String
        Dim nPos As Integer = FindOutsideQuotes(szLine, ";"c)
        Return If(nPos < 0, szLine, szLine.Substring(0, nPos))
    End Function

    ''' <summary>The text without the spaces and tabs that stand outside quotes.</summary>
    Private Shared Function Squeeze(ByVal szText As String) As String
        Dim szResult As String = ""
        Dim cQuote As Char = Nothing
        For Each c As Char In szText
            If cQuote <> Nothing Then
                If c = cQuote Then cQuote = Nothing
            ElseIf c = "'"c Or c = """"c Then
                cQuote = c
            ElseIf c = " "c Or c = CChar(vbTab) Then
                Continue For
            End If
            szResult &= c
        Next
        Return szResult
    End Function

    Private Shared Function SplitOutsideQuotes(ByVal szText As String) As List(Of String)
        Dim oItems As New List(Of String)
        Dim nPos As Integer = FindOutsideQuotes(szText, ","c)
        Do While nPos >= 0
            oItems.Add(szText.Substring(0, nPos))
            szText = szText.Substring(nPos + 1)
            nPos = FindOutsideQuotes(szText, ","c)
        Loop
        oItems.Add(szText)
        Return oItems
    End Function

    ''' <summary>Takes the first word off szRest (spaces and tabs separate words).</summary>
    Friend Shared Function NextWord(ByRef szRest As String) As String
        Dim szWord As String
        szRest = szRest.TrimStart(" "c, CChar(vbTab))
        Dim nPos As Integer = szRest.IndexOfAny({" "c, CChar(vbTab)})
        If nPos < 0 Then
            szWord = szRest
            szRest = ""
        Else
            szWord = szRest.Substring(0, nPos)
            szRest = szRest.Substring(nPos)
        End If
        Return szWord
    End Function
#End Region

End Class
