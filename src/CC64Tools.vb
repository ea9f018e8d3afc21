Option Compare Text

''' <summary>
''' Editing tools of the program editor: renumbering and reformatting BASIC, pBASIC and assembler
''' text. The methods taking szLines() change the array in place; the callers put it back into
''' the text box. Case options (CaseOpts of the tidy dialogs): 0 = no change, 1 = upper case,
''' 2 = lower case.
''' </summary>
Public Class CC64Tools

    Private m_txtProgram As TextBox

    ''' <summary>The keywords line numbers follow.</summary>
    Private ReadOnly m_szJumpWords() As String = {"GOTO", "GOSUB", "THEN", "RUN", "LIST"}

    ''' <summary>The first words that open and close a pBASIC block.</summary>
    Private ReadOnly m_szBlockStarts() As String = {"for", "while", "repeat", "defproc"}
    Private ReadOnly m_szBlockEnds() As String = {"next", "endif", "wend", "until", "endproc"}

    Public Sub New(ByVal oText As TextBox)
        m_txtProgram = oText
    End Sub

    ''' <summary>
    ''' Removes the empty or blank lines at the end of the text box, which the tokeniser would
    ''' report as blank lines. The text is left alone when there are none.
    ''' </summary>
    Public Sub RemoveTrailingBlankLines()
        Dim szLines() As String = m_txtProgram.Lines
        Dim nCount As Integer = szLines.Length

        While nCount > 0 AndAlso szLines(nCount - 1).Trim() = ""
            nCount -= 1
        End While
        If nCount < szLines.Length Then m_txtProgram.Text = String.Join(vbCrLf, szLines, 0, nCount)
    End Sub

    ''' <summary>The digits a line starts with (after any spaces), or "" for a line with no number.</summary>
    Private Function LeadingNumber(ByVal szLine As String) As String
        Dim szText As String = szLine.TrimStart()
        Dim n As Integer = 0

        While n < szText.Length AndAlso Char.IsDigit(szText(n))
            n += 1
        End While
        Return szText.Substring(0, n)
    End Function

    ''' <summary>
    ''' Numbers the lines from nStartLine by nIncrement and changes every GOTO, GOSUB, THEN,
    ''' ON..GOTO/GOSUB list, RUN and LIST target to the new number of its line. Strings and REMs
    ''' are left as they are, and so is a target that no line has.
    ''' </summary>
    Public Sub Renumber(ByVal nStartLine As Integer, ByVal nIncrement As Integer, ByVal szLines() As String)
        Dim oNewNumbers As New Dictionary(Of Long, String)
        Dim nLine As Long = nStartLine
        Dim szNumber As String
        Dim i, nPos As Integer

        For i = 0 To szLines.GetUpperBound(0)
            szNumber = LeadingNumber(szLines(i))
            If szNumber <> "" Then
                oNewNumbers(CLng(szNumber)) = CStr(nLine)
                nLine += nIncrement
            End If
        Next

        For i = 0 To szLines.GetUpperBound(0)
            szNumber = LeadingNumber(szLines(i))
            If szNumber <> "" Then
                nPos = szLines(i).IndexOf(szNumber) + szNumber.Length
                szLines(i) = szLines(i).Substring(0, nPos - szNumber.Length) & oNewNumbers(CLng(szNumber)) &
                    RenumberTargets(szLines(i).Substring(nPos), oNewNumbers)
            End If
        Next
    End Sub

    ''' <summary>The statements of a line with their jump targets renumbered.</summary>
    Private Function RenumberTargets(ByVal szText As String, ByVal oNewNumbers As Dictionary(Of Long, String)) As String
        Dim szResult As New System.Text.StringBuilder
        Dim bQuote As Boolean = False
        Dim n As Integer = 0
        Dim nStart As Integer

        While n < szText.Length
            If szText(n) = """" Then bQuote = Not bQuote
            If Not bQuote Then
                If Mid(szText, n + 1, 3) = "REM" Then Exit While

                For Each szWord As String In m_szJumpWords
                    If Mid(szText, n + 1, szWord.Length) = szWord Then
                        szResult.Append(szText, n, szWord.Length)
                        n += szWord.Length
                        ' The targets: one number, or a list (ON..GOTO) or range (LIST) of them
                        Do
                            While n < szText.Length AndAlso (szText(n) = " " Or Char.IsDigit(szText(n)))
                                If szText(n) = " " Then
                                    szResult.Append(" ")
                                    n += 1
                                Else
                                    nStart = n
                                    While n < szText.Length AndAlso Char.IsDigit(szText(n))
                                        n += 1
                                    End While
                                    Dim nOld As Long = CLng(szText.Substring(nStart, n - nStart))
                                    If oNewNumbers.ContainsKey(nOld) Then
                                        szResult.Append(oNewNumbers(nOld))
                                    Else
                                        szResult.Append(szText, nStart, n - nStart)
                                    End If
                                End If
                            End While
                            If n >= szText.Length OrElse (szText(n) <> "," And szText(n) <> "-") Then Exit Do
                            szResult.Append(szText(n))
                            n += 1
                        Loop
                        Continue While
                    End If
                Next
            End If
            szResult.Append(szText(n))
            n += 1
        End While

        Return szResult.ToString() & szText.Substring(n)
    End Function

    Public Function TidyAssyCodeRemoveBlankLines(ByVal szLines() As String) As String
        Return String.Join(vbCrLf, szLines.Where(Function(szLine) szLine.Trim() <> ""))
    End Function
    Public Sub TidyCodeAdjustColumnWidth(ByVal szLines() As String, ByVal nColumnWidth As Integer)
        ' Label, instruction and operand each fill a column nColumnWidth wide (at least one space
        ' follows a longer one), then the comment. Blank, comment-only and *= lines stay as they are.
        Dim Column = Function(szField As String) If(szField.Length < nColumnWidth, szField.PadRight(nColumnWidth), szField & " ")
        For nIdx As Integer = 0 To szLines.GetUpperBound(0)
            Dim szRest As String = cAssembler.StripComment(szLines(nIdx)).TrimEnd()
            Dim szComment As String = szLines(nIdx).Substring(cAssembler.StripComment(szLines(nIdx)).Length).Trim()
            If szRest.Trim() <> "" And Not szRest.Contains("*=") Then
                Dim szLabel As String = If(Char.IsWhiteSpace(szRest(0)), "", cAssembler.NextWord(szRest))
                Dim szInstruction As String = cAssembler.NextWord(szRest)
                szLines(nIdx) = (Column(szLabel) & Column(szInstruction) & Column(szRest.Trim()) & szComment).TrimEnd()
            End If
        Next
    End Sub

    ''' <summary>The text of the non-blank lines, one a line.</summary>
    Public Function TidyCodeRemoveBlankLines(ByVal szLines() As String) As String
        Return String.Join(vbCrLf, szLines.Where(Function(szLine) szLine.Trim() <> ""))
    End Function

    ''' <summary>Puts a space between a line number and the statement it runs into: 10GOTO100 gives 10 GOTO100.</summary>
    Public Sub TidyCodeInsertSpace(ByVal szLines() As String)
        Dim szNumber As String
        Dim nPos As Integer

        For i As Integer = 0 To szLines.GetUpperBound(0)
            szNumber = LeadingNumber(szLines(i))
            If szNumber <> "" Then
                nPos = szLines(i).IndexOf(szNumber) + szNumber.Length
                If nPos < szLines(i).Length AndAlso szLines(i)(nPos) <> " " Then szLines(i) = szLines(i).Insert(nPos, " ")
            End If
        Next
    End Sub

    ''' <summary>
    ''' Changes the case of BASIC or assembler lines (1 upper, 2 lower) outside strings and
    ''' comments. A line that starts with a number is BASIC (strings in "", REM comments), any other
    ''' assembler (strings in "" or '', ; comments). Lines starting with "!" are comments and stay.
    ''' </summary>
    Public Sub TidyCodeWithOpts(ByVal szLines() As String, ByVal nCaseOpts As Integer)
        For i As Integer = 0 To szLines.GetUpperBound(0)
            If Not szLines(i).TrimStart().StartsWith("!") Then
                szLines(i) = ChangeCase(szLines(i), nCaseOpts, LeadingNumber(szLines(i)) <> "")
            End If
        Next
    End Sub

    ''' <summary>One line in the case of nCaseOpts, its strings and comments kept.</summary>
    Private Function ChangeCase(ByVal szLine As String, ByVal nCaseOpts As Integer, ByVal bBasic As Boolean) As String
        Dim szCased As String = If(nCaseOpts = 1, szLine.ToUpper(), If(nCaseOpts = 2, szLine.ToLower(), szLine))
        Dim szResult As New System.Text.StringBuilder
        Dim chQuote As Char = Nothing
        Dim n As Integer

        For n = 0 To szLine.Length - 1
            If chQuote <> Nothing Then
                If szLine(n) = chQuote Then chQuote = Nothing
                szResult.Append(szLine(n))
            ElseIf szLine(n) = """" Or (szLine(n) = "'" And Not bBasic) Then
                chQuote = szLine(n)
                szResult.Append(szLine(n))
            ElseIf bBasic And Mid(szLine, n + 1, 3) = "REM" Then
                ' The keyword takes the case, its text stays
                szResult.Append(szCased, n, 3)
                n += 3
                Exit For
            ElseIf szLine(n) = ";" And Not bBasic Then
                Exit For
            Else
                szResult.Append(szCased(n))
            End If
        Next

        Return szResult.ToString() & szLine.Substring(n)
    End Function

    ''' <summary>
    ''' The pBASIC text with its blocks (for/next, if..then/else/endif, while/wend, repeat/until,
    ''' defproc/endproc) indented by nColumnWidth spaces a level, and its case changed by
    ''' nCaseOpts.
    ''' </summary>
    Public Function TidyPBASICCodeAdjustWidth(ByVal szLines() As String, ByVal nColumnWidth As Integer, ByVal nCaseOpts As Integer) As String
        Dim szResult(szLines.GetUpperBound(0)) As String
        Dim nLevel As Integer = 0
        Dim szLine, szWords() As String

        For i As Integer = 0 To szLines.GetUpperBound(0)
            szLine = szLines(i).Trim()
            szWords = szLine.Split(" "c)

            If m_szBlockEnds.Contains(szWords(0), StringComparer.OrdinalIgnoreCase) And nLevel > 0 Then nLevel -= 1
            If szWords(0) = "else" And nLevel > 0 Then
                szResult(i) = Space((nLevel - 1) * nColumnWidth)
            ElseIf szLine <> "" Then
                szResult(i) = Space(nLevel * nColumnWidth)
            End If
            szResult(i) &= ChangeCase(szLine, nCaseOpts, True)

            If m_szBlockStarts.Contains(szWords(0), StringComparer.OrdinalIgnoreCase) Or
                (szWords(0) = "if" And szWords(szWords.Length - 1) = "then") Then nLevel += 1
        Next

        Return String.Join(vbCrLf, szResult)
    End Function

End Class
