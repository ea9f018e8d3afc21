' Adds assembler helpers to the program editor form: a hover tooltip that shows the number or
' variable under the mouse in binary, octal, decimal and hex, a background scan that collects
' name=value lines, emulator launch after assembly, a SYS stub generator and Enter-key
' reformatting. The scan runs on a BackgroundWorker, reads the editor through Invoke and rebuilds
' the shared cVars list under SyncLock, pausing five seconds between passes. FindVariableValue
' reads that list under the same lock, so the tooltip can resolve a name only after a pass has
' seen its definition. Mouse moves reach the tooltip code through txtProgram_MouseMove, which
' picks a handler by m_szProgType. Option Compare Text makes the string equality tests and Select
' Case ranges in this file case-insensitive.
Option Compare Text

Imports System.IO
Imports System.ComponentModel

Partial Public Class frmProgram
    Inherits System.Windows.Forms.Form

    ' Declarations.

    'Variables

    'update tooltip when mouse move over
#Region "Program Tool Tip"
    ''' <summary>
    ''' Cuts the token under the mouse out of the text and builds a five-line tooltip of its type
    ''' and its value in four radixes. Example: for "LDA #$FF" with the mouse on the first F (index
    ''' 6), the backward scan stops at '#', the forward scan runs off the end, and the token "$FF"
    ''' becomes 255, shown as Bin :11111111, Oct :377, Dec :255, Hex :FF.
    ''' </summary>
    Private Sub ProcessASSYMouseMove()

        Dim CharPosition As Point = txtProgram.PointToClient(MousePosition)
        Dim CurrentCharacter As Char = txtProgram.GetCharFromPosition(CharPosition)
        Dim CharIndex As Integer = txtProgram.GetCharIndexFromPosition(CharPosition)
        Dim szTemp As String
        Dim szHexValue As String
        Dim szBinValue As String
        Dim szOctValue As String
        Dim szDecValue As String
        Dim szVarValue As String
        Dim szToolTipString As String
        Dim szType As String
        Dim nValue As Integer
        Dim i As Integer
        Dim j As Integer

        ' Index 0 is the first character; the tooltip is left as it is.
        If CharIndex = 0 Then
            Exit Sub
        End If
        i = CharIndex
        szTemp = ""
        Try
            ' Mid is 1-based, so Mid(text, i, 1) is the character just before 0-based index i. The
            ' loop walks left until a non-token character, leaving the token to start at 1-based i
            ' + 1. $, % and @ are accepted here so the radix prefix stays in the token.
            Do While (i >= 1)
                szTemp = Mid(txtProgram.Text, i, 1)
                Select Case szTemp
                    ' Under Option Compare Text both letter ranges match either case.
                    Case "a" To "z"
                    Case "A" To "Z"
                    Case "0" To "9"
                    Case "$"
                    Case "%"
                    Case "@"
                    Case Else
                        Exit Do
                End Select
                i = i - 1
            Loop

            'Find first numeric
            j = CharIndex + 1
            ' Starts on the character under the mouse and walks right over letters and digits
            ' only. A separator or any other character steps j back, so j ends as the 1-based
            ' position of the token's last character.
            Do Until ((j > txtProgram.Text.Length))
                szTemp = Mid(txtProgram.Text, j, 1)
                Select Case szTemp
                    Case "a" To "z"
                        j += 1
                    Case "A" To "Z"
                        j += 1
                    Case "0" To "9"
                        j += 1
                    Case vbCr, ",", ":", "+", "-", "/", "*", "=", ";", vbCrLf, vbTab
                        j -= 1
                        Exit Do
                    Case Else
                        j -= 1
                        Exit Do
                End Select
            Loop

            ' Takes the j - i characters from i + 1 through j. When the scan ran off the end, j is
            ' one past the text and Mid clips the length.
            szTemp = Trim(Mid(txtProgram.Text, i + 1, j - i))
            Trace.WriteLine(szTemp)

            szVarValue = szTemp
            szHexValue = "---"
            szBinValue = "---"
            szOctValue = "---"
            szDecValue = "---"
            nValue = 0

            ' A blank token leaves the previous tooltip and m_szLastToolTip untouched.
            If Trim(szTemp) = "" Then Exit Sub

            szType = ""
            ' The first character picks the radix: $ hex, % binary, @ octal, a digit decimal,
            ' anything else a variable name. The source spelling is shown for the radix the value
            ' was written in, and Convert.ToString gives the other three.
            Select Case szTemp(0)
                Case "$"
                    szTemp = szTemp.Replace("$", "")
                    ' Replace removes every $, not only the prefix. A digit that is invalid for
                    ' the radix throws FormatException, which clears the current tooltip and
                    ' exits.
                    nValue = Convert.ToInt32(szTemp, 16)
                    szBinValue = "Bin :" & Convert.ToString(nValue, 2)
                    szOctValue = "Oct :" & Convert.ToString(nValue, 8)
                    szDecValue = "Dec :" & Convert.ToString(nValue, 10)
                    szHexValue = "Hex :" & szTemp
                    szType = "Value"
                Case "%"
                    szTemp = szTemp.Replace("%", "")
                    nValue = Convert.ToInt32(szTemp, 2)
                    szBinValue = "Bin :" & szTemp
                    szOctValue = "Oct :" & Convert.ToString(nValue, 8)
                    szDecValue = "Dec :" & Convert.ToString(nValue, 10)
                    szHexValue = "Hex :" & Convert.ToString(nValue, 16)
                    szType = "Value"
                Case "@"
                    szTemp = szTemp.Replace("@", "")
                    nValue = Convert.ToInt32(szTemp, 8)
                    szBinValue = "Bin :" & Convert.ToString(nValue, 2)
                    szOctValue = "Oct :" & szTemp
                    szDecValue = "Dec :" & Convert.ToString(nValue, 10)
                    szHexValue = "Hex :" & Convert.ToString(nValue, 16)
                    szType = "Value"
                Case "0" To "9"
                    nValue = Convert.ToInt32(szTemp, 10)
                    szBinValue = "Bin :" & Convert.ToString(nValue, 2)
                    szOctValue = "Oct :" & Convert.ToString(nValue, 8)
                    szDecValue = "Dec :" & szTemp
                    szHexValue = "Hex :" & Convert.ToString(nValue, 16)
                    szType = "Value"
                ' A name is looked up in cVars, and its stored value is converted by the same
                ' prefix rules. ScanForVariables never stores an empty value, so szVarValue(0) has
                ' a character to test. A value with any other first character leaves all four
                ' fields at "---".
                Case Else
                    szVarValue = ""
                    If (FindVariableValue(szTemp, szVarValue) = True) Then
                        Select Case szVarValue(0)
                            Case "$"
                                szVarValue = szVarValue.Replace("$", "")
                                nValue = Convert.ToInt32(szVarValue, 16)
                                szBinValue = "Bin :" & Convert.ToString(nValue, 2)
                                szOctValue = "Oct :" & Convert.ToString(nValue, 8)
                                szDecValue = "Dec :" & Convert.ToString(nValue, 10)
                                szHexValue = "Hex :" & szVarValue
                                szType = "Value"
                            Case "%"
                                szVarValue = szVarValue.Replace("%", "")
                                nValue = Convert.ToInt32(szVarValue, 2)
                                szBinValue = "Bin :" & szVarValue
                                szOctValue = "Oct :" & Convert.ToString(nValue, 8)
                                szDecValue = "Dec :" & Convert.ToString(nValue, 10)
                                szHexValue = "Hex :" & Convert.ToString(nValue, 16)
                                szType = "Value"
                            Case "@"
                                szVarValue = szVarValue.Replace("@", "")
                                nValue = Convert.ToInt32(szVarValue, 8)
                                szBinValue = "Bin :" & Convert.ToString(nValue, 2)
                                szOctValue = "Oct :" & szVarValue
                                szDecValue = "Dec :" & Convert.ToString(nValue, 10)
                                szHexValue = "Hex :" & Convert.ToString(nValue, 16)
                                szType = "Value"
                            Case "0" To "9"
                                nValue = Convert.ToInt32(szVarValue, 10)
                                szBinValue = "Bin :" & Convert.ToString(nValue, 2)
                                szOctValue = "Oct :" & Convert.ToString(nValue, 8)
                                szDecValue = "Dec :" & szVarValue
                                szHexValue = "Hex :" & Convert.ToString(nValue, 16)
                                szType = "Value"
                        End Select

                    End If

                    ' Overwrites the "Value" set above, so every non-literal token is labelled
                    ' with its name.
                    szType = "Variable : " & szTemp
            End Select
            ' Only an unresolved or non-numeric variable gets here, because each literal branch
            ' either fills all four fields or throws.
            If (szBinValue = "---" And szOctValue = "---" And szHexValue = "---" And szDecValue = "---") Then
                ToolTip1.RemoveAll()
                Exit Sub
            End If

            szToolTipString = szType & vbNewLine & szBinValue & vbNewLine & szOctValue & vbNewLine & szDecValue & vbNewLine & szHexValue
            ' Avoids calling SetToolTip again on every mouse move while the pointer stays on the
            ' same token.
            If (m_szLastToolTip <> szToolTipString) Then
                ToolTip1.SetToolTip(txtProgram, szToolTipString)
                m_szLastToolTip = szToolTipString
            End If

        Catch ex As System.ArgumentException
            ' Conversion errors clear the tooltip and the cache, so the next valid token is always
            ' set again.
            ToolTip1.RemoveAll()
            m_szLastToolTip = ""
            Exit Sub
        Catch ex As System.FormatException
            ToolTip1.RemoveAll()
            m_szLastToolTip = ""
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Picks the hover handler by program type. ASSY and LIB files get the tooltip only when
    ''' cfgShowAssyTooltip is on, and other types get none.
    ''' </summary>
    Private Sub txtProgram_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtProgram.MouseMove
        Select Case m_szProgType
            Case "BASIC"
                ProcessBASICMouseMove()

            Case "ASSY", "LIB"
                If (My.Settings.cfgShowAssyTooltip = True) Then
                    ProcessASSYMouseMove()
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Flips the menu item's check mark on each click.
    ''' </summary>
    Private Sub ReleaseBuildToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReleaseBuildToolStripMenuItem.Click
        If (ReleaseBuildToolStripMenuItem.Checked = True) Then
            ReleaseBuildToolStripMenuItem.Checked = False
        Else
            ReleaseBuildToolStripMenuItem.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread until cancellation is seen at the start of a pass, so stopping can
    ''' wait up to the five-second pause plus one pass. The editor lines are fetched through Invoke
    ''' because the control belongs to the UI thread.
    ''' </summary>
    Private Sub ScanForVariables(ByVal workerLink As System.ComponentModel.BackgroundWorker)
        Dim szLineReturnValue As String
        Dim i As Integer
        Dim szAllLines() As String
        Dim nLoop As Integer
        Dim szVar As String
        Dim szValue As String
        Dim nCommentPos As Integer
        Dim szTemp As String
        Dim szTempArray() As String

        Try
            szLineReturnValue = ""
            i = 0
            ' This loop ends only on cancellation. An exception in a pass is traced, and the next
            ' pass runs after the pause.
            Do
                Try
                Trace.Write("Scanning...")
                If workerLink.CancellationPending = True Then
                    Exit Sub
                End If
                szAllLines = txtProgram.Invoke(New Func(Of String())(Function() txtProgram.Lines()))

                szVar = ""
                szValue = ""

                ' The list is cleared and refilled inside one lock, so FindVariableValue never
                ' sees a half-built list; it waits until the pass ends.
                SyncLock cVars
                cVars.Clear()

                ' Example: "COLOR = $D020 ; border" loses its spaces, is cut at ';' to
                ' "COLOR=$D020", and splits into name "COLOR" and value "$D020". Any line with
                ' exactly one '=' counts, "*=$0800" included.
                For nLoop = 0 To szAllLines.GetUpperBound(0)
                    szTemp = Trim(szAllLines(nLoop))
                    szTemp = Replace(szTemp, " ", "")
                    ' Runs after the spaces were removed, so tabs survive as spaces.
                    szTemp = StripTabChars(szTemp)

                    '; in line
                    nCommentPos = InStr(szTemp, ";")
                    If (nCommentPos <> 0) Then
                        szTemp = Trim(Strings.Left(szTemp, nCommentPos - 1))
                    End If

                    If (szTemp <> "") Then
                        ' A line that began with a tab starts with a space here, since Trim strips
                        ' only spaces, so it is skipped. The Trim after a ';' cut removes that
                        ' space, though.
                        If (szTemp(0) <> " ") Then

                            szTempArray = szTemp.Split("=")
                            ' Lines with no '=' or with more than one '=' (three or more parts)
                            ' are ignored.
                            If (szTempArray.GetLength(0) = 2) Then
                                szVar = Trim(szTempArray(0))
                                szValue = Trim(szTempArray(1))

                                ' Drops halves that are empty, such as "LABEL=" or "=5".
                                If ((Trim(szVar) = "") Or (Trim(szValue) = "")) Then
                                Else
                                    cVars.Add(New cAsmVar(szVar, szValue))
                                End If
                            End If
                        End If
                    End If
                Next
                End SyncLock

                szLineReturnValue = String.Format("Finished. Found {0} variables", cVars.Count)
                System.Diagnostics.Trace.WriteLine(szLineReturnValue)
                Catch exPass As Exception
                    Trace.WriteLine(exPass.Message)
                End Try
                ' The pause is outside the lock, so hover lookups are not blocked between passes.
                System.Threading.Thread.Sleep(5000)
            Loop
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Linear search in list order, so for duplicate names the earliest definition wins. Under
    ''' Option Compare Text the name match ignores case. szValue is changed only on a match;
    ''' otherwise the result stays False.
    ''' </summary>
    Private Function FindVariableValue(ByVal szVariable As String, ByRef szValue As String) As Boolean
        Dim result As Boolean = False
        SyncLock cVars
        For Each Var As cAsmVar In cVars
            If (szVariable = Var.GetVarname) Then
                szValue = Var.GetValue
                Return True
            End If
        Next
        End SyncLock

        Return result
    End Function

    ''' <summary>
    ''' Builds a copy with each tab turned into one space and the length kept; "A" &amp; vbTab &amp;
    ''' "B" gives "A B".
    ''' </summary>
    Private Function StripTabChars(ByVal szLine As String) As String
        Dim nLoop As Integer
        Dim sztemp As String = ""

        For nLoop = 0 To Len(szLine) - 1
            If (szLine(nLoop) = vbTab) Then
                sztemp += " "
            Else
                sztemp = sztemp + szLine(nLoop)
            End If
        Next

        Return sztemp
    End Function

    ''' <summary>
    ''' ScanForVariables returns normally only on cancellation. Setting e.Cancel then makes the
    ''' worker report the run as cancelled.
    ''' </summary>
    Private Sub BackgroundActivity_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundLabelScanner.DoWork
        Dim worker As BackgroundWorker = CType(sender, BackgroundWorker)

        ScanForVariables(worker)

        If worker.CancellationPending = True Then
            e.Cancel = True
        End If
    End Sub


#End Region

    Private Sub SIDToolToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SIDToolToolStripMenuItem.Click
        Dim fSidTool As New dlgSIDToolBase
        ' A new modeless dialog opens on each click.
        fSidTool.Show()
    End Sub

#Region "ASSY Generate and auto-load"
    Public Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItemGetAndLoad.Click

        'set prgname to "" to get a dialog
        GenerateAssyPrgAndLoad("")

    End Sub

    ''' <summary>
    ''' Assembles the current program and starts the configured emulator on the produced .prg. The
    ''' selection is saved first and restored on every path after the settings check. The %prg token
    ''' in the parameters is replaced by the path from FormTempAutoDirectoryName; for example
    ''' "-autostart %prg" becomes "-autostart " followed by that path.
    ''' </summary>
    Private Sub GenerateAssyPrgAndLoad(ByVal szFileName As String)
        Dim szEmuPath As String
        Dim szEmuParams As String
        Dim szTempDir As String
        Dim szPrgFullPath As String
        Dim ASM As cAssembler

        SaveSelection()
        szTempDir = My.Settings.cfgTempDir
        szEmuPath = My.Settings.cfgEmuPath
        szEmuParams = My.Settings.cfgEmuParams
        szPrgFullPath = My.Settings.cfgAutoPrg

        ' The two placeholder texts count as unset, and so do empty parameters or an empty .prg
        ' name. Any of these stops the run before assembly, clearing the selection length instead
        ' of restoring the selection.
        If (((szTempDir = "<Enter Temp Directory Name>") Or (szEmuPath = "<Enter Emulator and Path>")) Or ((szEmuParams = "") Or (szPrgFullPath = ""))) Then
            MessageBox.Show("The emulator path settings or .prg temporary directory have not been configured. Check the Config.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            txtProgram.SelectionLength = 0
            Exit Sub
        End If

        ASM = New cAssembler
        ' No emulator on a program that did not assemble.
        If ASM.Assemble("AUTOPRGFILE", "") <> 0 Then
            RestoreSelection(False)
            Exit Sub
        End If

        Try
            szPrgFullPath = FormTempAutoDirectoryName(szTempDir, szPrgFullPath)
            szEmuParams = Replace(szEmuParams, "%prg", szPrgFullPath)

            'call emu
            If (m_ProcessReturnValue Is Nothing) Then
                m_ProcessReturnValue = System.Diagnostics.Process.Start(szEmuPath, szEmuParams)
            Else
                If (My.Settings.cfgKillEmu = True) Then
                    If m_ProcessReturnValue.HasExited = False Then
                        m_ProcessReturnValue.Kill()
                    End If
                End If
                m_ProcessReturnValue = System.Diagnostics.Process.Start(szEmuPath, szEmuParams)
            End If

        Catch objException As System.ComponentModel.Win32Exception
            ' Native error 2 is the Win32 file-not-found code, raised when the emulator executable
            ' path is wrong.
            Select Case objException.NativeErrorCode
                Case 2
                    MessageBox.Show("Check the Emulator File Path!.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                Case Else
                    MessageBox.Show("Unknown exception. " + objException.Message, My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End Select
        End Try

        RestoreSelection(False)
    End Sub

#End Region

#Region "ASSY SYS Generate"
    ''' <summary>
    ''' GetStartAddress returns -4 for a line with no start address, so the first line giving any
    ''' other value wins. With none found the user is asked, and cancelling the dialog adds nothing.
    ''' </summary>
    Public Sub GenerateSYSToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GenerateSYSToolStripMenuItem.Click
        Dim ASM As cAssembler
        Dim nLoadStart As Integer
        Dim nLoop As Integer
        Dim szAllLines() As String

        ASM = New cAssembler
        nLoadStart = -4

        'Get the start address
        szAllLines = txtProgram.Lines()
        For nLoop = 0 To szAllLines.GetUpperBound(0)
            nLoadStart = ASM.GetStartAddress(szAllLines(nLoop))
            If (nLoadStart <> -4) Then
                Exit For
            End If
        Next

        If (nLoadStart = -4) Then
            Dim fSelectAddress As New dlgGetStartAddress
            If (fSelectAddress.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                FormSYSCall(fSelectAddress.m_nLoadAddress)
            End If
        Else
            FormSYSCall(nLoadStart)
        End If


    End Sub

    ''' <summary>
    ''' Prepends to the editor an assembler BYTE line at $0800 that holds the BASIC line named in
    ''' its own comment, "10 SYS (address)". Example: 49152 has five digits, so the length byte is
    ''' 10 + 5 = $0F, and the digits go in as their ASCII codes $34, $39, $31, $35, $32. The return
    ''' value is always an empty string.
    ''' </summary>
    Private Function FormSYSCall(ByVal nAddress As Integer) As String
        Dim sztemp As String = ""
        Dim szLoadAddress As String
        Dim szAddrbytes() As Char
        Dim nLoop As Integer
        Dim bytLen As Byte
        Dim szFileWithInc As String

        szLoadAddress = nAddress.ToString()

        sztemp = "; 10 SYS (" & nAddress.ToString & ")" & vbNewLine
        sztemp += "*=$0800" & vbNewLine
        sztemp += vbNewLine

        sztemp += vbTab + "BYTE" & vbTab + "$00, $"

        bytLen = CByte(10 + szLoadAddress.Length)
        sztemp += bytLen.ToString("X2")


        sztemp += ", $08, $0A, $00, $9E, $20, $28, "
        For nLoop = 1 To szLoadAddress.Length
            sztemp += " $" + Asc(Mid(szLoadAddress, nLoop, 1)).ToString("X2") + ","
        Next

        sztemp += " $29, $00, $00, $00" & vbNewLine

        szFileWithInc = txtProgram.Text
        ' Assigning Text replaces the whole content, with the stub first and a blank line before
        ' the old program.
        txtProgram.Text = sztemp + vbNewLine + szFileWithInc

        Return ""
    End Function

#End Region

#Region "Auto-Indent"
    ''' <summary>
    ''' The Caps Lock indicator is updated on every key for any program type. Reformatting applies
    ''' only to Enter in ASSY or LIB files with cfgAutoIndent on and m_bIgnore off. Any exception
    ''' lets the key through unchanged.
    ''' </summary>
    Private Sub txtProgram_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtProgram.KeyPress
        Dim result As Integer

        ' Show the Caps Lock state.
        FrmMain.ToolStripStatusLabelCaps.Enabled = IsKeyLocked(Keys.Capital)

        Try
            Select Case m_szProgType
                Case "ASSY", "LIB"
                    'escape
                    If (m_bIgnore = True Or My.Settings.cfgAutoIndent = False) Then
                        Exit Sub
                    End If

                    Select Case e.KeyChar
                        Case vbCr
                            Dim nLine As Integer
                            Dim nCol As Integer
                            Dim szReformattedLine As String
                            Dim szDisplayLine As String
                            Dim nResult As Integer

                            ' KeyPress fires before the newline is inserted, so the caret line is
                            ' the one being finished. nLine and nCol are 1-based, which is why the
                            ' line is read at nLine - 1.
                            nLine = txtProgram.GetLineFromCharIndex(txtProgram.SelectionStart()) + 1
                            nCol = txtProgram.SelectionStart - txtProgram.GetFirstCharIndexOfCurrentLine() + 1

                            If (nLine > 0) Then
                                szDisplayLine = txtProgram.Lines(nLine - 1)
                                Trace.WriteLine("Line: " + nLine.ToString() + " Previous line : " + szDisplayLine)

                                ' An empty line gets no reformatting, and Enter works as usual.
                                If (szDisplayLine = "") Then
                                    Exit Sub
                                End If

                                nResult = AnalyseLine(nLine - 1, nCol, szDisplayLine)
                                ' A negative result leaves Enter to the text box. Otherwise the
                                ' key is marked handled, and the box does not insert its own
                                ' newline after UpdateLine has changed the text.
                                If (nResult < 0) Then
                                    e.Handled = False
                                Else
                                    e.Handled = True
                                End If
                            End If

                    End Select

            End Select
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Reformats only when the caret is at the end of the line. Example: for "lda #1" with the
    ''' caret after the 1, nCol is 7 and 7 - 1 equals the length 6. A caret anywhere earlier returns
    ''' -1, as does the "##NOCHANGE##" reply from ReformatLine. Otherwise UpdateLine gets the old
    ''' length and the new text, and the result is 0.
    ''' </summary>
    Private Function AnalyseLine(ByVal nRow As Integer, ByVal nCol As Integer, ByVal szLine As String) As Integer
        Dim szReformattedLine As String

        If (nCol - 1 <> szLine.Length) Then
            Return -1
        End If

        szReformattedLine = ReformatLine(szLine)

        If (szReformattedLine <> "##NOCHANGE##") Then
            UpdateLine(szLine.Length, szReformattedLine)
        Else
            Return -1
        End If

        Return 0
    End Function

#End Region

End Class
