Option Compare Text

Imports System.IO
Imports System.Runtime.InteropServices

Partial Public Class frmProgram
    Inherits System.Windows.Forms.Form

    'Program.vb Functions

    'Step 1 Functions


    ''' <summary>
    ''' Derives the next line number from the last two numbered lines. For 10 and 20, nInc is 10 and
    ''' nNextLineNumber is 30. nInc is written before its range test, so it can change even when
    ''' False is returned; nNextLineNumber changes only on True.
    ''' </summary>
    Function GetNextLineNumberAndIncrement(ByRef nNextLineNumber As Integer, ByRef nInc As Integer) As Boolean
        'Returns true/false, and sets the calling function's reference variables
        'for nNextLineNumber and nInc

        Dim nHighLine As Integer
        Dim nLowLine As Integer
        Dim i As Integer
        Dim nLines As Integer
        Dim szLines As String()

        szLines = txtProgram.Lines
        i = 1
        nLines = txtProgram.Lines.GetUpperBound(0) + 1

        If nLines < 2 Then
            'Only 1 line, therefore no relationship in line numbers
            Return False

        End If
        ' Lines ends with an empty element when the text ends in a newline. Stepping back one more
        ' uses the last real line.
        If szLines(nLines - 1) = "" Then
            i = i + 1
        End If

        ' Val reads only the leading number and gives 0 when the line doesn't start with one,
        ' which the test rejects.
        nHighLine = Val(szLines(nLines - i))
        If nHighLine <= 0 Then
            'High line is the last true line
            Return False
        End If

        If nLines - i - 1 < 0 Then
            'No line before the last true line
            Return False
        End If

        nLowLine = Val(szLines(nLines - i - 1))
        If nLowLine <= 0 Then
            'Low line is the next line back
            Return False
        End If

        nInc = nHighLine - nLowLine
        If nInc < 0 Or nInc = 0 Or nInc > 100 Then
            'any certainly over 100 is seen as unworthy of an increment result
            Return False
        End If
        'Now update caller's variable with the calulated new line number
        nNextLineNumber = nHighLine + nInc

        Return True
    End Function

    Private Function FindFirstData() As Integer
        'Find the first data statement that is not rem'd out before 'data'
        Dim szLines As String()
        Dim nLineCnt As Integer
        Dim i As Integer
        Dim nResult As Integer

        szLines = txtProgram.Lines

        For nLineCnt = 0 To szLines.GetUpperBound(0)
            ' A "rem" starting within the first 10 characters counts as commenting out the line.
            ' "data" must also start within the first 6 characters.
            i = InStr(szLines(nLineCnt), "rem", CompareMethod.Text)
            If i = 0 Or i > 10 Then
                'Not rem'd out
                nResult = nLineCnt
                If (InStr(szLines(nLineCnt), "data", CompareMethod.Text) > 0 And (InStr(szLines(nLineCnt), "data", CompareMethod.Text) < 7)) Then
                    nResult = nLineCnt
                    Return nResult

                End If
            End If
        Next

        Return -1
    End Function
    Private Function FindNextData(ByVal nStartIndex As Integer) As Integer
        'Find the next data statement that is not rem'd out before 'data'
        Dim szLines As String()
        Dim nLineCnt As Integer
        Dim i As Integer
        Dim nResult As Integer

        szLines = txtProgram.Lines

        ' Unlike FindFirstData, "data" may appear anywhere in the line. Returns -1 when no line
        ' from nStartIndex on qualifies.
        For nLineCnt = nStartIndex To szLines.GetUpperBound(0)
            i = InStr(szLines(nLineCnt), "rem", CompareMethod.Text)
            If i = 0 Or i > 10 Then
                'Not rem'd out
                If (InStr(szLines(nLineCnt), "data", CompareMethod.Text) > 0) Then
                    nResult = nLineCnt
                    Return nResult
                End If
            End If
        Next

        Return -1
    End Function
    Private Function GetByteData(ByVal nLine As Integer) As chardata
        Dim nDataPos As Integer
        Dim bValid As Boolean
        Dim szData As String
        Dim n As Integer
        Dim szLines As String()

        Dim byNewByteData As New chardata

        n = 0
        byNewByteData.nCount = 0

        szLines = txtProgram.Lines
        szData = szLines(nLine)
        'find position of data data as used to know where to start
        nDataPos = InStr(szData, "data", CompareMethod.Text) + 2

        ' InStr is 1-based but szData() is 0-based, so InStr + 2 is the index of the last "a" of
        ' "data". For "10 data 1,2" InStr gives 4, nDataPos is 6, szData(7) is a space, and
        ' parsing starts at index 8, the "1". The line needs at least one character after "data".
        If szData(nDataPos + 1) = " " Then
            nDataPos = nDataPos + 2
        Else
            nDataPos = nDataPos + 1
        End If

        bValid = True
        Dim bNext As Boolean
        Dim szTmp As String = ""
        bNext = True

        ' Digits build szTmp. A comma stores the value and starts the next one, and spaces are
        ' skipped. A colon stores the value and ends the list, so any statement after it is
        ' ignored. Any other character marks the whole line invalid.
        Do While bNext = True
            Select Case szData(nDataPos)

                Case ","c
                    Dim objVal As Object

                    objVal = Val(szTmp)
                    If objVal < 0 Or objVal > 255 Then
                        bValid = False
                        Exit Do
                    End If
                    ' Val returns a Double held as Object, so the range test and the store into
                    ' the Byte array are late-bound. An empty value, as in "1,,2", gives Val("") =
                    ' 0 and stores a zero byte.
                    byNewByteData.byData(n) = objVal
                    n += 1
                    byNewByteData.nCount = n
                    szTmp = ""
                Case " "c
                Case ":"c
                    Dim objVal As Object

                    objVal = Val(szTmp)
                    If objVal < 0 Or objVal > 255 Then
                        bValid = False
                        Exit Do
                    End If
                    byNewByteData.byData(n) = objVal
                    n += 1
                    byNewByteData.nCount = n
                    bNext = False
                    Exit Do
                Case Else
                    If IsNumeric(szData(nDataPos)) Then
                        szTmp = szTmp & (szData(nDataPos))
                    Else
                        bValid = False
                        Exit Do
                    End If
            End Select

            nDataPos = nDataPos + 1

            ' This runs after the increment, so the final character has already been handled. The
            ' pending value is then stored as the last byte of the line.
            If nDataPos >= Len(szData) Then
                Dim objVal As Object

                'If there was no ":" found before end of line, then OK, assume end of line
                objVal = Val(szTmp)
                If objVal < 0 Or objVal > 255 Then
                    bValid = False
                    Exit Do
                End If
                byNewByteData.byData(n) = objVal
                n += 1
                byNewByteData.nCount = n
                Exit Do
            End If


        Loop

        byNewByteData.bValid = bValid

        Return byNewByteData

    End Function
    Private Function GetByteDataFromListing(ByVal szFilename As String, ByVal nBytes As Integer, ByVal nLineNumber As Integer) As Boolean
        Dim szTmp As String
        Dim nCnt As Integer
        Dim nReadBytesMax As Integer
        Dim nLineCnt As Integer
        Dim nDataLine As Integer
        Dim bLineNumberValid As Boolean
        Dim szLines As String()
        Dim nPos As Integer
        Dim szErr As String
        Dim szDataTmp As String
        Dim byNewByteData As chardata
        Dim nCharCnt As Integer


        'setup variables 
        nCnt = 0
        szLines = txtProgram.Lines
        bLineNumberValid = False
        nCharCnt = 1

        ' -1 means start at the first DATA line.
        If nLineNumber = -1 Then
            'get the first data statement
            nDataLine = FindFirstData()
        Else
            'Find the given start line in the listing
            For nLineCnt = 0 To szLines.GetUpperBound(0)
                ' The first line whose text begins with these digits decides. If it has no "data"
                ' within the first 5 characters, the call fails without looking further.
                If InStr(szLines(nLineCnt), CStr(nLineNumber), CompareMethod.Text) = 1 Then
                    If InStr(szLines(nLineCnt), "data", CompareMethod.Text) > 0 And InStr(szLines(nLineCnt), "data", CompareMethod.Text) < 6 Then
                        bLineNumberValid = True
                        nDataLine = nLineCnt
                        Exit For

                    Else
                        'Error condition, Invalid start line
                        MessageBox.Show("Not a valid start line, or invalid data.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Return False

                    End If
                End If
            Next
            If bLineNumberValid = False Then
                MessageBox.Show("Not a valid start line, or invalid data.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Return False
            End If
        End If
        If nDataLine = -1 Then
            'No data found
            MessageBox.Show("No DATA statements found.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False
        End If

        If nBytes = -1 Then
            ' -1 means no requested count; reading is capped at 100000 bytes.
            nReadBytesMax = 100000
        Else
            nReadBytesMax = nBytes
        End If

        ' m_nByteBufferLen stays 0 until the loop finishes, so every early return leaves it 0 even
        ' though m_byByteBuffer may already hold bytes.
        m_nByteBufferLen = 0
        Do Until nDataLine = -1
            'start reading the data until no data or it reaches the amount of bytes

            byNewByteData = GetByteData(nDataLine)
            If byNewByteData.bValid = True Then
                'Copy data to file buffer
                For nPos = 0 To byNewByteData.nCount - 1
                    m_byByteBuffer(nCnt) = byNewByteData.byData(nPos)
                    nCnt = nCnt + 1
                    ' Reaching the limit stops mid-line, so the rest of that DATA line and later
                    ' lines are not read.
                    If nCnt = nReadBytesMax Then
                        Exit Do
                    End If
                Next
            Else
                'Setup to the error message
                szErr = ""
                szDataTmp = szLines(nDataLine)
                nLineCnt = 0
                ' Collects the leading digits of the bad line for the message. A line that doesn't
                ' start with a digit gives an empty number.
                While IsNumeric(szDataTmp(nLineCnt))
                    'get the line number of the invalid line
                    szErr = szErr & szDataTmp(nLineCnt)
                    nLineCnt += 1
                End While
                szTmp = "Not valid data on line " & szErr
                MessageBox.Show(szTmp, My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)

                Return False
            End If

            'find if there any more data left
            nDataLine = FindNextData(nDataLine + 1)
        Loop
        'Ready for write file step
        m_nByteBufferLen = nCnt

        ' nBytes is a maximum, so fewer bytes are kept if the user clicks OK. Cancel returns
        ' False, but m_nByteBufferLen is already set.
        If nBytes <> -1 AndAlso nCnt < nReadBytesMax Then
            'Check if enough data found - Note: This assumes #BYTES is the maximum size
            If MessageBox.Show("There wasn't enough DATA to write the requested number of bytes." & vbCrLf & "Click 'OK' to use what was extracted or 'Cancel' to quit.", My.Settings.cfgAppName, MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
                Return True
            Else
                Return False
            End If
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Same parsing rules as GetByteData, filling a CSpriteData instead. A change to one parser
    ''' belongs in the other too.
    ''' </summary>
    Private Function GetSpriteData(ByVal nLine As Integer) As CSpriteData
        Dim nDataPos As Integer
        Dim bValid As Boolean
        Dim szData As String
        Dim n As Integer
        Dim szLines As String()

        Dim bySNewByteData As New CSpriteData
        n = 0
        bySNewByteData.nCount = 0

        szLines = txtProgram.Lines
        szData = szLines(nLine)
        'find position of data data as used to know where to start
        nDataPos = InStr(szData, "data", CompareMethod.Text) + 2

        If szData(nDataPos + 1) = " " Then
            nDataPos = nDataPos + 2
        Else
            nDataPos = nDataPos + 1
        End If

        bValid = True
        Dim bNext As Boolean
        Dim szTmp As String = ""
        bNext = True

        Do While bNext = True
            Select Case szData(nDataPos)

                Case ","c
                    Dim objVal As Object

                    objVal = Val(szTmp)
                    If objVal < 0 Or objVal > 255 Then
                        bValid = False
                        Exit Do
                    End If
                    bySNewByteData.byData(n) = objVal
                    n += 1
                    bySNewByteData.nCount = n
                    szTmp = ""
                Case " "c
                Case ":"c
                    Dim objVal As Object

                    objVal = Val(szTmp)
                    If objVal < 0 Or objVal > 255 Then
                        bValid = False
                        Exit Do
                    End If
                    bySNewByteData.byData(n) = objVal
                    n += 1
                    bySNewByteData.nCount = n
                    bNext = False
                    Exit Do
                Case Else
                    If IsNumeric(szData(nDataPos)) Then
                        szTmp = szTmp & (szData(nDataPos))
                    Else
                        bValid = False
                        Exit Do
                    End If
            End Select

            nDataPos = nDataPos + 1

            If nDataPos >= Len(szData) Then
                Dim objVal As Object

                'If there was no ":" found before end of line, then OK, assume end of line

                objVal = Val(szTmp)
                If objVal < 0 Or objVal > 255 Then
                    bValid = False
                    Exit Do
                End If
                bySNewByteData.byData(n) = objVal
                n += 1
                bySNewByteData.nCount = n
                Exit Do
            End If


        Loop

        bySNewByteData.bValid = bValid

        Return bySNewByteData

    End Function
    Private Function validFORTONEXT() As String
        'Validates the program code by counting its FOR, TO and NEXT statements
        'Returns "OK", or the last line that holds one of them
        Dim szLines As String()
        Dim szText As String
        Dim nFor As Integer
        Dim nNext As Integer
        Dim nTo As Integer

        szLines = txtProgram.Lines

        nFor = 0
        nNext = 0
        nTo = 0

        Dim szReturn As String = ""
        ' The loop runs to the end of Lines; with a trailing newline the last element is the
        ' empty string. FOR is counted at most once per line.
        For nLineCnt = 0 To szLines.GetUpperBound(0)
            Dim i As Integer
            Dim j As Integer

            szText = StripQuotesAndREM(szLines(nLineCnt))

            'if to be thorogh, then check to see if 'FOR' keywork is used more than once on line, however; can save this for later
            If InStr(szText, "FOR", CompareMethod.Text) > 0 Then
                szReturn = szLines(nLineCnt)
                nFor = nFor + 1
            End If

            'find TO statements that are not part of a GOTO statement
            j = 0
            i = 0
            j = InStr(szText, "TO", CompareMethod.Text)
            i = InStr(szText, "GOTO", CompareMethod.Text)
            If j > 1 AndAlso Mid$(szText, j - 1, 4) = "STOP" Then j = InStr(j + 2, szText, "TO", CompareMethod.Text)
            ' Only the first TO on a line outside a STOP is checked. Mid$ takes four characters starting two
            ' before it, so a TO inside GOTO reads back as "GOTO". Under Option Compare Text that
            ' test ignores case.
            If j > 0 Then
                'We found a TO statement
                'C64 search as =IF(ISERROR(MID(G2,H2-2,4)),"TO",IF(MID(G2,H2-2,4)="GOTO","GOTO","TO"))
                If Mid$(szText, j - 2, 4) <> "GOTO" Then
                    'If To is not using a GOTO statement, then add a TO statement to count
                    szReturn = szLines(nLineCnt)
                    nTo = nTo + 1
                End If
            End If

            Do While InStr(szText, "NEXT", CompareMethod.Text) > 0

                ' j is InStr's 1-based position of the "N", so as a 0-based index into szText it
                ' points at the "E". Each pass counts one NEXT plus one per comma up to the next
                ' colon. It then keeps the text from index j on, which drops at least the "N", so
                ' the loop ends. "NEXT I,J" counts 2 and "NEXT:NEXT" counts 2.
                j = InStr(szText, "NEXT", CompareMethod.Text)
                nNext = nNext + 1
                Do While j < Len(szText)
                    If szText(j) = ":" Then
                        Exit Do
                    End If
                    If szText(j) = "," Then
                        'A NEXT statement can close several loops, separated by commas
                        nNext = nNext + 1
                    End If
                    j = j + 1
                Loop
                szText = Strings.Right(szText, Len(szText) - j)
            Loop

        Next
        ' All three totals must match. szReturn is set only by FOR lines and counted TO lines,
        ' never by NEXT, and it stays empty if neither occurs.
        If nFor = nTo And nFor = nNext Then
            Return "OK"
        Else
            Return szReturn
        End If
    End Function
    Private Function validREADDATA() As String

        Dim szLines As String()
        Dim szText As String
        Dim nData As Integer
        Dim nRead As Integer

        szLines = txtProgram.Lines
        nRead = 0
        nData = 0

        Dim szReturn As String = ""
        For nLineCnt = 0 To szLines.GetUpperBound(0)

            szText = StripQuotesAndREM(szLines(nLineCnt))

            If InStr(szText, "READ", CompareMethod.Text) > 0 Then
                szReturn = szLines(nLineCnt)
                nRead = nRead + 1
            End If

            If InStr(szText, "DATA", CompareMethod.Text) > 0 Then
                szReturn = szLines(nLineCnt)
                nData = nData + 1
            End If

        Next
        ' Counts are not compared. Only READ with no DATA anywhere fails, and then the last READ
        ' or DATA line is returned.
        If nRead > 0 And nData = 0 Then
            Return szReturn
        Else
            Return "OK"
        End If

    End Function
    Private Function validGOSUBRETURN() As String

        Dim szLines As String()
        Dim szText As String
        Dim nReturn As Integer
        Dim nGOSUB As Integer

        szLines = txtProgram.Lines
        nGOSUB = 0
        nReturn = 0

        Dim szReturn As String = ""
        For nLineCnt = 0 To szLines.GetUpperBound(0)

            szText = StripQuotesAndREM(szLines(nLineCnt))

            If InStr(szText, "GOSUB", CompareMethod.Text) > 0 Then
                szReturn = szLines(nLineCnt)
                nGOSUB = nGOSUB + 1
            End If

            If InStr(szText, "RETURN", CompareMethod.Text) > 0 Then
                szReturn = szLines(nLineCnt)
                nReturn = nReturn + 1
            End If

        Next
        If nReturn >= 0 And nGOSUB >= 0 Then
            Return "OK"
        Else
            'Reserved for possible future warning
            Return szReturn
        End If
    End Function
    Private Function StripQuotesAndREM(ByVal szLine) As String
        'Using szLine is an object so we can take a string or char for szLine
        Dim nPos As Integer
        Dim nPos2 As Integer
        Dim szStmt As String
        szStmt = Trim(szLine)

        'look for any quotes on line
        nPos = InStr(szStmt, """")
        If nPos > 0 Then
            'Find end of quote and strip
            nPos2 = InStr(nPos + 1, szStmt, """")
            ' Only the first quoted string is removed: the opening quote stays and everything
            ' through the closing quote goes. 10 PRINT "A TO B":NEXT becomes 10 PRINT ":NEXT, so
            ' keywords inside the string are not counted.
            szStmt = Strings.Left(szStmt, nPos) & Strings.Right(szStmt, Len(szStmt) - nPos2)
        End If

        'Make sure these words don't occur elsewhere in string like GOSUB, FOR, TO, NEXT       
        nPos = InStr(szStmt, "rem")
        If nPos > 0 Then
            'Strip the remark
            szStmt = Strings.Left(szStmt, nPos - 1)
        End If
        nPos = InStr(szStmt, "!")
        ' A leading "!" comments out the whole line, so Left with length 0 leaves an empty
        ' statement.
        If nPos = 1 Then
            'Check for "!" one character of multiline comment
            szStmt = Strings.Left(szStmt, nPos - 1)
        End If

        Return szStmt

    End Function
    Private Function BuildUserToolsMenu(ByVal whichMenu As ToolStripMenuItem) As Integer

        Dim msi As ToolStripMenuItem
        ' Rebuilds the dropdown from cfgTools and returns the tool count. Clearing first keeps
        ' repeat calls from duplicating items. Reload replaces in-memory settings with the saved
        ' ones.
        whichMenu.DropDownItems.Clear()

        'load up any default if there are any available
        My.Settings.Reload()

        'Load a submenu item for each tool from list
        For i = 0 To My.Settings.cfgTools.Count - 1
            msi = New ToolStripMenuItem(My.Settings.cfgTools.Item(i))
            ' The Tag holds the tool name, which RunUserTools matches against cfgTools to get the
            ' index into cfgExes and cfgParams. The three lists must stay in step.
            msi.Tag = My.Settings.cfgTools.Item(i)
            whichMenu.DropDownItems.Add(msi)

            'run the tool when the item is clicked
            AddHandler msi.Click, AddressOf RunUserTools
        Next
        Return My.Settings.cfgTools.Count

    End Function

    Private Sub CreateComments()

        'Turns the selected lines into comments
        Dim nAmtScrolled As Object
        Dim nSelStart As Integer
        Dim nSelEnd As Integer
        Dim nLine As Integer
        Dim szLines As String()
        Dim nRemCntr As Integer
        Dim nCommentCntr As Integer
        Dim szLine As String

        ' Rewriting Text below moves the scroll position, so it is read first and posted back
        ' afterwards.
        nAmtScrolled = Constants.GetScrollPos(txtProgram.Handle, 1)
        If Constants.SetScrollPos(txtProgram.Handle, 1, nAmtScrolled, True) <> -1 Then
            ' 4 + 65536 * n puts 4 in the low word and n in the high word of the message
            ' parameter. For n = 3 that is 196612.
            Constants.PostMessageA(txtProgram.Handle, 277, 4 + 65536 * nAmtScrolled, 0)
        Else
            MsgBox("Can't set info (Err: " & Marshal.GetLastWin32Error() & ")")
        End If

        nSelStart = txtProgram.GetLineFromCharIndex(txtProgram.SelectionStart)
        ' The end is the line holding the character just past the selection, so a selection ending
        ' at the start of a line includes that line.
        nSelEnd = txtProgram.GetLineFromCharIndex(txtProgram.SelectionStart + txtProgram.SelectionLength)

        szLines = txtProgram.Lines
        nRemCntr = 0
        nCommentCntr = 0

        If Trim(txtProgram.Text) = "" Then
            Exit Sub
        End If

        For nLine = nSelStart To nSelEnd

            'Get the current line without spaces
            szLine = Trim(szLines(nLine))

            If szLine = "" Then
                'Ignore blank data
            Else
                'Convert or else add comment
                If My.Settings.cfgSmartComment Then
                    'Lots of work
                    If IsNumeric(szLine(0)) Then
                        Dim nCnt As Integer

                        nCnt = 0
                        ' Counts the leading digits. "10 PRINT" gives nCnt 2 and becomes "10 REM
                        ' PRINT".
                        If nCnt < Len(szLine) Then
                            Do While nCnt < Len(szLine) AndAlso IsNumeric(szLine(nCnt))
                                nCnt += 1
                            Loop
                        End If
                        'Insert REM after the line number
                        szLine = Strings.Left(szLine, nCnt) & " REM" & Strings.Right(szLine, Len(szLine) - nCnt)
                        nRemCntr += 1
                    ElseIf szLine(0) <> "!" Then
                        'don't comment a line that is already a comment
                        szLine = "!-" & szLines(nLine)
                        nCommentCntr += 1
                    End If
                Else
                    ' The "!-" prefix goes on the untrimmed line, keeping its indentation, while
                    ' the REM path stores the trimmed text.
                    If szLine(0) <> "!" Then
                        'Simple Just add the comment
                        szLine = "!-" & szLines(nLine)
                        nCommentCntr += 1
                    End If
                End If
                szLines(nLine) = szLine
            End If
        Next
        ' Setting Text resets the selection, so m_nSelStart and m_nSelLength are adjusted below to
        ' follow the inserted text. The lines are joined by vbCrLf, as Lines split them.
        txtProgram.Text = String.Join(vbCrLf, szLines)

        If Constants.SetScrollPos(txtProgram.Handle, 1, nAmtScrolled, True) <> -1 Then

            Constants.PostMessageA(txtProgram.Handle, 277, 4 + 65536 * nAmtScrolled, 0)
        Else
            MsgBox("Can't set info (Err: " & Marshal.GetLastWin32Error() & ")")
        End If
        'Adjust selection

        If nCommentCntr > 0 Then
            ' The first prefixed line shifts the selection start, and each further line adds to
            ' its length. Three lines given "!-" move the start by 2 and lengthen it by 4. " REM"
            ' works the same way in steps of 4.
            m_nSelStart = m_nSelStart + 2
            m_nSelLength = m_nSelLength + (2 * (nCommentCntr - 1))
        End If

        If nRemCntr > 0 Then
            m_nSelStart = m_nSelStart + 4
            m_nSelLength = m_nSelLength + (4 * (nRemCntr - 1))
        End If
    End Sub
    Private Sub RemoveComments()

        Dim nAmtScrolled As Object
        Dim nRemCntr As Integer
        Dim nCommentCntr As Integer
        Dim nSelStart As Integer
        Dim nSelEnd As Integer
        Dim nLine As Integer
        Dim szLine As String
        Dim szLines As String()
        Dim nREMPos As Integer

        nAmtScrolled = Constants.GetScrollPos(txtProgram.Handle, 1)
        If Constants.SetScrollPos(txtProgram.Handle, 1, nAmtScrolled, True) <> -1 Then
            Constants.PostMessageA(txtProgram.Handle, 277, 4 + 65536 * nAmtScrolled, 0)
        Else
            MsgBox("Can't set info (Err: " & Marshal.GetLastWin32Error() & ")")
        End If

        nRemCntr = 0
        nCommentCntr = 0

        nSelStart = txtProgram.GetLineFromCharIndex(txtProgram.SelectionStart)
        nSelEnd = txtProgram.GetLineFromCharIndex(txtProgram.SelectionStart + txtProgram.SelectionLength)

        szLines = txtProgram.Lines

        If Trim(txtProgram.Text) = "" Then
            Exit Sub
        End If

        For nLine = nSelStart To nSelEnd

            'Get the current line without spaces
            szLine = Trim(szLines(nLine))

            'ignore empty lines
            If szLine = "" Then
                Continue For
            Else

                If IsNumeric(szLine(0)) Then
                    'Find 1st REM to right of line number
                    nREMPos = InStr(szLine, "REM")
                    ' Only a REM starting within the first 9 characters, after the line number, is
                    ' removed, and only its first occurrence. For "10 REM PRINT" nREMPos is 4 and
                    ' szLine(6) is the space, so "REM " goes and "10 PRINT" remains.
                    If nREMPos > 0 And nREMPos < 10 Then
                        If nREMPos + 2 < Len(szLine) AndAlso szLine(nREMPos + 2) = " " Then
                            'include space after remark if it exists
                            szLine = Replace(szLine, "REM ", "", 1, 1, CompareMethod.Text)
                        Else
                            szLine = Replace(szLine, "REM", "", 1, 1, CompareMethod.Text)
                        End If
                        nRemCntr += 1
                    End If
                ElseIf szLine(0) = "!" Then
                    szLine = Replace(szLine, "!-", "", 1, 1, CompareMethod.Text)
                    nCommentCntr += 1
                End If
                ' The trimmed line is written back, so leading spaces are lost.
                szLines(nLine) = szLine
            End If
        Next
        txtProgram.Text = String.Join(vbCrLf, szLines)

        If Constants.SetScrollPos(txtProgram.Handle, 1, nAmtScrolled, True) <> -1 Then
            Constants.PostMessageA(txtProgram.Handle, 277, 4 + 65536 * nAmtScrolled, 0)
        Else
            MsgBox("Can't set info (Err: " & Marshal.GetLastWin32Error() & ")")
        End If

        'Adjust selection
        If nCommentCntr > 0 Then
            ' The same steps as in CreateComments, subtracted.
            m_nSelStart = Math.Max(m_nSelStart - 2, 0)
            m_nSelLength = m_nSelLength - (2 * (nCommentCntr - 1))
        End If

        If nRemCntr > 0 Then
            m_nSelStart = Math.Max(m_nSelStart - 4, 0)
            m_nSelLength = m_nSelLength - (4 * (nRemCntr - 1))
        End If

    End Sub
    Private Sub RunUserTools(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Dim i As Integer
        Dim szExePath As String
        Dim szParams As String
        Dim szError As String
        Dim szEXEandParams As String
        Dim msi As ToolStripMenuItem

        'Initialize variables
        szError = String.Empty
        'Get the exe and params for the exe from the sender
        msi = CType(sender, System.Windows.Forms.ToolStripMenuItem)
        szEXEandParams = CStr(msi.Tag)

        'Get the exe and params
        For i = 0 To My.Settings.cfgTools.Count - 1
            ' The first entry with this name and an existing exe is run. A missing exe shows an
            ' error, and the search goes on to any later entry of the same name.
            If My.Settings.cfgTools.Item(i) = szEXEandParams Then
                'Run Exe
                szExePath = CStr(My.Settings.cfgExes.Item(i))
                If File.Exists(szExePath) = True Then
                    ' "<NULL>" stands for no parameters.
                    If My.Settings.cfgParams.Item(i) = "<NULL>" Then
                        szParams = ""
                    Else
                        szParams = CStr(My.Settings.cfgParams.Item(i))
                    End If
                    Process.Start(szExePath, szParams)
                    Exit For
                Else
                    szError = "Can't find requested tool." & vbCrLf & Chr(34) & szExePath & Chr(34)
                    MessageBox.Show(szError, My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
        Next

    End Sub


End Class
