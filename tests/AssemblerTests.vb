Public Class AssemblerTests

    ''' <summary>A new assembler window holding szText.</summary>
    Private Function NewAsm(ByVal szText As String) As frmProgram
        Dim oMain As FrmMain = MainWindow()
        Click(oMain.AssemblerProgramToolStripMenuItem)
        Dim oWin As frmProgram = DirectCast(oMain.ActiveMdiChild, frmProgram)
        oWin.txtProgram.Text = szText
        Return oWin
    End Function

    ''' <summary>Runs an action that opens a save dialog and saves as szFile, typed into it as a user does.</summary>
    Private Sub SaveAs(ByVal action As Action, ByVal szFile As String)
        Dim oTimer As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler oTimer.Tick, Sub()
                                    For Each oForm As Form In Application.OpenForms
                                        If oForm.Modal Then
                                            oTimer.Stop()
                                            AllControls(oForm).OfType(Of ComboBox).First(Function(o) o.DropDownStyle = ComboBoxStyle.DropDown).Text = szFile
                                            AllControls(oForm).OfType(Of Button).First(Function(o) o.Text.Replace("&", "") = "Save").PerformClick()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        oTimer.Start()
        action()
        oTimer.Dispose()
    End Sub

    Private Function AllControls(ByVal oParent As Control) As IEnumerable(Of Control)
        Return oParent.Controls.Cast(Of Control).SelectMany(Function(o) {o}.Concat(AllControls(o)))
    End Function

    ''' <summary>Assembles lines as the window's jobs do; returns the errors, leaves the result in oAsm.</summary>
    Private Function AsmLines(ByVal oAsm As cAssembler, ByVal ParamArray szLines() As String) As Integer
        MainWindow()
        Return oAsm.AssembleLines(szLines)
    End Function

    Private Function Bytes(ByVal ParamArray szLines() As String) As Byte()
        Dim oAsm As New cAssembler
        Assert.Equal(0, AsmLines(oAsm, szLines))
        Return oAsm.m_byMem.Skip(oAsm.m_nStartAddress).Take(oAsm.m_nEndAddress - oAsm.m_nStartAddress).ToArray()
    End Function

    <Fact>
    Public Sub GeneratePrgToFileWritesLoadAddressAndBytes()
        Dim oWin As frmProgram = NewAsm("*=$C000" & vbCrLf & vbTab & "LDA #$01" & vbCrLf & vbTab & "RTS")
        Dim szFile As String = Path.Combine(TestFolder, "tofile.prg")
        SaveAs(Sub() Click(oWin.ToFileToolStripMenuItem1), szFile)
        Assert.Equal(New Byte() {&H0, &HC0, &HA9, &H1, &H60}, File.ReadAllBytes(szFile))
    End Sub

    <Fact>
    Public Sub GenerateP00WritesPC64Header()
        Dim oWin As frmProgram = NewAsm("*=$C000" & vbCrLf & vbTab & "RTS")
        Dim szFile As String = Path.Combine(TestFolder, "mycode.p00")
        SaveAs(Sub() Click(oWin.ToolStripMenuItemGenp00), szFile)
        Dim byHead As Byte() = System.Text.Encoding.ASCII.GetBytes("C64File" & vbNullChar & "MYCODE" & New String(vbNullChar, 12))
        Assert.Equal(byHead.Concat({0, &HC0, &H60}.Select(Function(n) CByte(n))), File.ReadAllBytes(szFile))
    End Sub

    <Fact>
    Public Sub GeneratePrgToMemoryFillsRam()
        Dim oWin As frmProgram = NewAsm("*=$C100" & vbCrLf & vbTab & "LDX #7" & vbCrLf & vbTab & "RTS")
        C64PrgGen.My.MyProject.Forms.FrmMain.m_oMemory.Updated = False
        Click(oWin.ToMemoryToolStripMenuItem1)
        Assert.Equal(New Byte() {&HA2, 7, &H60}, C64PrgGen.My.MyProject.Forms.FrmMain.m_oMemory.m_byRAM.Skip(&HC100).Take(3).ToArray())
        Assert.True(C64PrgGen.My.MyProject.Forms.FrmMain.m_oMemory.Updated)
    End Sub

    ''' <summary>The Opcodes sample gives, line by line, the bytes its comments name (the 6502's opcode table).</summary>
    <Fact>
    Public Sub OpcodesSampleMatchesOpcodeTable()
        Dim oWin As frmProgram = NewAsm("")
        Click(oWin.ToolStripMenuItemASM3)
        Dim oExpected As New List(Of Byte)
        For Each szLine As String In oWin.txtProgram.Lines.Where(Function(s) s.Contains(";") AndAlso s.Split(";"c)(0).Trim() <> "")
            ' The immediate lines name the opcode alone ("; $69"); their operand is $32.
            Dim szHex As String = szLine.Split(";"c)(1).Trim().Replace("$", "") & If(szLine.Contains("#$32"), " 32", "")
            oExpected.AddRange(szHex.Split(" "c).Select(Function(s) Convert.ToByte(s, 16)))
        Next
        Click(oWin.ToMemoryToolStripMenuItem1)
        Assert.Equal(oExpected.ToArray(), C64PrgGen.My.MyProject.Forms.FrmMain.m_oMemory.m_byRAM.Skip(&H1000).Take(oExpected.Count).ToArray())
    End Sub

End Class
