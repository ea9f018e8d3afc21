''' <summary>
''' Loads built-in BASIC, 6502 assembly and structured-BASIC source texts into the program editor's
''' TextBox, and separately writes token and string diagnostics to the Trace output. The constructor
''' receives the editor box, and SelectTestProgram later fills it with the text whose case label
''' equals the name it is given, building that text line by line. Before overwriting a non-blank
''' editor, the method may ask the user to confirm, depending on a setting. After any non-refused
''' call, it clears the selection, resets FrmMain's title to the application name and clears
''' FrmMain.oTrace. DumpToken and DumpString take no part in that flow and only write to Trace.
''' </summary>
Public Class CTestProgs

    ''' <summary>
    ''' SelectTestProgram reads this box for its blank check and overwrites its Text and
    ''' SelectionLength. The class only holds the reference, so the owner decides the control's
    ''' lifetime.
    ''' </summary>
    Private m_txtProgram As System.Windows.Forms.TextBox

    ''' <summary>
    ''' The box is stored without a check. If Nothing is passed, every later SelectTestProgram call
    ''' fails with a NullReferenceException, because even the unmatched-name path touches
    ''' SelectionLength.
    ''' </summary>
    Public Sub New(ByVal txtBox As System.Windows.Forms.TextBox)
        m_txtProgram = txtBox
    End Sub

    ''' <summary>
    ''' Writes one trace line for a token: its sToken text, its m_bValidToken flag and its
    ''' m_nLength, separated by single spaces. Only the final WriteLine ends the line, so the three
    ''' values stay together. Trace methods are compiled only when the TRACE constant is defined, so
    ''' a build without it writes nothing. oToken must not be Nothing, because its members are read
    ''' directly.
    ''' </summary>
    Public Sub DumpToken(ByVal oToken As CToken)
        Trace.Write(oToken.sToken)
        Trace.Write(" ")
        Trace.Write(oToken.m_bValidToken)
        Trace.Write(" ")
        Trace.WriteLine(oToken.m_nLength)
    End Sub

    ''' <summary>
    ''' Writes the string as one complete trace line. Like DumpToken, it produces output only when
    ''' TRACE is defined, and the output goes to whatever listeners Trace has.
    ''' </summary>
    Public Sub DumpString(ByVal sString As String)
        Trace.WriteLine(sString)
    End Sub

    ''' <summary>
    ''' Replaces the editor contents with the source text whose case label equals sProgram. It
    ''' returns False only when the user declines the overwrite prompt, and True otherwise. True is
    ''' also returned when sProgram matches no label and the text is left as it was. The prompt runs
    ''' before any write, so a refusal leaves the text untouched.
    ''' </summary>
    Public Function SelectTestProgram(ByVal sProgram As String) As Boolean
        ' When the cfgConfirmLoad setting is off, the prompt is skipped and any existing program
        ' is overwritten without warning.
        If My.Settings.cfgConfirmLoad Then
            ' Len counts the trimmed characters, and VB treats any nonzero count as True, so an
            ' empty or all-space box loads silently. Trim strips only space characters, so a box
            ' holding just line breaks still triggers the prompt. For example, two CR-LF pairs
            ' give a length of 4.
            If Len(Trim(m_txtProgram.Text)) Then
                ' The dialog uses the application name setting as its caption. Only No aborts, and
                ' since the box offers just Yes and No, the other answer proceeds with the load.
                If MessageBox.Show("Load this program? (Current program will be lost)", My.Settings.cfgAppName, _
                                   MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                    ' On refusal, any highlighted range is dropped while SelectionStart stays
                    ' where it was, the same reset the success path does at the end.
                    m_txtProgram.SelectionLength = 0
                    ' Nothing else runs on this path: the title, FrmMain.oTrace and the text all
                    ' stay as they were.
                    Return False
                End If
            End If
        End If

        ' Each case opens with a plain assignment to Text, which discards the previous program,
        ' then appends further lines with &=. A new case must start the same way, or its lines
        ' would follow the old program. Labels are matched as whole strings, and a name that
        ' matches none falls through to the common tail. Lines are joined with vbCrLf, and Chr(34)
        ' supplies the double quotes the BASIC string literals need inside a VB string.
        Select Case sProgram
            ' Three BASIC lines: a DATA list mixing numbers with a keyword, an INPUT with a quoted
            ' prompt followed by an IF that jumps with GOTO and no THEN, and a string assignment
            ' full of punctuation.
            Case "TESTinput"
                ' The DATA item PRINT is a keyword standing where a data value belongs, and the
                ' DATA statement is followed on the same numbered line by a colon and a REM.
                m_txtProgram.Text = "10 DATA 10,PRINT,30:REM TEST DATA" & vbCrLf
                ' Inside the prompt, {DOWN} is a single brace name, while {5*RIGHT} puts a repeat
                ' count before the name. Both sit inside the quotes, and a second statement
                ' follows the INPUT after a colon.
                m_txtProgram.Text &= "120 INPUT " & Chr(34) & "{DOWN}WANT{5*RIGHT}INSTRUCTIONS" & Chr(34) & ";Z$:IF ASC(Z$)=78 GOTO 250" & vbCrLf
                m_txtProgram.Text &= "220 K$ = " & Chr(34) & "Q2W3ER5T6Y7UI9O0P@-*\^" & Chr(34)

            ' Five PRINT lines, one per relational operator, put the one-character forms > and <
            ' beside the two-character forms >=, <= and <>, and the program closes with END.
            Case "TESTequality"
                m_txtProgram.Text = "10 PRINT 4>5" & vbCrLf
                m_txtProgram.Text &= "15 PRINT 1<2" & vbCrLf
                m_txtProgram.Text &= "20 PRINT 5>=5" & vbCrLf
                m_txtProgram.Text &= "30 PRINT 6<=8" & vbCrLf
                m_txtProgram.Text &= "40 PRINT 8<>9" & vbCrLf
                m_txtProgram.Text &= "50 END"

            ' Every line but the last two departs from ordinary numbered-line form, each in a
            ' different way.
            Case "TESTsyntax"
                ' This line starts with a space and has no line number at all.
                m_txtProgram.Text = " PRINT 4>5" & vbCrLf
                ' The number 150 runs straight into the keyword with no space.
                m_txtProgram.Text &= "150PRINT 1<2" & vbCrLf
                ' A minus sign precedes the line number.
                m_txtProgram.Text &= "-100PRINT 5>=5" & vbCrLf
                ' burt is not a BASIC keyword, and it is written in lower case.
                m_txtProgram.Text &= "800 burt 232" & vbCrLf
                ' The Chr(34) appended after 8<>9 opens a string that is never closed on this
                ' line. The line number 45 also comes before the lower 40 on the next line.
                m_txtProgram.Text &= "45 PRINT 8<>9" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "40 PRINT 8<>9" & vbCrLf
                m_txtProgram.Text &= "50 END"

            ' Two PRINT statements share one numbered line, separated by a colon with spaces on
            ' both sides, and the line ends with CR-LF.
            Case "TESTdoubleprint"
                m_txtProgram.Text = "10 PRINT " & Chr(34) & "HELLO" & Chr(34) & " : PRINT " & Chr(34) & "WORLD" & Chr(34) & vbCrLf

            ' DATA lines with awkward item lists sit among REM and PRINT lines. The REM text
            ' belongs to the BASIC program, not to this VB code.
            Case "TESTdata"
                m_txtProgram.Text = "10 REM CHAR DATA TEST PROG" & vbCrLf
                m_txtProgram.Text &= "20 REM FAIL AT NEXT LINE IF FROM START" & vbCrLf
                m_txtProgram.Text &= "30 PRINT " & Chr(34) & "TEST" & Chr(34) & vbCrLf
                ' This list holds an unquoted word, items with leading spaces and an empty item
                ' between two commas, so it has five positions, one of them empty.
                m_txtProgram.Text &= "40 DATA string, 0,0,,0" & vbCrLf
                m_txtProgram.Text &= "50 DATA 2345,333,0,0,1" & vbCrLf
                m_txtProgram.Text &= "55 REM 1 CHAR" & vbCrLf
                ' Eight items, all 255, end the text, and the line keeps its trailing CR-LF.
                m_txtProgram.Text &= "60 DATA 255,255,255,255,255,255,255,255" & vbCrLf

            Case "TESTtab"
                m_txtProgram.Text = "10 PRINT " & Chr(34) & "{clear}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "40 PRINTTAB(160)" & Chr(34) & "{white}I AM THE DANCING MOUSE!{ltblue}" & Chr(34) & vbCrLf

            ' Gathers every way this BASIC text refers to a line number: GOTO, GOSUB, THEN with a
            ' bare number, THEN followed by GOSUB or GOTO, and an ON ... GOSUB list, with and
            ' without a space after the keyword. Every target (100, 200 to 600, and 1000) exists
            ' as a line in the text.
            Case "TESTrenumber"
                ' GOTO100 has no space before its target, and the REM after the colon begins with
                ' the word ON.
                m_txtProgram.Text = "10 GOTO100:REM ON TEST" & vbCrLf
                m_txtProgram.Text &= "15 GOSUB 1000:REM TEST" & vbCrLf
                ' THEN 1000 is the bare-number form, with no GOTO between THEN and the line
                ' number.
                m_txtProgram.Text &= "20 IF A=30 THEN 1000:REM TEST" & vbCrLf
                m_txtProgram.Text &= "30 IF A=30 THEN GOSUB1000:REM TEST" & vbCrLf
                m_txtProgram.Text &= "35 IF A=30 THEN GOTO 1000:REM TEST" & vbCrLf
                ' The quoted text looks like ON, GOSUB and THEN with line numbers, but it sits
                ' inside a string literal, where BASIC treats it as characters rather than as
                ' references.
                m_txtProgram.Text &= "50 PRINT " & Chr(34) & "ON 200 GOSUB 50 THEN 200" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "100 END" & vbCrLf
                m_txtProgram.Text &= "110 REM ON A GOSUB 200,300,400,500,600" & vbCrLf
                ' The list names five targets, and each of those lines is a RETURN followed by a
                ' REM quoting its own number.
                m_txtProgram.Text &= "115 ON A GOSUB 200,300,400,500,600" & vbCrLf
                m_txtProgram.Text &= "200 RETURN : REM 200" & vbCrLf
                m_txtProgram.Text &= "300 RETURN : REM 300" & vbCrLf
                m_txtProgram.Text &= "400 RETURN : REM 400" & vbCrLf
                m_txtProgram.Text &= "500 RETURN : REM 500" & vbCrLf
                m_txtProgram.Text &= "600 RETURN : REM 600" & vbCrLf
                m_txtProgram.Text &= "1000 RETURN:REM TEST"

            ' Nine PRINT lines vary the brace notation: one well-formed {home}, a missing opening
            ' brace, a missing closing brace, an unknown name, and four ways a repeat count can
            ' appear or be absent.
            Case "TESTscreencodes"
                m_txtProgram.Text = "1 REM SCREEN CODES TEST" & vbCrLf
                m_txtProgram.Text &= "10 PRINT" & Chr(34) & "{home}" & Chr(34) & vbCrLf
                ' home} lacks its opening brace, and the next line's {home lacks the closing one.
                m_txtProgram.Text &= "20 PRINT" & Chr(34) & "home}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "30 PRINT" & Chr(34) & "{home" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "40 PRINT" & Chr(34) & "{home}" & Chr(34) & vbCrLf
                ' {fred} is well formed, but its name appears nowhere else in these programs.
                m_txtProgram.Text &= "50 PRINT" & Chr(34) & "{fred}" & Chr(34) & vbCrLf
                ' {yellow*2} puts the count after the name. The sample programs use this order
                ' too, as in {down*2} and {right*19}, while TESTinput uses the count-first
                ' {5*RIGHT}.
                m_txtProgram.Text &= "60 PRINT" & Chr(34) & "{yellow*2}" & Chr(34) & vbCrLf
                ' {yellow*} has the star but no count, and the {2*} two lines down has a count but
                ' no name.
                m_txtProgram.Text &= "70 PRINT" & Chr(34) & "{yellow*}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "80 PRINT" & Chr(34) & "{2*}" & Chr(34) & vbCrLf
                ' {2*yellow} is the count-first order. As the last line, it has no trailing CR-LF.
                m_txtProgram.Text &= "90 PRINT" & Chr(34) & "{2*yellow}" & Chr(34)

            ' The lines match TESTscreencodes except for their numbers, which run 1, 10, 20, 30,
            ' 60, 50, 60, 50, 80, 90. Both 60 and 50 appear twice and both step backwards, so the
            ' text breaks both ascending order and uniqueness of line numbers.
            Case "TESTlinesequence"
                m_txtProgram.Text = "1 REM SCREEN CODES TEST" & vbCrLf
                m_txtProgram.Text &= "10 PRINT" & Chr(34) & "{home}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "20 PRINT" & Chr(34) & "home}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "30 PRINT" & Chr(34) & "{home" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "60 PRINT" & Chr(34) & "{home}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "50 PRINT" & Chr(34) & "{fred}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "60 PRINT" & Chr(34) & "{yellow*2}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "50 PRINT" & Chr(34) & "{yellow*}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "80 PRINT" & Chr(34) & "{2*}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "90 PRINT" & Chr(34) & "{2*yellow}" & Chr(34)

            Case "TESTtidycode"
                m_txtProgram.Text = "10GOTO100:REM ON TEST" & vbCrLf
                m_txtProgram.Text &= "15GOSUB 1000:REM TEST" & vbCrLf
                ' These two appends add only CR-LF, leaving empty unnumbered lines in the middle
                ' of the program.
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "35 IF A=30 THEN GOTO 1000:REM TEST" & vbCrLf
                ' Here the lower-case words are inside quotes. The next line reverses that, with
                ' upper-case text in quotes and a lower-case print and rem outside them.
                m_txtProgram.Text &= "50 PRINT " & Chr(34) & "on 200 gosub 50 THEN 200" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "60 print " & Chr(34) & "ON 200 GOSUB 50 THEN 200" & Chr(34) & " : rem test" & vbCrLf
                m_txtProgram.Text &= "100 end" & vbCrLf
                m_txtProgram.Text &= "110 REM ON A GOSUB 200,300,400,500,600" & vbCrLf
                m_txtProgram.Text &= "115 ON A GOSUB 200,300,400,500,600" & vbCrLf
                m_txtProgram.Text &= "200 return : REM 200" & vbCrLf
                m_txtProgram.Text &= "300 RETURN : REM 300" & vbCrLf
                m_txtProgram.Text &= "400 return : rem 400" & vbCrLf
                m_txtProgram.Text &= "500 RETURN : REM 500" & vbCrLf
                m_txtProgram.Text &= "600 RETURN : REM 600" & vbCrLf
                m_txtProgram.Text &= "1000 RETURN:REM TEST"

            ' Assembler source rather than BASIC: a semicolon starts a comment, *= sets the
            ' origin, and NAME = value lines define symbols. INIT stores the low and high bytes of
            ' BLINK's address at IRQVEC and IRQVEC+1 between SEI and CLI. BLINK decrements COUNT
            ' and, each time it reaches zero, swaps the BORDER and BACK values before jumping on
            ' to IRQROUT.
            Case "TESTMCIRQ"
                m_txtProgram.Text = ";" & vbCrLf
                m_txtProgram.Text &= "; FLASH BACKGROUND/BORDER" & vbCrLf
                m_txtProgram.Text &= ";" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                ' The origin $C000 is written with no spaces around *=, unlike TESTMC2, which puts
                ' a label and a tab before its origin.
                m_txtProgram.Text &= "*=$C000" & vbCrLf
                ' Symbol definitions are aligned with spaces and carry trailing comments. The
                ' addresses are hex, while NUMBER below is decimal 30.
                m_txtProgram.Text &= "BORDER  = $D020 ; BORDER" & vbCrLf
                m_txtProgram.Text &= "BACK    = $D021 ; BACKGROUND" & vbCrLf
                m_txtProgram.Text &= "IRQROUT = $EA31" & vbCrLf
                m_txtProgram.Text &= "IRQVEC  = $314" & vbCrLf
                m_txtProgram.Text &= ";" & vbCrLf
                m_txtProgram.Text &= "NUMBER  = 30 ; EVERY HALF SECOND" & vbCrLf
                m_txtProgram.Text &= ";" & vbCrLf
                m_txtProgram.Text &= "INIT  SEI" & vbCrLf
                ' #<BLINK and #>BLINK take the low and high byte of a label defined further down,
                ' so an immediate operand depends on a forward reference.
                m_txtProgram.Text &= "      LDA #<BLINK" & vbCrLf
                m_txtProgram.Text &= "      LDY #>BLINK" & vbCrLf
                m_txtProgram.Text &= "      STA IRQVEC" & vbCrLf
                m_txtProgram.Text &= "      STY IRQVEC+1" & vbCrLf
                m_txtProgram.Text &= "      CLI" & vbCrLf
                m_txtProgram.Text &= "      RTS" & vbCrLf
                m_txtProgram.Text &= ";" & vbCrLf
                ' DEC COUNT names a label defined at the end of the text. BNE DONE skips the swap
                ' on every pass except the one where the count reaches zero, and then LDA #NUMBER
                ' and STA COUNT restart it at 30.
                m_txtProgram.Text &= "BLINK DEC COUNT" & vbCrLf
                m_txtProgram.Text &= "      BNE DONE" & vbCrLf
                m_txtProgram.Text &= "      LDA #NUMBER" & vbCrLf
                m_txtProgram.Text &= "      STA COUNT ; RESET COUNTER" & vbCrLf
                m_txtProgram.Text &= ";" & vbCrLf
                m_txtProgram.Text &= "; EXCHANGE COLOURS" & vbCrLf
                ' The swap goes through registers: BACK is loaded into X and BORDER into A, then
                ' each is stored at the other address, so no spare memory byte is needed.
                m_txtProgram.Text &= "      LDX BACK" & vbCrLf
                m_txtProgram.Text &= "      LDA BORDER" & vbCrLf
                m_txtProgram.Text &= "      STA BACK" & vbCrLf
                m_txtProgram.Text &= "      STX BORDER" & vbCrLf
                m_txtProgram.Text &= "DONE  JMP IRQROUT" & vbCrLf
                m_txtProgram.Text &= ";" & vbCrLf
                ' BYTE 30 reserves one data byte holding the same 30 that NUMBER reloads. An empty
                ' line then ends the text.
                m_txtProgram.Text &= "COUNT BYTE 30" & vbCrLf
                m_txtProgram.Text &= vbCrLf

            ' Assembly with a label on the origin line, decimal and hex symbols, binary and
            ' character immediates, and indexed stores. FREE subtracts ARRAYEND from STRGSTRT as a
            ' two-byte value, low byte first. DISPLAY writes each result byte as two characters at
            ' VIDEO,Y and stores CLRCODE at the same offset from COLOR.
            Case "TESTMC2"
                m_txtProgram.Text = ";" & vbCrLf
                m_txtProgram.Text &= "; DISPLAY FREE MEMORY SPACE" & vbCrLf
                m_txtProgram.Text &= ";" & vbCrLf
                m_txtProgram.Text &= "ARRAYEND     = $31" & vbCrLf
                m_txtProgram.Text &= "STRGSTRT     = $33" & vbCrLf
                m_txtProgram.Text &= ";" & vbCrLf
                m_txtProgram.Text &= "VIDEO        = 1024" & vbCrLf
                m_txtProgram.Text &= "COLOR        = $D800" & vbCrLf
                m_txtProgram.Text &= ";" & vbCrLf
                m_txtProgram.Text &= "CLRCODE      = 7 ; YELLOW" & vbCrLf
                m_txtProgram.Text &= ";" & vbCrLf
                m_txtProgram.Text &= "IRQVEC       = $314" & vbCrLf
                m_txtProgram.Text &= "IRQOLD       = $EA31" & vbCrLf
                m_txtProgram.Text &= ";" & vbCrLf
                ' INIT, a tab, then *= $828 puts a label on the same line as the origin directive,
                ' with a space after the equals sign. $828 is 2088 in decimal.
                m_txtProgram.Text &= "INIT" & vbTab & "*= $828" & vbCrLf
                m_txtProgram.Text &= "      SEI" & vbCrLf
                m_txtProgram.Text &= "      LDA #<FREE" & vbCrLf
                m_txtProgram.Text &= "      LDY #>FREE" & vbCrLf
                m_txtProgram.Text &= "      STA IRQVEC" & vbCrLf
                m_txtProgram.Text &= "      STY IRQVEC+1" & vbCrLf
                m_txtProgram.Text &= "      CLI" & vbCrLf
                m_txtProgram.Text &= "      RTS" & vbCrLf
                m_txtProgram.Text &= ";" & vbCrLf
                m_txtProgram.Text &= "FREE  SEC" & vbCrLf
                m_txtProgram.Text &= "      LDA STRGSTRT" & vbCrLf
                m_txtProgram.Text &= "      SBC ARRAYEND" & vbCrLf
                ' PHP keeps the carry from the low-byte SBC while DISPLAY runs arithmetic that
                ' changes the flags. PLP restores it, so the high-byte SBC at STRGSTRT+1 includes
                ' the borrow.
                m_txtProgram.Text &= "      PHP" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                ' Y is the screen offset. The low byte is drawn at 37 and 38 and the high byte at
                ' 35 and 36, because each DISPLAY call writes two characters and advances Y once
                ' per character.
                m_txtProgram.Text &= "      LDY #37" & vbCrLf
                m_txtProgram.Text &= "      JSR DISPLAY" & vbCrLf
                m_txtProgram.Text &= "      PLP" & vbCrLf
                m_txtProgram.Text &= "      LDA STRGSTRT+1" & vbCrLf
                m_txtProgram.Text &= "      SBC ARRAYEND+1" & vbCrLf
                m_txtProgram.Text &= "      LDY #35" & vbCrLf
                m_txtProgram.Text &= "      JSR DISPLAY" & vbCrLf
                m_txtProgram.Text &= "      JMP IRQOLD" & vbCrLf
                m_txtProgram.Text &= ";" & vbCrLf
                ' DISPLAY emits the high nibble first. After PHA, it shifts A right four times and
                ' calls ASCII. PLA then restores the byte, and execution falls into ASCII for the
                ' low nibble, so one call writes two characters and returns through ASCII's RTS.
                m_txtProgram.Text &= "DISPLAY PHA" & vbCrLf
                m_txtProgram.Text &= "      LSR" & vbCrLf
                m_txtProgram.Text &= "      LSR" & vbCrLf
                m_txtProgram.Text &= "      LSR" & vbCrLf
                m_txtProgram.Text &= "      LSR" & vbCrLf
                m_txtProgram.Text &= "      JSR ASCII" & vbCrLf
                m_txtProgram.Text &= "      PLA" & vbCrLf
                m_txtProgram.Text &= ";" & vbCrLf
                ' ASCII keeps the low four bits via the binary literal %1111. Values below 10
                ' branch to SMALLER with carry clear. For 10 and up, CMP has set carry, so ADC #6
                ' adds 7. Taking "0" as its ASCII code 48: 12 becomes 12+7=19, then 67, and AND
                ' #%111111 leaves 3. A 5 becomes 53 and stays 53.
                m_txtProgram.Text &= "ASCII AND #%1111" & vbCrLf
                m_txtProgram.Text &= "      CMP #10" & vbCrLf
                m_txtProgram.Text &= "      BCC SMALLER" & vbCrLf
                m_txtProgram.Text &= "      ADC #6" & vbCrLf
                m_txtProgram.Text &= "SMALLER ADC #" & Chr(34) & "0" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "      AND #%111111" & vbCrLf
                ' VIDEO is the decimal symbol 1024, so this absolute indexed store takes its base
                ' from a decimal definition. COLOR,Y uses the same Y, so each character and its
                ' colour value line up.
                m_txtProgram.Text &= "      STA VIDEO,Y" & vbCrLf
                m_txtProgram.Text &= "      LDA #CLRCODE" & vbCrLf
                m_txtProgram.Text &= "      STA COLOR,Y" & vbCrLf
                m_txtProgram.Text &= "      INY" & vbCrLf
                m_txtProgram.Text &= "      RTS" & vbCrLf

            ' Instructions grouped by addressing mode at origin $1000, each line's trailing
            ' comment listing a byte sequence for it. The groups cover immediate, absolute, zero
            ' page, implied, indirect, absolute X and Y, zero page X and Y, indexed indirect X and
            ' Y, relative and accumulator forms.
            Case "TESTMC3"
                ' Here Text is first set to empty and every line is appended, instead of assigning
                ' the first line directly as the other cases do; the result is the same.
                m_txtProgram.Text = ""
                m_txtProgram.Text &= ";" & vbCrLf
                m_txtProgram.Text &= "; This program tests the opcodes" & vbCrLf
                m_txtProgram.Text &= "; for the different address modes." & vbCrLf
                m_txtProgram.Text &= ";" & vbCrLf
                m_txtProgram.Text &= "*=$1000" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                ' Comment-only lines, indented with spaces, head each group, and empty lines
                ' separate the groups.
                m_txtProgram.Text &= "          ; immediate" & vbCrLf
                m_txtProgram.Text &= "          ADC #$32 ; $69" & vbCrLf
                m_txtProgram.Text &= "          AND #$32 ; $29" & vbCrLf
                m_txtProgram.Text &= "          CMP #$32 ; $C9" & vbCrLf
                m_txtProgram.Text &= "          CPX #$32 ; $E0" & vbCrLf
                m_txtProgram.Text &= "          CPY #$32 ; $C0" & vbCrLf
                m_txtProgram.Text &= "          EOR #$32 ; $49" & vbCrLf
                m_txtProgram.Text &= "          LDA #$32 ; $A9" & vbCrLf
                m_txtProgram.Text &= "          LDX #$32 ; $A2" & vbCrLf
                m_txtProgram.Text &= "          LDY #$32 ; $A0" & vbCrLf
                m_txtProgram.Text &= "          ORA #$32 ; $09" & vbCrLf
                m_txtProgram.Text &= "          SBC #$32 ; $E9" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "          ; absolute" & vbCrLf
                ' Absolute operands are four hex digits. The listed bytes give the address low
                ' byte first, 00 then D0, after the opcode.
                m_txtProgram.Text &= "          ADC $D000 ; 6D 00 D0" & vbCrLf
                m_txtProgram.Text &= "          AND $D000 ; 2D 00 D0" & vbCrLf
                m_txtProgram.Text &= "          ASL $D000 ; 0E 00 D0" & vbCrLf
                m_txtProgram.Text &= "          BIT $D000 ; 2C 00 D0" & vbCrLf
                m_txtProgram.Text &= "          CMP $D000 ; CD 00 D0" & vbCrLf
                m_txtProgram.Text &= "          CPX $D000 ; EC 00 D0" & vbCrLf
                m_txtProgram.Text &= "          CPY $D000 ; CC 00 D0" & vbCrLf
                m_txtProgram.Text &= "          DEC $D000 ; CE 00 D0" & vbCrLf
                m_txtProgram.Text &= "          EOR $D000 ; 4D 00 D0" & vbCrLf
                m_txtProgram.Text &= "          INC $D000 ; EE 00 D0" & vbCrLf
                m_txtProgram.Text &= "          JMP $D000 ; 4C 00 D0" & vbCrLf
                m_txtProgram.Text &= "          JSR $D000 ; 20 00 D0" & vbCrLf
                m_txtProgram.Text &= "          LDA $D000 ; AD 00 D0" & vbCrLf
                m_txtProgram.Text &= "          LDX $D000 ; AE 00 D0" & vbCrLf
                m_txtProgram.Text &= "          LDY $D000 ; AC 00 D0" & vbCrLf
                m_txtProgram.Text &= "          LSR $D000 ; 4E 00 D0" & vbCrLf
                m_txtProgram.Text &= "          ORA $D000 ; 0D 00 D0" & vbCrLf
                m_txtProgram.Text &= "          ROL $D000 ; 2E 00 D0" & vbCrLf
                m_txtProgram.Text &= "          ROR $D000 ; 6E 00 D0" & vbCrLf
                m_txtProgram.Text &= "          SBC $D000 ; ED 00 D0" & vbCrLf
                m_txtProgram.Text &= "          STA $D000 ; 8D 00 D0" & vbCrLf
                m_txtProgram.Text &= "          STY $D000 ; 8C 00 D0" & vbCrLf
                m_txtProgram.Text &= "          STX $D000 ; 8E 00 D0" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                ' The same mnemonics appear with a two-digit address, and their listed encodings
                ' are two bytes instead of the three in the absolute group.
                m_txtProgram.Text &= "          ; zero page" & vbCrLf
                m_txtProgram.Text &= "          ADC $A0 ; 65 A0" & vbCrLf
                m_txtProgram.Text &= "          AND $A0 ; 25 A0" & vbCrLf
                m_txtProgram.Text &= "          ASL $A0 ; 06 A0" & vbCrLf
                m_txtProgram.Text &= "          BIT $A0 ; 24 A0" & vbCrLf
                m_txtProgram.Text &= "          CMP $A0 ; C5 A0" & vbCrLf
                m_txtProgram.Text &= "          CPX $A0 ; E4 A0" & vbCrLf
                m_txtProgram.Text &= "          CPY $A0 ; C4 A0" & vbCrLf
                m_txtProgram.Text &= "          DEC $A0 ; C6 A0" & vbCrLf
                m_txtProgram.Text &= "          EOR $A0 ; 45 A0" & vbCrLf
                m_txtProgram.Text &= "          INC $A0 ; E6 A0" & vbCrLf
                m_txtProgram.Text &= "          LDA $A0 ; A5 A0" & vbCrLf
                m_txtProgram.Text &= "          LDX $A0 ; A6 A0" & vbCrLf
                m_txtProgram.Text &= "          LDY $A0 ; A4 A0" & vbCrLf
                m_txtProgram.Text &= "          LSR $A0 ; 46 A0" & vbCrLf
                m_txtProgram.Text &= "          ORA $A0 ; 05 A0" & vbCrLf
                m_txtProgram.Text &= "          ROL $A0 ; 26 A0" & vbCrLf
                m_txtProgram.Text &= "          ROR $A0 ; 66 A0" & vbCrLf
                m_txtProgram.Text &= "          SBC $A0 ; E5 A0" & vbCrLf
                m_txtProgram.Text &= "          STA $A0 ; 85 A0" & vbCrLf
                m_txtProgram.Text &= "          STX $A0 ; 86 A0" & vbCrLf
                m_txtProgram.Text &= "          STY $A0 ; 84 A0" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                ' Implied instructions take no operand, and each listed encoding is a single byte.
                m_txtProgram.Text &= "          ; implied" & vbCrLf
                m_txtProgram.Text &= "          BRK ; 00" & vbCrLf
                m_txtProgram.Text &= "          CLC ; 18" & vbCrLf
                m_txtProgram.Text &= "          CLD ; D8" & vbCrLf
                m_txtProgram.Text &= "          CLI ; 58" & vbCrLf
                m_txtProgram.Text &= "          CLV ; B8" & vbCrLf
                m_txtProgram.Text &= "          DEX ; CA" & vbCrLf
                m_txtProgram.Text &= "          DEY ; 88" & vbCrLf
                m_txtProgram.Text &= "          INX ; E8" & vbCrLf
                m_txtProgram.Text &= "          INY ; C8" & vbCrLf
                m_txtProgram.Text &= "          NOP ; EA" & vbCrLf
                m_txtProgram.Text &= "          PHA ; 48" & vbCrLf
                m_txtProgram.Text &= "          PHP ; 08" & vbCrLf
                m_txtProgram.Text &= "          PLA ; 68" & vbCrLf
                m_txtProgram.Text &= "          PLP ; 28" & vbCrLf
                m_txtProgram.Text &= "          RTI ; 40" & vbCrLf
                m_txtProgram.Text &= "          RTS ; 60" & vbCrLf
                m_txtProgram.Text &= "          SEC ; 38" & vbCrLf
                m_txtProgram.Text &= "          SED ; F8" & vbCrLf
                m_txtProgram.Text &= "          SEI ; 78" & vbCrLf
                m_txtProgram.Text &= "          TAX ; AA" & vbCrLf
                m_txtProgram.Text &= "          TAY ; A8" & vbCrLf
                m_txtProgram.Text &= "          TSX ; BA" & vbCrLf
                m_txtProgram.Text &= "          TXA ; 8A" & vbCrLf
                m_txtProgram.Text &= "          TXS ; 9A" & vbCrLf
                m_txtProgram.Text &= "          TYA ; 98" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                ' JMP with a parenthesised address is the only indirect absolute entry.
                m_txtProgram.Text &= "          ; indirect absolute" & vbCrLf
                m_txtProgram.Text &= "          JMP ($D000) ; 6C 00 D0" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                ' From the second line of this group on, the address is written in lower case as
                ' $d000 while the listed bytes stay upper case, so hex case varies on otherwise
                ' equal operands.
                m_txtProgram.Text &= "          ; absolute indexed X" & vbCrLf
                m_txtProgram.Text &= "          ADC $D000,X ; 7D 00 D0" & vbCrLf
                m_txtProgram.Text &= "          AND $d000,X ; 3D 00 D0" & vbCrLf
                m_txtProgram.Text &= "          ASL $d000,X ; 1E 00 D0" & vbCrLf
                m_txtProgram.Text &= "          CMP $d000,X ; DD 00 D0" & vbCrLf
                m_txtProgram.Text &= "          DEC $d000,X ; DE 00 D0" & vbCrLf
                m_txtProgram.Text &= "          EOR $d000,X ; 5D 00 D0" & vbCrLf
                m_txtProgram.Text &= "          INC $d000,X ; FE 00 D0" & vbCrLf
                m_txtProgram.Text &= "          LDA $d000,X ; BD 00 D0" & vbCrLf
                m_txtProgram.Text &= "          LDY $d000,X ; BC 00 D0" & vbCrLf
                m_txtProgram.Text &= "          LSR $d000,X ; 5E 00 D0" & vbCrLf
                m_txtProgram.Text &= "          ORA $d000,X ; 1D 00 D0" & vbCrLf
                m_txtProgram.Text &= "          ROL $d000,X ; 3E 00 D0" & vbCrLf
                m_txtProgram.Text &= "          ROR $d000,X ; 7E 00 D0" & vbCrLf
                m_txtProgram.Text &= "          SBC $d000,X ; FD 00 D0" & vbCrLf
                m_txtProgram.Text &= "          STA $d000,X ; 9D 00 D0" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "          ; absolute indexed Y" & vbCrLf
                m_txtProgram.Text &= "          ADC $d000,Y ; 79 00 D0" & vbCrLf
                m_txtProgram.Text &= "          AND $d000,Y ; 39 00 D0" & vbCrLf
                m_txtProgram.Text &= "          CMP $d000,Y ; D9 00 D0" & vbCrLf
                m_txtProgram.Text &= "          EOR $d000,Y ; 59 00 D0" & vbCrLf
                m_txtProgram.Text &= "          LDA $d000,Y ; B9 00 D0" & vbCrLf
                m_txtProgram.Text &= "          LDX $d000,Y ; BE 00 D0" & vbCrLf
                m_txtProgram.Text &= "          ORA $d000,Y ; 19 00 D0" & vbCrLf
                m_txtProgram.Text &= "          SBC $d000,Y ; F9 00 D0" & vbCrLf
                m_txtProgram.Text &= "          STA $d000,Y ; 99 00 D0" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                ' Zero page X lists its mnemonics in a different order from the absolute X group.
                m_txtProgram.Text &= "          ; zero page x" & vbCrLf
                m_txtProgram.Text &= "          ADC $E0,X ; 75 E0" & vbCrLf
                m_txtProgram.Text &= "          AND $E0,X ; 35 E0" & vbCrLf
                m_txtProgram.Text &= "          INC $E0,X ; F6 E0" & vbCrLf
                m_txtProgram.Text &= "          EOR $E0,X ; 55 E0" & vbCrLf
                m_txtProgram.Text &= "          DEC $E0,X ; D6 E0" & vbCrLf
                m_txtProgram.Text &= "          CMP $E0,X ; D5 E0" & vbCrLf
                m_txtProgram.Text &= "          ASL $E0,X ; 16 E0" & vbCrLf
                m_txtProgram.Text &= "          LDA $E0,X ; B5 E0" & vbCrLf
                m_txtProgram.Text &= "          LDY $E0,X ; B4 E0" & vbCrLf
                m_txtProgram.Text &= "          LSR $E0,X ; 56 E0" & vbCrLf
                m_txtProgram.Text &= "          ORA $E0,X ; 15 E0" & vbCrLf
                m_txtProgram.Text &= "          SBC $E0,X ; F5 E0" & vbCrLf
                m_txtProgram.Text &= "          STA $E0,X ; 95 E0" & vbCrLf
                m_txtProgram.Text &= "          STY $E0,X ; 94 E0" & vbCrLf
                m_txtProgram.Text &= "          ROL $E0,X ; 36 E0" & vbCrLf
                m_txtProgram.Text &= "          ROR $E0,X ; 76 E0" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                ' Only LDX and STX have a zero page Y form, so this group has two lines.
                m_txtProgram.Text &= "          ; zero page y" & vbCrLf
                m_txtProgram.Text &= "          LDX $E0,Y ; B6 E0" & vbCrLf
                m_txtProgram.Text &= "          STX $E0,Y ; 96 E0" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                ' ($F0,X) and ($F0),Y in the next group differ only in where the closing
                ' parenthesis falls, and both list two-byte encodings.
                m_txtProgram.Text &= "          ; indexed indirect x" & vbCrLf
                m_txtProgram.Text &= "          ADC ($F0,X) ; 61 F0" & vbCrLf
                m_txtProgram.Text &= "          AND ($F0,X) ; 21 F0" & vbCrLf
                m_txtProgram.Text &= "          CMP ($F0,X) ; C1 F0" & vbCrLf
                m_txtProgram.Text &= "          EOR ($F0,X) ; 41 F0" & vbCrLf
                m_txtProgram.Text &= "          LDA ($F0,X) ; A1 F0" & vbCrLf
                m_txtProgram.Text &= "          ORA ($F0,X) ; 01 F0" & vbCrLf
                m_txtProgram.Text &= "          SBC ($F0,X) ; E1 F0" & vbCrLf
                m_txtProgram.Text &= "          STA ($F0,X) ; 81 F0" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "          ; indexed indirect Y" & vbCrLf
                m_txtProgram.Text &= "          ADC ($F0),Y ; 71 F0" & vbCrLf
                m_txtProgram.Text &= "          AND ($F0),Y ; 31 F0" & vbCrLf
                m_txtProgram.Text &= "          CMP ($F0),Y ; D1 F0" & vbCrLf
                m_txtProgram.Text &= "          EOR ($F0),Y ; 51 F0" & vbCrLf
                m_txtProgram.Text &= "          LDA ($F0),Y ; B1 F0" & vbCrLf
                m_txtProgram.Text &= "          ORA ($F0),Y ; 11 F0" & vbCrLf
                m_txtProgram.Text &= "          SBC ($F0),Y ; F1 F0" & vbCrLf
                m_txtProgram.Text &= "          STA ($F0),Y ; 91 F0" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "          ; relative" & vbCrLf
                ' Every branch targets loop, which labels the first of them, and each branch is
                ' two bytes, so the listed offsets fall by two. BCC at loop jumps back 2 from
                ' loop+2, giving FE. BCS at loop+2 jumps back 4, giving FC. The eighth, at
                ' loop+14, jumps back 16, giving F0.
                m_txtProgram.Text &= "loop      BCC loop ; 90 FE" & vbCrLf
                m_txtProgram.Text &= "          BCS loop ; B0 FC" & vbCrLf
                m_txtProgram.Text &= "          BEQ loop ; F0 FA" & vbCrLf
                m_txtProgram.Text &= "          BMI loop ; 30 F8" & vbCrLf
                m_txtProgram.Text &= "          BNE loop ; D0 F6" & vbCrLf
                m_txtProgram.Text &= "          BPL loop ; 10 F4" & vbCrLf
                m_txtProgram.Text &= "          BVC loop ; 50 F2" & vbCrLf
                m_txtProgram.Text &= "          BVS loop ; 70 F0" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                ' Accumulator shifts and rotates are written with no operand, the same mnemonics
                ' that take addresses earlier in the list.
                m_txtProgram.Text &= "          ; accumulator" & vbCrLf
                m_txtProgram.Text &= "          ASL ; 0A" & vbCrLf
                m_txtProgram.Text &= "          LSR ; 4A" & vbCrLf
                m_txtProgram.Text &= "          ROL ; 2A" & vbCrLf
                m_txtProgram.Text &= "          ROR ; 6A" & vbCrLf

            ' A loop around a JSR to a fixed hex address and a compare against $5B, followed by
            ' three data directives: byte with hex values, text with a single-quoted string, and
            ' word with values of different widths.
            Case "TESTMC4"
                m_txtProgram.Text = "*=$C000" & vbCrLf
                ' LDX mem2 refers to a label that is defined only after the code.
                m_txtProgram.Text &= "      LDX mem2  ;   - X = CBM ASCII of " & Chr(34) & "A" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "loop  TXA       ;   - A = X" & vbCrLf
                m_txtProgram.Text &= "      JSR $FFD2 ;   - print character" & vbCrLf
                m_txtProgram.Text &= "      INX       ;   - bump count" & vbCrLf
                ' $5B is 91, one more than the ASCII code 90 for Z, which matches the comment that
                ' the loop stops once X passes Z.
                m_txtProgram.Text &= "      CPX #$5B  ;   - have we gone past " & Chr(34) & "Z" & Chr(34) & "?" & vbCrLf
                m_txtProgram.Text &= "      BNE loop  ;   - no, go back and do more" & vbCrLf
                m_txtProgram.Text &= "      BRK       ;   - yes, return to 64MON" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "mem   byte $01,$02,$03" & vbCrLf
                m_txtProgram.Text &= "mem2  text 'abcdef'" & vbCrLf
                ' word lists $0123, $02 and $a00a, so a two-digit value and a lower-case value sit
                ' beside a four-digit upper-case one.
                m_txtProgram.Text &= "mem3  word $0123,$02,$a00a" & vbCrLf

            ' Lower-case assembly with forward branches, comments placed straight after an
            ' operand, and a data byte read and written by name. Starting from clc, lda #$10 and
            ' adc #$10 give $20 with carry clear, so bcc brnch is taken on that path.
            Case "TESTMC5"
                ' The origin line is followed by three tabs and a comment, and the next line is
                ' empty.
                m_txtProgram.Text = "*=$0900" & vbTab & vbTab & vbTab & ";set the start address" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "start clc" & vbCrLf
                m_txtProgram.Text &= "      lda #$10" & vbCrLf
                m_txtProgram.Text &= "      adc #$10" & vbCrLf
                m_txtProgram.Text &= "      bcc brnch" & vbCrLf
                m_txtProgram.Text &= "      adc #$20" & vbCrLf
                m_txtProgram.Text &= "      bcc brn1" & vbCrLf
                m_txtProgram.Text &= "end   rts" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "brnch ldx #$04" & vbCrLf
                ' The semicolon follows the operand cdd with no space and a tab before the comment
                ' text. cdd is defined later as byte 123.
                m_txtProgram.Text &= "      lda cdd;" & vbTab & "this will load from cdd: = value 123" & vbCrLf
                m_txtProgram.Text &= "      sta cdd;" & vbTab & "and store back to cdd" & vbCrLf
                m_txtProgram.Text &= "      rts" & vbCrLf
                m_txtProgram.Text &= "brn1  ldx #$01" & vbCrLf
                m_txtProgram.Text &= "      rts" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "cdd   byte 123" & vbCrLf

            ' Immediate operands are arithmetic expressions: 10-5, 10*5, 10+5 and 10/5 evaluate to
            ' 5, 50, 15 and 2.
            Case "TESTMC6"
                m_txtProgram.Text = "*=$C000 ; Expression test" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "      lda #10-5" & vbCrLf
                m_txtProgram.Text &= "      lda #10*5" & vbCrLf
                m_txtProgram.Text &= "      lda #10+5" & vbCrLf
                m_txtProgram.Text &= "      lda #10/5" & vbCrLf
                m_txtProgram.Text &= "      rts" & vbCrLf

            ' One backward branch (beq start) and one forward branch (beq loop), to labels defined
            ' before and after the instruction.
            Case "TESTMC7"
                m_txtProgram.Text = "*=$C000 ; branch test" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "start lda #$10" & vbCrLf
                m_txtProgram.Text &= "      beq start" & vbCrLf
                m_txtProgram.Text &= "      lda #$10" & vbCrLf
                m_txtProgram.Text &= "      beq loop" & vbCrLf
                m_txtProgram.Text &= "end   rts" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "loop  ldx #$04" & vbCrLf
                m_txtProgram.Text &= "      rts" & vbCrLf

            ' test is a symbol equal to $33, so test+1 means $34 and test+2 means $35, while
            ' label1+1 means one byte past label1. start stands alone on its line, and code lines
            ' begin with a tab.
            Case "TESTMC8"
                m_txtProgram.Text = "*=$C000 ; Label test" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "test = $33" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "start" & vbCrLf
                m_txtProgram.Text &= vbTab & "lda label1+1" & vbCrLf
                m_txtProgram.Text &= vbTab & "ldx label1" & vbCrLf
                m_txtProgram.Text &= vbTab & "lda test+1" & vbCrLf
                m_txtProgram.Text &= vbTab & "sta $d400" & vbCrLf
                m_txtProgram.Text &= vbTab & "bne st2" & vbCrLf
                m_txtProgram.Text &= vbTab & "lda test+2" & vbCrLf
                m_txtProgram.Text &= vbTab & "jsr st2" & vbCrLf
                m_txtProgram.Text &= vbTab & "jmp start" & vbCrLf
                m_txtProgram.Text &= vbTab & "rti" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                ' st2 is separated from its instruction by a tab, and the operand label2 has a
                ' trailing space before the line break.
                m_txtProgram.Text &= "st2" & vbTab & "lda label2 " & vbCrLf
                m_txtProgram.Text &= vbTab & "rts" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "labelD" & vbTab & "word $10" & vbCrLf
                m_txtProgram.Text &= "label1" & vbTab & "byte 0,1,2" & vbCrLf
                m_txtProgram.Text &= "label2" & vbTab & "byte 3" & vbCrLf
                ' Each word entry is another label's address, so the directive needs label1 and
                ' label2, both defined just above.
                m_txtProgram.Text &= "label3" & vbTab & "word label1,label2,label1" & vbCrLf

            ' A column of jsr instructions to fixed addresses under two comment headings, each
            ' with a name in its trailing comment. The origin line also carries a comment.
            Case "TESTMC9"
                m_txtProgram.Text = "*=$C000 ; Kernal/BASIC Dump test" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "; BASIC Routines" & vbCrLf
                m_txtProgram.Text &= vbTab & "jsr $a00c ; stmdsp" & vbCrLf
                m_txtProgram.Text &= vbTab & "jsr $a14d ; funlst" & vbCrLf
                m_txtProgram.Text &= vbTab & "jsr $a93b ; rem" & vbCrLf
                m_txtProgram.Text &= vbTab & "jsr $bfed ; exp" & vbCrLf
                m_txtProgram.Text &= "; Kernal Routines" & vbCrLf
                m_txtProgram.Text &= vbTab & "jsr $e112 ; bchin" & vbCrLf
                m_txtProgram.Text &= vbTab & "jsr $e394 ; init" & vbCrLf
                m_txtProgram.Text &= vbTab & "jsr $f49e ; load" & vbCrLf
                m_txtProgram.Text &= vbTab & "jsr $f5dd ; save" & vbCrLf
                m_txtProgram.Text &= vbTab & "jsr $fffe ; IRQ" & vbCrLf

            ' Shows one sprite. Per its REMs, V is the display chip base and sprite 2 takes its
            ' data from block 13. The program copies 63 DATA values to 832 onwards, then loops X
            ' from 0 to 200, writing it to both V+4 and V+5, and repeats forever through GOTO30.
            Case "SAMPLEballoon"
                m_txtProgram.Text = "1 REM UP, UP, AND AWAY" & vbCrLf
                m_txtProgram.Text &= "5 PRINT" & Chr(34) & "{home}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "7 PRINT" & Chr(34) & "THIS IS A SIMPLE SPRITE DEMO" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "10 V=53248 : REM START OF DISPLAY CHIP" & vbCrLf
                m_txtProgram.Text &= "11 POKEV+21,4:REM ENABLE SPRITE 2" & vbCrLf
                m_txtProgram.Text &= "12 POKE2042,13:REM SPRITE 2 DATA FROM BLOCK 13" & vbCrLf
                m_txtProgram.Text &= "20 FORN=0TO62 : READ Q : POKE 832+N,Q : NEXT" & vbCrLf
                m_txtProgram.Text &= "30 FORX = 0 TO 200" & vbCrLf
                m_txtProgram.Text &= "40 POKEV+4, X : REM UPDATE X COORDINATES" & vbCrLf
                m_txtProgram.Text &= "50 POKEV+5, X : REM UPDATE Y COORDINATES" & vbCrLf
                m_txtProgram.Text &= "60 NEXTX" & vbCrLf
                m_txtProgram.Text &= "70 GOTO30" & vbCrLf
                m_txtProgram.Text &= "200 DATA 0,127,0,1,255,192,3,255,224,3,231,224" & vbCrLf
                m_txtProgram.Text &= "210 DATA 7,217,240,7,223,240,7,217,240,3,231,224" & vbCrLf
                m_txtProgram.Text &= "220 DATA 3,255,224,3,255,224,2,255,160,1,127,64" & vbCrLf
                m_txtProgram.Text &= "230 DATA 1,62,64,0,156,128,0,156,128,0,73,0,0,73,0" & vbCrLf
                m_txtProgram.Text &= "240 DATA 0,62,0,0,62,0,0,62,0,0,28,0"

            ' After moving the cursor down ten times, the program prints a ball and a cursor-left
            ' code 40 times, then prints 40 more steps with extra cursor-left codes. A FOR loop of
            ' 5 between steps serves as a delay, and GOTO 20 repeats forever. Note the lower-case
            ' "to" on two FOR lines.
            Case "SAMPLEBouncingBall"
                m_txtProgram.Text = "10  REM BOUNCING BALL" & vbCrLf
                m_txtProgram.Text &= "20  PRINT " & Chr(34) & "{home}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "25  FOR X=1 to 10: PRINT " & Chr(34) & "{down}" & Chr(34) & ": NEXT" & vbCrLf
                m_txtProgram.Text &= "30  FOR BL=1 to 40" & vbCrLf
                m_txtProgram.Text &= "40  PRINT" & Chr(34) & " O{left}" & Chr(34) & ";: REM (O is a SHIFT-Q)" & vbCrLf
                m_txtProgram.Text &= "50  FOR TM=1 TO 5" & vbCrLf
                m_txtProgram.Text &= "60  NEXT TM" & vbCrLf
                m_txtProgram.Text &= "70  NEXT BL" & vbCrLf
                m_txtProgram.Text &= "75  REM MOVE BALL RIGHT TO LEFT" & vbCrLf
                m_txtProgram.Text &= "80  FOR BL=40 TO 1 STEP -1" & vbCrLf
                m_txtProgram.Text &= "90  PRINT" & Chr(34) & " {left}{left}O{left}" & Chr(34) & ";" & vbCrLf
                m_txtProgram.Text &= "100 FOR TM=1 TO 5" & vbCrLf
                m_txtProgram.Text &= "110 NEXT TM" & vbCrLf
                m_txtProgram.Text &= "120 NEXT BL" & vbCrLf
                m_txtProgram.Text &= "130 GOTO 20"

            Case "SAMPLETempConversion"
                m_txtProgram.Text = "1 REM TEMPERATURE CONVERSION PROGRAM" & vbCrLf
                m_txtProgram.Text &= "5 PRINT " & Chr(34) & "{home}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "10 PRINT " & Chr(34) & "CONVERT FROM FAHRENHEIT OR CELSIUS (F/C): " & Chr(34) & ": INPUT A$" & vbCrLf
                ' Two Chr(34) in a row produce the empty BASIC literal "".
                m_txtProgram.Text &= "20 IF A$ = " & Chr(34) & Chr(34) & " THEN 10" & vbCrLf
                m_txtProgram.Text &= "30 IF A$ = " & Chr(34) & "F" & Chr(34) & " THEN 100" & vbCrLf
                m_txtProgram.Text &= "40 IF A$ <> " & Chr(34) & "C" & Chr(34) & " THEN 10" & vbCrLf
                m_txtProgram.Text &= "50 INPUT " & Chr(34) & "ENTER DEGREES CELSIUS: " & Chr(34) & ";C" & vbCrLf
                m_txtProgram.Text &= "60 F = (C*9)/5+32" & vbCrLf
                m_txtProgram.Text &= "70 PRINT C;" & Chr(34) & " DEG. CELSIUS =" & Chr(34) & "; F ;" & Chr(34) & "DEG. FAHRENHEIT" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "80 PRINT" & vbCrLf
                m_txtProgram.Text &= "90 GOTO 10" & vbCrLf
                m_txtProgram.Text &= "100 INPUT " & Chr(34) & "ENTER DEGREES FAHRENHEIT: " & Chr(34) & ";F" & vbCrLf
                m_txtProgram.Text &= "110 C = (F-32)*5/9" & vbCrLf
                m_txtProgram.Text &= "120 PRINT F;" & Chr(34) & " DEG. FAHRENHEIT =" & Chr(34) & "; C ;" & Chr(34) & "DEG. CELSIUS" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "130 PRINT" & vbCrLf
                m_txtProgram.Text &= "140 GOTO 10"

            Case "SAMPLEGuessingGame"
                m_txtProgram.Text = "1 REM NUMBER GUESSING GAME" & vbCrLf
                m_txtProgram.Text &= "2 PRINT " & Chr(34) & "{home}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "5 INPUT " & Chr(34) & "ENTER UPPER LIMIT FOR GUESS " & Chr(34) & "; LI" & vbCrLf
                m_txtProgram.Text &= "10 NM = INT(LI*RND(1))+1" & vbCrLf
                m_txtProgram.Text &= "15 CN = 0" & vbCrLf
                m_txtProgram.Text &= "20 PRINT " & Chr(34) & "I'VE GOT THE NUMBER." & Chr(34) & ": PRINT" & vbCrLf
                m_txtProgram.Text &= "30 INPUT " & Chr(34) & "WHAT'S YOUR GUESS " & Chr(34) & "; GU" & vbCrLf
                m_txtProgram.Text &= "35 CN = CN + 1" & vbCrLf
                m_txtProgram.Text &= "40 IF GU > NM THEN PRINT " & Chr(34) & "MY NUMBER IS LOWER." & Chr(34) & " : PRINT : GOTO 30" & vbCrLf
                m_txtProgram.Text &= "50 IF GU < NM THEN PRINT " & Chr(34) & "MY NUMBER IS HIGHER." & Chr(34) & ": PRINT : GOTO 30" & vbCrLf
                m_txtProgram.Text &= "60 IF GU = NM THEN PRINT " & Chr(34) & "GREAT! YOU GOT MY NUMBER" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "65 PRINT " & Chr(34) & "IN ONLY" & Chr(34) & "; CN ;" & Chr(34) & "GUESSES." & Chr(34) & " : PRINT" & vbCrLf
                m_txtProgram.Text &= "70 PRINT " & Chr(34) & "DO YOU WANT TO TRY ANOTHER (Y/N)?" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "80 GET AN$ : IF AN$ = " & Chr(34) & Chr(34) & " THEN 80" & vbCrLf
                m_txtProgram.Text &= "90 IF AN$ = " & Chr(34) & "Y" & Chr(34) & " THEN 2" & vbCrLf
                m_txtProgram.Text &= "100 IF AN$ <> " & Chr(34) & "N" & Chr(34) & " THEN 70" & vbCrLf
                m_txtProgram.Text &= "110 END"

            Case "SAMPLEDice"
                m_txtProgram.Text = "5 PRINT " & Chr(34) & "CARE TO TRY YOUR LUCK?" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "10 PRINT " & Chr(34) & "RED DICE = " & Chr(34) & "; INT(RND(1)*6)+1" & vbCrLf
                m_txtProgram.Text &= "20 PRINT " & Chr(34) & "WHITE DICE = " & Chr(34) & "; INT(RND(1)*6)+1" & vbCrLf
                m_txtProgram.Text &= "30 PRINT " & Chr(34) & "PRESS SPACE BAR FOR ANOTHER ROLL" & Chr(34) & ": PRINT" & vbCrLf
                m_txtProgram.Text &= "40 GET A$: IF A$ = " & Chr(34) & Chr(34) & " THEN 40" & vbCrLf
                m_txtProgram.Text &= "50 IF A$ = CHR$(32) THEN 10"

            Case "SAMPLEColourBars"
                m_txtProgram.Text = "1 REM AUTOMATIC COLOR BARS" & vbCrLf
                m_txtProgram.Text &= "5 PRINT CHR$(147): REM CHR$(147) = CLR/HOME" & vbCrLf
                m_txtProgram.Text &= "10 PRINT CHR$(18); " & Chr(34) & "     " & Chr(34) & ";: REM REVERSE BAR" & vbCrLf
                m_txtProgram.Text &= "20 CL = INT(8*RND(1))+1" & vbCrLf
                m_txtProgram.Text &= "30 ON CL GOTO 40,50,60,70,80,90,100,110" & vbCrLf
                m_txtProgram.Text &= "40 PRINT CHR$(5);: GOTO 10" & vbCrLf
                m_txtProgram.Text &= "50 PRINT CHR$(28);: GOTO 10" & vbCrLf
                m_txtProgram.Text &= "60 PRINT CHR$(30);: GOTO 10" & vbCrLf
                m_txtProgram.Text &= "70 PRINT CHR$(31);: GOTO 10" & vbCrLf
                m_txtProgram.Text &= "80 PRINT CHR$(144);: GOTO 10" & vbCrLf
                m_txtProgram.Text &= "90 PRINT CHR$(156);: GOTO 10" & vbCrLf
                m_txtProgram.Text &= "100 PRINT CHR$(158);: GOTO 10" & vbCrLf
                m_txtProgram.Text &= "110 PRINT CHR$(159);: GOTO 10"

            Case "SAMPLEMusic"
                m_txtProgram.Text = "5 S=54272" & vbCrLf
                m_txtProgram.Text &= "10 FOR L=S TO S+24:POKE L,0:NEXT: REM CLEAR SOUND CHIP" & vbCrLf
                m_txtProgram.Text &= "20 POKE S+5,9:POKE S+6,0" & vbCrLf
                m_txtProgram.Text &= "30 POKE S+24,15: REM SET MAXIMUM VOLUME LEVEL" & vbCrLf
                m_txtProgram.Text &= "40 READ HF,LF,DR" & vbCrLf
                m_txtProgram.Text &= "50 IF HF<0 THEN END" & vbCrLf
                m_txtProgram.Text &= "60 POKE S+1,HF:POKE S,LF" & vbCrLf
                m_txtProgram.Text &= "70 POKE S+4,33" & vbCrLf
                m_txtProgram.Text &= "80 FOR T=1 TO DR:NEXT" & vbCrLf
                m_txtProgram.Text &= "90 POKE S+4,32:FOR T=1 TO 50:NEXT" & vbCrLf
                m_txtProgram.Text &= "100 GOTO 40" & vbCrLf
                m_txtProgram.Text &= "110 DATA 25,177,250,28,214,250" & vbCrLf
                m_txtProgram.Text &= "120 DATA 25,177,250,25,177,250" & vbCrLf
                m_txtProgram.Text &= "130 DATA 25,177,125,28,214,125" & vbCrLf
                m_txtProgram.Text &= "140 DATA 32,94,750,25,177,250" & vbCrLf
                m_txtProgram.Text &= "150 DATA 28,214,250,19,63,250" & vbCrLf
                m_txtProgram.Text &= "160 DATA 19,63,250,19,63,250" & vbCrLf
                m_txtProgram.Text &= "170 DATA 21,154,63,24,63,63" & vbCrLf
                m_txtProgram.Text &= "180 DATA 25,177,250,24,63,125" & vbCrLf
                m_txtProgram.Text &= "190 DATA 19,63,250,-1,-1,-1"

            ' Clears the same 25 registers from 54272 to 54296 and sets up one sound. Each key
            ' press then writes 17 to 54276, waits 200 counts, writes 16, waits 50 counts and
            ' returns to the prompt.
            Case "SAMPLEAttack"
                m_txtProgram.Text = "10 FOR L=54272 TO 54296:POKE L,0:NEXT" & vbCrLf
                m_txtProgram.Text &= "20 POKE 54296,15" & vbCrLf
                m_txtProgram.Text &= "30 POKE 54277,64" & vbCrLf
                m_txtProgram.Text &= "40 POKE 54273,162:POKE 54272,37" & vbCrLf
                m_txtProgram.Text &= "50 PRINT" & Chr(34) & "PRESS ANY KEY" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "60 GET K$:IF K$=" & Chr(34) & Chr(34) & " THEN 60" & vbCrLf
                m_txtProgram.Text &= "70 POKE 54276,17:FOR T=1 TO 200:NEXT" & vbCrLf
                m_txtProgram.Text &= "80 POKE 54276,16:FOR T=1 TO 50:NEXT" & vbCrLf
                m_txtProgram.Text &= "90 GOTO 50"

            Case "SAMPLEMusicScale"
                m_txtProgram.Text = "5 REM MUSICAL SCALE" & vbCrLf
                m_txtProgram.Text &= "7 FOR L=54272 TO 54296:POKE L,0:NEXT" & vbCrLf
                m_txtProgram.Text &= "10 POKE 54296,15" & vbCrLf
                m_txtProgram.Text &= "20 POKE 54277,7:POKE 54278,133" & vbCrLf
                m_txtProgram.Text &= "50 READ A" & vbCrLf
                m_txtProgram.Text &= "55 IF A=-1 THEN END" & vbCrLf
                m_txtProgram.Text &= "60 READ B" & vbCrLf
                m_txtProgram.Text &= "80 POKE 54273,A:POKE 54272,B" & vbCrLf
                m_txtProgram.Text &= "85 POKE 54276,17" & vbCrLf
                m_txtProgram.Text &= "90 FOR T=1 TO 250:NEXT:POKE 54276,16" & vbCrLf
                m_txtProgram.Text &= "95 FOR T=1 TO 50:NEXT" & vbCrLf
                m_txtProgram.Text &= "100 GOTO 20" & vbCrLf
                m_txtProgram.Text &= "110 DATA 16,195,18,209,21,31,22,96" & vbCrLf
                m_txtProgram.Text &= "120 DATA 25,30,28,49,31,165,33,135" & vbCrLf
                m_txtProgram.Text &= "999 DATA -1"

            Case "SAMPLETune"
                m_txtProgram.Text = "2 FOR L=54272 TO 54296: POKE L,0: NEXT" & vbCrLf
                m_txtProgram.Text &= "5 S=54272" & vbCrLf
                m_txtProgram.Text &= "10 POKE S+24,15: POKE S+5,88: POKE S+3,15: POKE S+2,15: POKE S+6,89" & vbCrLf
                m_txtProgram.Text &= "20 READ H: IF H=-1 THEN END" & vbCrLf
                m_txtProgram.Text &= "30 READ L" & vbCrLf
                m_txtProgram.Text &= "40 READ D" & vbCrLf
                m_txtProgram.Text &= "60 POKE S+1,H: POKE S,L: POKE S+4,65" & vbCrLf
                m_txtProgram.Text &= "80 FOR T=1 TO D: NEXT: POKE S+4,64" & vbCrLf
                m_txtProgram.Text &= "85 FOR T=1 TO 50: NEXT" & vbCrLf
                m_txtProgram.Text &= "90 GOTO 20" & vbCrLf
                m_txtProgram.Text &= "100 DATA 33,135,250,42,62,250,50,60,250,42,62,125,50,60,250" & vbCrLf
                m_txtProgram.Text &= "105 DATA 56,99,250" & vbCrLf
                m_txtProgram.Text &= "110 DATA 50,60,500,0,0,125,42,62,250,50,60,250,56,99" & vbCrLf
                m_txtProgram.Text &= "115 DATA 1000,50,60,500" & vbCrLf
                m_txtProgram.Text &= "120 DATA -1"

            ' Steps the value at S downward while S+1 stays 40. The first loop runs X from 200 to
            ' 6 in steps of -2, 98 passes; the second runs from 150 to 6, 73 passes. The program
            ' then writes 0 to S+4.
            Case "SAMPLEDoll"
                m_txtProgram.Text = "1 REM DOLL CRYING" & vbCrLf
                m_txtProgram.Text &= "5 FOR L=54272 TO 54296:POKE L,0:NEXT" & vbCrLf
                m_txtProgram.Text &= "10 S=54272:POKE S+3,15:POKE S+2,40" & vbCrLf
                m_txtProgram.Text &= "20 POKE S+24,15" & vbCrLf
                m_txtProgram.Text &= "30 POKE S+4,65" & vbCrLf
                m_txtProgram.Text &= "40 POKE S+5,15" & vbCrLf
                m_txtProgram.Text &= "50 FOR X=200 TO 5 STEP -2" & vbCrLf
                m_txtProgram.Text &= "60 POKE S+1,40:POKE S,X:NEXT" & vbCrLf
                m_txtProgram.Text &= "70 FOR X=150 TO 5 STEP -2" & vbCrLf
                m_txtProgram.Text &= "80 POKE S+1,40:POKE S,X:NEXT" & vbCrLf
                m_txtProgram.Text &= "90 POKE S+4,0"

            Case "SAMPLEShoot"
                m_txtProgram.Text = "1 REM SHOOTING" & vbCrLf
                m_txtProgram.Text &= "5 FOR L=54272 TO 54296:POKE L,0:NEXT: REM Clears SID chip" & vbCrLf
                m_txtProgram.Text &= "10 S=54272" & vbCrLf
                m_txtProgram.Text &= "20 FOR X=15 TO 0 STEP -1" & vbCrLf
                m_txtProgram.Text &= "30 POKE S+24,X" & vbCrLf
                m_txtProgram.Text &= "40 POKE S+4,129" & vbCrLf
                m_txtProgram.Text &= "50 POKE S+5,15" & vbCrLf
                m_txtProgram.Text &= "60 POKE S+1,40" & vbCrLf
                m_txtProgram.Text &= "70 POKE S,200:NEXT" & vbCrLf
                m_txtProgram.Text &= "80 POKE S+4,128" & vbCrLf
                m_txtProgram.Text &= "90 POKE S+5,0" & vbCrLf
                m_txtProgram.Text &= "100 GOTO 20"

            ' A word game. Fifty five-letter words are stored in DATA in an encoded form, and one
            ' is picked at random. Each guess must be five characters, letters only, with between
            ' one and four vowels, and is answered with how many of its letters match the secret.
            ' After 30 guesses, the word is printed.
            Case "SAMPLEJotto"
                m_txtProgram.Text = "100 PRINT " & Chr(34) & "{DOWN}JOTTO{SPACE*7}JIM BUTTERFIELD" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "120 INPUT " & Chr(34) & "{down}WANT INSTRUCTIONS" & Chr(34) & ";Z$:IF ASC(Z$)=78 GOTO 250" & vbCrLf
                m_txtProgram.Text &= "130 PRINT " & Chr(34) & "{down}TRY TO GUESS THE MYSTERY 5-LETTER WORD" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "140 PRINT " & Chr(34) & "{down}YOU MUST GUESS ONLY LEGAL 5-LETTER" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "150 PRINT " & Chr(34) & "WORDS, TOO..." & Chr(34) & vbCrLf
                m_txtProgram.Text &= "160 PRINT " & Chr(34) & "YOU WILL BE TOLD THE NUMBER OF MATCHES" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "170 PRINT " & Chr(34) & "(OR 'JOTS') OF YOUR GUESS." & Chr(34) & vbCrLf
                m_txtProgram.Text &= "180 PRINT " & Chr(34) & "{down}HINT: THE TRICK IS TO VARY SLIGHTLY" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "190 PRINT " & Chr(34) & "  FROM ONE GUESS TO THE NEXT; SO THAT" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "200 PRINT " & Chr(34) & "  IF YOU GUESS 'BATCH' AND GET 2 JOTS" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "210 PRINT " & Chr(34) & "  YOU MIGHT TRY 'BOTCH' OR 'CHART'" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "220 PRINT " & Chr(34) & "  FOR THE NEXT GUESS..." & Chr(34) & vbCrLf
                m_txtProgram.Text &= "250 DATA BXBSF,IPCCZ,DBDIF,ESFBE,PGGBM" & vbCrLf
                m_txtProgram.Text &= "260 DATA HPSHF,IBUDI,DJWJM,KPMMZ,LBZBL" & vbCrLf
                m_txtProgram.Text &= "270 DATA SBKBI,MFWFM,NJNJD,BOOFY,QJQFS" & vbCrLf
                m_txtProgram.Text &= "280 DATA RVFTU,SJWFS,QSFTT,PUUFS,FWFOU" & vbCrLf
                m_txtProgram.Text &= "290 DATA XFBWF,FYUPM,NVTIZ,AFCSB,GJAAZ" & vbCrLf
                m_txtProgram.Text &= "300 DATA UIJDL,ESVOL,GMPPE,UJHFS,GBLFS" & vbCrLf
                m_txtProgram.Text &= "310 DATA CPPUI,MZJOH,TRVBU,HBVAF,PXJOH" & vbCrLf
                m_txtProgram.Text &= "320 DATA UISFF,TJHIU,BYMFT,HSVNQ,BSFOB" & vbCrLf
                m_txtProgram.Text &= "330 DATA RVBSU,DSFFQ,CFMDI,QSFTT,TQBSL" & vbCrLf
                m_txtProgram.Text &= "340 DATA SBEBS,SVSBM,TNFMM,GSPXO,ESJGU" & vbCrLf
                m_txtProgram.Text &= "400 N=50" & vbCrLf
                m_txtProgram.Text &= "410 DIM N$(N),Z(5),Y(5)" & vbCrLf
                m_txtProgram.Text &= "420 FOR J=1 TO N: READ N$(J): NEXT J" & vbCrLf
                ' TI is read into T and divided by 1000 until below 1, then RND(-T) seeds the
                ' generator. For example, 123456 becomes 123.456 and then 0.123456.
                m_txtProgram.Text &= "430 T=TI" & vbCrLf
                m_txtProgram.Text &= "440 T=T/1000:IF T>=1 THEN GOTO 440" & vbCrLf
                m_txtProgram.Text &= "450 Z=RND(-T)" & vbCrLf
                ' RND(1)*N+1 lies between 1 and just under 51, so the subscript covers the 50
                ' loaded words once its fraction is dropped. G restarts at 0 for each new word.
                m_txtProgram.Text &= "500 G=0: N$=N$(RND(1)*N+1)" & vbCrLf
                m_txtProgram.Text &= "510 PRINT " & Chr(34) & "{down}I HAVE A FIVE LETTER WORD:" & Chr(34) & ": IF R>0 THEN 560" & vbCrLf
                m_txtProgram.Text &= "520 PRINT " & Chr(34) & "GUESS (WITH LEGAL WORDS)" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "530 PRINT " & Chr(34) & "AND I'LL TELL YOU HOW MANY" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "540 PRINT " & Chr(34) & "'JOTS', OR MATCHING LETTERS," & Chr(34) & vbCrLf
                m_txtProgram.Text &= "550 PRINT " & Chr(34) & "YOU HAVE...." & Chr(34) & vbCrLf
                m_txtProgram.Text &= "560 G=G+1: INPUT " & Chr(34) & "YOUR WORD" & Chr(34) & ";Z$" & vbCrLf
                m_txtProgram.Text &= "570 IF LEN(Z$)<>5 THEN PRINT " & Chr(34) & "YOU MUST GUESS A 5-LETTER WORD!" & Chr(34) & ": GOTO 560" & vbCrLf
                m_txtProgram.Text &= "580 V=0: H=0: M=0" & vbCrLf
                m_txtProgram.Text &= "590 FOR J=1 TO 5" & vbCrLf
                m_txtProgram.Text &= "600 Z=ASC(MID$(Z$,J,1)): Y=ASC(MID$(N$,J,1))-1: IF Y=64 THEN Y=90" & vbCrLf
                m_txtProgram.Text &= "610 IF Z<65 OR Z>90 THEN PRINT " & Chr(34) & "THAT'S NOT A WORD!" & Chr(34) & ": GOTO 560" & vbCrLf
                m_txtProgram.Text &= "620 IF Z=65 OR Z=69 OR Z=73 OR Z=79 OR Z=85 OR Z=89 THEN V=V+1" & vbCrLf
                m_txtProgram.Text &= "630 IF Z=Y THEN M=M+1" & vbCrLf
                m_txtProgram.Text &= "640 Z(J)=Z: Y(J)=Y: NEXT J" & vbCrLf
                m_txtProgram.Text &= "650 IF M=5 GOTO 800" & vbCrLf
                m_txtProgram.Text &= "660 IF V=0 OR V=5 THEN PRINT " & Chr(34) & "COME ON..WHAT KIND OF A WORD IS THAT?" & Chr(34) & ":GOTO 560" & vbCrLf
                m_txtProgram.Text &= "670 FOR J=1 TO 5: Y=Y(J)" & vbCrLf
                ' For each secret letter, the inner loop finds the first equal guess letter,
                ' counts it in H, sets that Z(K) to 0 so it cannot match again, and exits through
                ' GOTO 700. Each guess letter is therefore counted at most once.
                m_txtProgram.Text &= "680 FOR K=1 TO 5: IF Y=Z(K) THEN H=H+1:Z(K)=0:GOTO 700" & vbCrLf
                m_txtProgram.Text &= "690 NEXT K" & vbCrLf
                m_txtProgram.Text &= "700 NEXT J" & vbCrLf
                m_txtProgram.Text &= "710 PRINT" & Chr(34) & "{up}{right*19}" & Chr(34) & ";H;" & Chr(34) & "JOTS" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "720 IF G<30 GOTO 560" & vbCrLf
                m_txtProgram.Text &= "730 PRINT " & Chr(34) & "I'D BETTER TELL YOU.. WORD WAS '" & Chr(34) & ";" & vbCrLf
                m_txtProgram.Text &= "740 FOR J=1 TO 5: PRINT CHR$(Y(J));: NEXT J" & vbCrLf
                m_txtProgram.Text &= "750 PRINT" & Chr(34) & "'" & Chr(34) & ": GOTO 810" & vbCrLf
                m_txtProgram.Text &= "800 PRINT " & Chr(34) & "YOU GOT IT IN ONLY" & Chr(34) & ";G;" & Chr(34) & "GUESSES." & Chr(34) & vbCrLf
                m_txtProgram.Text &= "810 INPUT " & Chr(34) & "{down}ANOTHER WORD" & Chr(34) & ";Z$" & vbCrLf
                m_txtProgram.Text &= "820 R=1: IF ASC(Z$)<>78 GOTO 500"

            ' The first S letters are shuffled. Each turn, the player reverses the first R% of
            ' them, and the game ends when the row is in ascending order. The shuffle swaps each
            ' position with a random position from 1 to S, and the subroutine at 950 prints a
            ' digit ruler above the row.
            Case "SAMPLESequence"
                m_txtProgram.Text = "1 REM *** SEQUENCE" & vbCrLf
                m_txtProgram.Text &= "2 REM" & vbCrLf
                m_txtProgram.Text &= "3 REM *** FROM PET USER GROUP" & vbCrLf
                m_txtProgram.Text &= "4 REM *** SOFTWARE EXCHANGE" & vbCrLf
                m_txtProgram.Text &= "5 REM *** PO BOX 371" & vbCrLf
                m_txtProgram.Text &= "6 REM *** MONTGOMERYVILLE, PA 18936" & vbCrLf
                m_txtProgram.Text &= "7 REM ***" & vbCrLf
                m_txtProgram.Text &= "50 DIM A$(26)" & vbCrLf
                m_txtProgram.Text &= "100 Z$=" & Chr(34) & "ABCDEFGHIJKLMNOPQRSTUVWXYZ" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "110 Z1$=" & Chr(34) & "12345678901234567890123456" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "200 PRINT " & Chr(34) & "{clear}{down*2}ENTER LENGTH OF STRING TO BE SEQUENCED{down}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "220 INPUT " & Chr(34) & "MAXIMUM LENGTH IS 26 " & Chr(34) & ";S%" & vbCrLf
                m_txtProgram.Text &= "230 IF S%<1 OR S%>26 THEN 200" & vbCrLf
                m_txtProgram.Text &= "240 S=S%" & vbCrLf
                m_txtProgram.Text &= "300 FOR I=1 TO S" & vbCrLf
                m_txtProgram.Text &= "310 A$(I)=MID$(Z$,I,1)" & vbCrLf
                m_txtProgram.Text &= "320 NEXT I" & vbCrLf
                m_txtProgram.Text &= "400 REM RANDOMIZE STRING" & vbCrLf
                m_txtProgram.Text &= "420 FOR I=1 TO S" & vbCrLf
                m_txtProgram.Text &= "430 K=INT(RND(1)*S+1)" & vbCrLf
                m_txtProgram.Text &= "440 T$=A$(I)" & vbCrLf
                m_txtProgram.Text &= "450 A$(I)=A$(K)" & vbCrLf
                m_txtProgram.Text &= "460 A$(K)=T$" & vbCrLf
                m_txtProgram.Text &= "470 NEXT I" & vbCrLf
                m_txtProgram.Text &= "480 GOSUB 950" & vbCrLf
                m_txtProgram.Text &= "595 T=0" & vbCrLf
                m_txtProgram.Text &= "600 REM RVERSE SUBSTRING" & vbCrLf
                m_txtProgram.Text &= "605 T=T+1" & vbCrLf
                m_txtProgram.Text &= "610 INPUT " & Chr(34) & "HOW MANY TO REVERSE " & Chr(34) & ";R%" & vbCrLf
                m_txtProgram.Text &= "620 IF R%=0 GOTO 900" & vbCrLf
                m_txtProgram.Text &= "630 IF R%>0 AND R%<=S GOTO 650" & vbCrLf
                m_txtProgram.Text &= "640 PRINT " & Chr(34) & "MUST BE BETWEEN 1 AND " & Chr(34) & ";S: GOTO 610" & vbCrLf
                m_txtProgram.Text &= "650 R=INT(R%/2)" & vbCrLf
                m_txtProgram.Text &= "660 FOR I=1 TO R" & vbCrLf
                m_txtProgram.Text &= "670 T$=A$(I)" & vbCrLf
                m_txtProgram.Text &= "680 A$(I)=A$(R%-I+1)" & vbCrLf
                m_txtProgram.Text &= "690 A$(R%-I+1)=T$" & vbCrLf
                m_txtProgram.Text &= "700 NEXT I" & vbCrLf
                m_txtProgram.Text &= "750 GOSUB 950" & vbCrLf
                ' C starts at 1 and is set to 0 by any adjacent pair not in ascending order, so
                ' C=1 after the loop means the row is sorted.
                m_txtProgram.Text &= "800 C=1: FOR I=1 TO S-1" & vbCrLf
                m_txtProgram.Text &= "810 IF A$(I)<A$(I+1) GOTO 830" & vbCrLf
                m_txtProgram.Text &= "820 C=0" & vbCrLf
                m_txtProgram.Text &= "830 NEXT I" & vbCrLf
                m_txtProgram.Text &= "840 IF C=0 GOTO 600" & vbCrLf
                m_txtProgram.Text &= "850 PRINT " & Chr(34) & "{down}YOU DID IT IN " & Chr(34) & ";T;" & Chr(34) & " TRIES" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "900 REM CHECK FOR ANOTHER GAME" & vbCrLf
                m_txtProgram.Text &= "910 INPUT " & Chr(34) & "{down}WANT TO PLAY AGAIN " & Chr(34) & ";Y$" & vbCrLf
                ' Any answer starting with Y, the answer OK, and the answer 1 all start a new
                ' game; anything else reaches END.
                m_txtProgram.Text &= "920 IF LEFT$(Y$,1)=" & Chr(34) & "Y" & Chr(34) & " OR Y$=" & Chr(34) & "OK" & Chr(34) & " OR Y$=" & Chr(34) & "1" & Chr(34) & " GOTO 200" & vbCrLf
                m_txtProgram.Text &= "930 END" & vbCrLf
                m_txtProgram.Text &= "950 PRINT" & vbCrLf
                m_txtProgram.Text &= "960 PRINT LEFT$(Z1$,S)" & vbCrLf
                m_txtProgram.Text &= "970 FOR I=1 TO S: PRINT A$(I);: NEXT I" & vbCrLf
                m_txtProgram.Text &= "980 PRINT " & Chr(34) & "{down}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "990 RETURN"

            Case "SAMPLEPiano"
                m_txtProgram.Text = "90 REM piano keyboard" & vbCrLf
                m_txtProgram.Text &= "100 PRINT" & Chr(34) & "{clear}{lcase} {rvson} {right} {right} {194} {right} {right} {right} {194} {right} {right} {194} {right} {right} " & Chr(34) & vbCrLf
                m_txtProgram.Text &= "110 PRINT" & Chr(34) & " {rvson} {right} {right} {194} {right} {right} {right} {194} {right} {right} {194} {right} {right} " & Chr(34) & vbCrLf
                m_txtProgram.Text &= "120 PRINT" & Chr(34) & " {rvson} {right} {right} {194} {right} {right} {right} {194} {right} {right} {194} {right} {right} " & Chr(34) & vbCrLf
                m_txtProgram.Text &= "130 PRINT" & Chr(34) & " {rvson} {194} {194} {194} {194} {194} {194} {194} {194} {194} {194} {194} {194} " & Chr(34) & vbCrLf
                m_txtProgram.Text &= "140 PRINT" & Chr(34) & " {rvson}q{194}w{194}e{194}r{194}t{194}y{194}u{194}i{194}o{194}p{194}@{194}*{194}^" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "150 PRINT" & Chr(34) & "{down}'space' for solo or polyphonic" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "160 PRINT" & Chr(34) & "{down}'f1,f3,f5,f7' octave selection" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "170 PRINT" & Chr(34) & "{down}'f2,f4,f6,f8' waveform{DOWN}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "180 PRINT" & Chr(34) & "hang on, setting up frequency table..." & Chr(34) & vbCrLf
                ' 13*4096+1024 is 54272, the same base the other sound samples use. K is
                ' dimensioned to 255, so any character code from GET can index it.
                m_txtProgram.Text &= "190 S=13*4096+1024: DIM F(26): DIM K(255)" & vbCrLf
                m_txtProgram.Text &= "200 FOR I=0 TO 28: POKE S+I,0: NEXT" & vbCrLf
                ' F1 starts at 7040 and is divided by the twelfth root of 2 on each pass, while
                ' the table fills from the top. So F(26) = 7040*5.8+30 = 40862, and twelve entries
                ' lower, F(14) = 3520*5.8+30 = 20446.
                m_txtProgram.Text &= "210 F1=7040: FOR I=1 TO 26: F(27-I)=F1*5.8+30: F1=F1/2^(1/12): NEXT" & vbCrLf
                m_txtProgram.Text &= "220 K$=" & Chr(34) & "q2w3er5t6y7ui9o0p@-*\^" & Chr(34) & vbCrLf
                ' Each of the 22 keys in K$ gets its position, 1 to 22, stored at K(code). Codes
                ' not in K$ keep the 0 left by DIM. ASC(MID$(K$,I)) reads the first character of
                ' the tail starting at I, which is the I-th key.
                m_txtProgram.Text &= "230 FOR I=1 TO LEN(K$): K(ASC(MID$(K$,I)))=I: NEXT" & vbCrLf
                m_txtProgram.Text &= "240 PRINT " & Chr(34) & "{up}{space*38}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "250 AT=0:DE=0:SU=15:RE=9:SV=SU*16+RE:AV=AT*16+DE:WV=16:W=0:M=1:OC=4: HB=256:Z=0" & vbCrLf
                m_txtProgram.Text &= "260 FOR I=0 TO 2: POKE S+5+I*7,AT*16+DE: POKES+6+I*7,SU*16+RE" & vbCrLf
                m_txtProgram.Text &= "270 POKE S+2+I*7,4000 AND 255: POKE S+3+I*7,4000/256: NEXT" & vbCrLf
                m_txtProgram.Text &= "280 POKE S+24,15: REM+16+64:poke s+23,7" & vbCrLf
                m_txtProgram.Text &= "300 GET A$:IF A$=" & Chr(34) & Chr(34) & " THEN 300" & vbCrLf
                m_txtProgram.Text &= "310 FR=F(K(ASC(A$)))/M: T=V*7: CR=S+T+4: IF FR=Z THEN 500" & vbCrLf
                m_txtProgram.Text &= "320 POKE S+6+T,Z: REM finish dec/sus" & vbCrLf
                m_txtProgram.Text &= "325 POKE S+5+T,Z: REM finish att/rel" & vbCrLf
                m_txtProgram.Text &= "330 POKE CR,8: POKE CR,0: REM fix off" & vbCrLf
                m_txtProgram.Text &= "340 POKE S+T,FR-HB*INT(FR/HB): REM set lo" & vbCrLf
                m_txtProgram.Text &= "350 POKE S+1+T,FR/HB: REM set hi" & vbCrLf
                m_txtProgram.Text &= "360 POKE S+6+T,SV: REM set dec/sus" & vbCrLf
                m_txtProgram.Text &= "365 POKE S+5+T,AV: REM set att/rel" & vbCrLf
                m_txtProgram.Text &= "370 POKE CR,WV+1: FOR I=1 TO 50*AT: NEXT" & vbCrLf
                m_txtProgram.Text &= "375 POKE CR,WV: REM pulse" & vbCrLf
                m_txtProgram.Text &= "380 IF P=1 THEN V=V+1: IF V=3 THEN V=0" & vbCrLf
                m_txtProgram.Text &= "400 GOTO 300" & vbCrLf
                m_txtProgram.Text &= "500 IF A$=" & Chr(34) & "{F1}" & Chr(34) & " THEN M=1: OC=4: GOTO 300" & vbCrLf
                m_txtProgram.Text &= "510 IF A$=" & Chr(34) & "{F3}" & Chr(34) & " THEN M=2: OC=3: GOTO 300" & vbCrLf
                m_txtProgram.Text &= "520 IF A$=" & Chr(34) & "{F5}" & Chr(34) & " THEN M=4: OC=2: GOTO 300" & vbCrLf
                m_txtProgram.Text &= "530 IF A$=" & Chr(34) & "{F7}" & Chr(34) & " THEN M=8: OC=1: GOTO 300" & vbCrLf
                m_txtProgram.Text &= "540 IF A$=" & Chr(34) & "{F2}" & Chr(34) & " THEN W=0: WV=16: GOTO 300" & vbCrLf
                m_txtProgram.Text &= "550 IF A$=" & Chr(34) & "{F4}" & Chr(34) & " THEN W=1: WV=32: GOTO 300" & vbCrLf
                m_txtProgram.Text &= "560 IF A$=" & Chr(34) & "{F6}" & Chr(34) & " THEN W=2: WV=64: GOTO300" & vbCrLf
                m_txtProgram.Text &= "570 IF A$=" & Chr(34) & "{F8}" & Chr(34) & " THEN W=3: WV=128: GOTO300" & vbCrLf
                m_txtProgram.Text &= "580 IF A$=" & Chr(34) & " " & Chr(34) & " THEN P=1-P: GOTO 300" & vbCrLf
                m_txtProgram.Text &= "590 IF A$=" & Chr(34) & "{clear}" & Chr(34) & " THEN 200" & vbCrLf
                m_txtProgram.Text &= "600 GOTO 300" & vbCrLf
                m_txtProgram.Text &= "800 PRINT" & Chr(34) & "hit a key" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "810 GET A$: IF A$=" & Chr(34) & Chr(34) & " THEN 810: REM WAIT FOR A KEY" & vbCrLf
                m_txtProgram.Text &= "820 PRINT A$: RETURN"

            Case "SAMPLEGorf"
                m_txtProgram.Text = "20 REM the hot air gorf" & vbCrLf
                m_txtProgram.Text &= "30 VIC=53248:REM THIS IS WHERE THE VIC REGISTERS BEGIN" & vbCrLf
                m_txtProgram.Text &= "35 POKEVIC+21,1:REM ENABLE SPRITE 0" & vbCrLf
                m_txtProgram.Text &= "36 POKEVIC+33,14:REM SET BACKGROUND COLOR TO LIGHT BLUE" & vbCrLf
                m_txtProgram.Text &= "37 POKEVIC+23,1:REM EXPAND SPRITE 0 IN Y" & vbCrLf
                m_txtProgram.Text &= "38 POKEVIC+29,1:REM EXPAND SPRITE 0 IN X" & vbCrLf
                m_txtProgram.Text &= "40 POKE2040,192:REM SET SPRITE 0'S POINTER" & vbCrLf
                m_txtProgram.Text &= "50 POKEVIC+28,1:REM TURN ON MULTICOLOR" & vbCrLf
                m_txtProgram.Text &= "60 POKEVIC+37,7:REM SET MULTICOLOR 0" & vbCrLf
                m_txtProgram.Text &= "70 POKEVIC+38,4:REM SET MULTICOLOR 1" & vbCrLf
                m_txtProgram.Text &= "180 POKEVIC+0,100:REM SET SPRITE 0'S X POSITION" & vbCrLf
                m_txtProgram.Text &= "190 POKEVIC+1,100:REM SET SPRITE 0'S Y POSITION" & vbCrLf
                m_txtProgram.Text &= "220 POKEVIC+39,2:REM SET SPRITE 0'S COLOR" & vbCrLf
                m_txtProgram.Text &= "290 FORY=0TO63:REM BYTE COUNTER WITH SPRITE LOOP" & vbCrLf
                m_txtProgram.Text &= "300 READA:REM READ IN A BYTE" & vbCrLf
                m_txtProgram.Text &= "310 POKE12288+Y,A:REM STORE THE DATA IN SPRITE AREA" & vbCrLf
                m_txtProgram.Text &= "320 NEXT Y:REM CLOSE LOOP" & vbCrLf
                m_txtProgram.Text &= "330 DX=1:DY=1" & vbCrLf
                m_txtProgram.Text &= "340 X=PEEK(VIC):REM LOOK AT SPRITE 0'S X POSITION" & vbCrLf
                m_txtProgram.Text &= "350 Y=PEEK(VIC+1):REM LOOK AT SPRITE 0'S Y POSITION" & vbCrLf
                m_txtProgram.Text &= "360 IFY=50ORY=208THEN DY=-DY:REM IF Y IS ON THE EDGE OF THE..." & vbCrLf
                m_txtProgram.Text &= "370 REM SCREEN, THEN REVERSE DELTA Y" & vbCrLf
                m_txtProgram.Text &= "380 IFX=24AND(PEEK(VIC+16)AND1)=0THENDX=-DX:REM IF SPRITE IS..." & vbCrLf
                m_txtProgram.Text &= "390 REM TOUCHING THE LEFT EDGE, THEN REVERSE IT" & vbCrLf
                m_txtProgram.Text &= "400 IFX=40AND(PEEK(VIC+16)AND1)=1THENDX=-DX:REM IF SPRITE IS..." & vbCrLf
                m_txtProgram.Text &= "410 REM TOUCHING THE RIGHT EDGE, THEN REVERSE IT" & vbCrLf
                m_txtProgram.Text &= "420 IFX=255ANDDX=1THENX=-1:SIDE=1" & vbCrLf
                m_txtProgram.Text &= "430 REM SWITCH TO OTHER SIDE OF THE SCREEN" & vbCrLf
                m_txtProgram.Text &= "440 IFX=0ANDDX=-1THENX=256:SIDE=0" & vbCrLf
                m_txtProgram.Text &= "450 REM SWITCH TO OTHER SIDE OF THE SCREEN" & vbCrLf
                m_txtProgram.Text &= "460 X=X+DX:REM ADD DELTA X TO X" & vbCrLf
                m_txtProgram.Text &= "470 X=XAND255:REM MAKE SURE THAT X IS IN ALLOWED RANGE" & vbCrLf
                m_txtProgram.Text &= "480 Y=Y+DY:REM ADD DELTA Y TO Y" & vbCrLf
                m_txtProgram.Text &= "485 POKEVIC+16,SIDE" & vbCrLf
                m_txtProgram.Text &= "490 POKEVIC,X:REM PUT NEW X VALUE INTO SPRITE 0'S X POSITION" & vbCrLf
                m_txtProgram.Text &= "510 POKEVIC+1,Y:REM PUT NEW Y VALUE INTO SPRITE 0'S Y POSITION" & vbCrLf
                m_txtProgram.Text &= "520 GETA$:REM GET A KEY FROM THE KEYBOARD" & vbCrLf
                m_txtProgram.Text &= "521 IFA$=" & Chr(34) & "M" & Chr(34) & "THENPOKEVIC+28,1:REM USER SELECTED MULTICOLOR" & vbCrLf
                m_txtProgram.Text &= "522 IFA$=" & Chr(34) & "H" & Chr(34) & "THENPOKEVIC+28,0:REM USER SELECTED HIGH RESOLUTION" & vbCrLf
                m_txtProgram.Text &= "530 GOTO340" & vbCrLf
                m_txtProgram.Text &= "600 REM ***** SPRITE DATA *****" & vbCrLf
                m_txtProgram.Text &= "610 DATA64,0,1,16,170,4,6,170,144,10,170,160,42,170,168,41,105,104,169" & vbCrLf
                m_txtProgram.Text &= "620 DATA235,106,169,235,106,169,235,106,170,170,170,170,170,170,170,170" & vbCrLf
                m_txtProgram.Text &= "630 DATA170,170,170,170,166,170,154,169,85,106,170,85,170,42,170,168,10" & vbCrLf
                m_txtProgram.Text &= "640 DATA170,160,1,0,64,1,0,64,5,0,80,0"

            ' Reads three 63-byte shapes into blocks at 12288, 12352 and 12416. The pointer P
            ' cycles 192, 193, 194 while X sweeps from 0 to 347 with its high part in V+16. On
            ' pointers 192 and 193, a GOSUB writes 129 then 128 to S+4 or S+11, registers 7 apart.
            Case "SAMPLEDancingMouse"
                m_txtProgram.Text = "1 REM DANCING MOUSE" & vbCrLf
                m_txtProgram.Text &= "5 S=54272:POKES+24,15:POKES,220:POKES+1,68:POKES+5,15:POKES+6,215" & vbCrLf
                m_txtProgram.Text &= "10 POKES+7,120:POKES+8,100:POKES+12,15:POKES+13,215" & vbCrLf
                m_txtProgram.Text &= "15 PRINT" & Chr(34) & "{clear}" & Chr(34) & ":V=53248:POKEV+21,1" & vbCrLf
                ' Each loop reads 63 values into a block that starts 64 bytes after the previous
                ' one, and 192*64 = 12288, so the pointer values 192 to 194 select these blocks.
                m_txtProgram.Text &= "20 FORS1=12288TO12350:READQ1:POKES1,Q1:NEXT" & vbCrLf
                m_txtProgram.Text &= "25 FORS2=12352TO12414:READQ2:POKES2,Q2:NEXT" & vbCrLf
                m_txtProgram.Text &= "30 FORS3=12416TO12478:READQ3:POKES3,Q3:NEXT" & vbCrLf
                m_txtProgram.Text &= "35 POKEV+39,15:POKEV+1,68" & vbCrLf
                m_txtProgram.Text &= "40 PRINTTAB(160)" & Chr(34) & "{white}I AM THE DANCING MOUSE!{ltblue}" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "45 P=192" & vbCrLf
                m_txtProgram.Text &= "50 FORX=0TO347STEP3" & vbCrLf
                ' X exceeds 255, so it is split into two parts. For X=300, RX = INT(300/256) = 1
                ' and LX = 300-256 = 44; LX goes to V and RX to V+16.
                m_txtProgram.Text &= "55 RX=INT(X/256):LX=X-RX*256" & vbCrLf
                m_txtProgram.Text &= "60 POKEV,LX:POKEV+16,RX" & vbCrLf
                m_txtProgram.Text &= "70 IFP=192THENGOSUB200" & vbCrLf
                m_txtProgram.Text &= "75 IFP=193THENGOSUB300" & vbCrLf
                m_txtProgram.Text &= "80 POKE2040,P:FORT=1TO60:NEXT" & vbCrLf
                ' P advances 192, 193, 194 and wraps to 192, so each step of X shows the next
                ' shape.
                m_txtProgram.Text &= "85 P=P+1:IFP>194THENP=192" & vbCrLf
                m_txtProgram.Text &= "90 NEXT" & vbCrLf
                m_txtProgram.Text &= "95 END" & vbCrLf
                m_txtProgram.Text &= "100 DATA30,0,120,63,0,252,127,129,254,127,129,254,127,189,254,127,255,254" & vbCrLf
                m_txtProgram.Text &= "101 DATA63,255,252,31,187,248,3,187,192,1,255,128,3,189,192,1,231,128,1,255,0" & vbCrLf
                m_txtProgram.Text &= "102 DATA31,255,0,0,124,0,0,254,0,1,199,32,3,131,224,7,1,192,1,192,0,3,192,0" & vbCrLf
                m_txtProgram.Text &= "103 DATA30,0,120,63,0,252,127,129,254,127,129,254,127,189,254,127,255,254" & vbCrLf
                m_txtProgram.Text &= "104 DATA63,255,252,31,221,248,3,221,192,1,255,128,3,255,192,1,195,128,1,231,3" & vbCrLf
                m_txtProgram.Text &= "105 DATA31,255,255,0,124,0,0,254,0,1,199,0,7,1,128,7,0,204,1,128,124,7,128,56" & vbCrLf
                m_txtProgram.Text &= "106 DATA30,0,120,63,0,252,127,129,254,127,129,254,127,189,254,127,255,254" & vbCrLf
                m_txtProgram.Text &= "107 DATA63,255,252,31,221,248,3,221,192,1,255,134,3,189,204,1,199,152,1,255,48" & vbCrLf
                m_txtProgram.Text &= "108 DATA1,255,224,1,252,0,3,254,0" & vbCrLf
                m_txtProgram.Text &= "109 DATA7,14,0,204,14,0,248,56,0,112,112,0,0,60,0,-1" & vbCrLf
                m_txtProgram.Text &= "200 POKES+4,129:POKES+4,128:RETURN" & vbCrLf
                m_txtProgram.Text &= "300 POKES+11,129:POKES+11,128:RETURN"

            ' With the keyboard and I/O turned off, as the REMs note, it copies 64 characters of 8
            ' bytes each from 53248 into RAM at 12288 and points the character base there. It then
            ' redefines characters 60 to 63 from 32 DATA values, prints them, and restores the
            ' normal set after a key press.
            Case "SAMPLEProgChars"
                m_txtProgram.Text = "10 REM * EXAMPLE 1 *" & vbCrLf
                m_txtProgram.Text &= "20 REM CREATING PROGRAMMABLE CHARACTERS" & vbCrLf
                m_txtProgram.Text &= "31 POKE 56334,PEEK(56334)AND254: REM TURN OFF KB" & vbCrLf
                m_txtProgram.Text &= "32 POKE 1,PEEK(1)AND251: REM TURN OFF I/O" & vbCrLf
                m_txtProgram.Text &= "35 FOR I=0TO63: REM CHARACTER RANGE TO BE COPIED" & vbCrLf
                m_txtProgram.Text &= "36 FOR J=0TO7: REM COPY ALL 8 BYTES PER CHARACTER" & vbCrLf
                ' I*8+J covers offsets 0 to 511 in both areas: 64 characters of 8 bytes, 512 bytes
                ' copied.
                m_txtProgram.Text &= "37 POKE 12288+I*8+J,PEEK(53248+I*8+J): REM COPY A BYTE" & vbCrLf
                m_txtProgram.Text &= "38 NEXT J:NEXT I: REM GOTO NEXT BYTE OR CHARACTER" & vbCrLf
                m_txtProgram.Text &= "39 POKE 1,PEEK(1)OR4:POKE 56334,PEEK(56334)OR1: REM TURN ON I/O AND KB" & vbCrLf
                m_txtProgram.Text &= "40 POKE 53272,(PEEK(53272)AND240)+12: REM SET CHAR POINTER TO MEM. 12288" & vbCrLf
                m_txtProgram.Text &= "60 FOR CHAR=60TO63: REM PROGRAM CHARACTERS 60 THRU 63" & vbCrLf
                m_txtProgram.Text &= "80 FOR BYTE=0TO7: REM DO ALL 8 BYTES OF A CHARACTER" & vbCrLf
                m_txtProgram.Text &= "100 READ NUMBER: REM READ IN 1/8TH OF CHARACTER DATA" & vbCrLf
                ' For CHAR=60 and BYTE=0, the address is 12288+480 = 12768. The four DATA lines
                ' give 8 values per character, 32 in all, matching the two loops.
                m_txtProgram.Text &= "120 POKE 12288+(8*CHAR)+BYTE,NUMBER: REM STORE THE DATA IN MEMORY" & vbCrLf
                m_txtProgram.Text &= "140 NEXT BYTE:NEXT CHAR: REM ALSO COULD BE NEXT BYTE, CHAR" & vbCrLf
                m_txtProgram.Text &= "150 PRINT CHR$(147)TAB(255)CHR$(60);" & vbCrLf
                m_txtProgram.Text &= "155 PRINT CHR$(61)TAB(55)CHR$(62)CHR$(63)" & vbCrLf
                m_txtProgram.Text &= "160 REM LINE 150 PUTS THE NEWLY DEFINED CHARACTERS ON THE SCREEN" & vbCrLf
                m_txtProgram.Text &= "170 GET A$: REM WAIT FOR USER TO PRESS A KEY" & vbCrLf
                m_txtProgram.Text &= "180 IF A$=" & Chr(34) & Chr(34) & "THEN GOTO170: REM IF NO KEYS WERE PRESSED, TRY AGAIN!" & vbCrLf
                m_txtProgram.Text &= "190 POKE 53272,21: REM RETURN TO NORMAL CHARACTERS" & vbCrLf
                m_txtProgram.Text &= "200 DATA 4,6,7,5,7,7,3,3: REM DATA FOR CHARACTER 60" & vbCrLf
                m_txtProgram.Text &= "210 DATA 32,96,224,160,224,224,192,192: REM DATA FOR CHARACTER 61" & vbCrLf
                m_txtProgram.Text &= "220 DATA 7,7,7,31,31,95,143,127: REM DATA FOR CHARACTER 62" & vbCrLf
                m_txtProgram.Text &= "230 DATA 224,224,224,248,248,248,240,224: REM DATA FOR CHARACTER 63" & vbCrLf
                m_txtProgram.Text &= "240 END"

            Case "SAMPLEMoreBalloons"
                m_txtProgram.Text = "10 REM SPRITE EXAMPLE 2..." & vbCrLf
                m_txtProgram.Text &= "20 REM THE HOT AIR BALLOON AGAIN" & vbCrLf
                m_txtProgram.Text &= "30 VIC=13*4096:REM THIS IS WHERE THE VIC REGISTERS BEGIN" & vbCrLf
                m_txtProgram.Text &= "35 POKEVIC+21,63:REM ENABLE SPRITES 0 THRU 5" & vbCrLf
                m_txtProgram.Text &= "36 POKEVIC+33,14:REM SET BACKGROUND COLOR TO LIGHT BLUE" & vbCrLf
                m_txtProgram.Text &= "37 POKEVIC+23,3:REM EXPAND SPRITES 0 AND 1 IN Y" & vbCrLf
                m_txtProgram.Text &= "38 POKEVIC+29,3:REM EXPAND SPRITES 0 AND 1 IN X" & vbCrLf
                m_txtProgram.Text &= "40 POKE2040,192:REM SET SPRITE 0'S POINTER" & vbCrLf
                m_txtProgram.Text &= "50 POKE2041,193:REM SET SPRITE 1'S POINTER" & vbCrLf
                m_txtProgram.Text &= "60 POKE2042,192:REM SET SPRITE 2'S POINTER" & vbCrLf
                m_txtProgram.Text &= "70 POKE2043,193:REM SET SPRITE 3'S POINTER" & vbCrLf
                m_txtProgram.Text &= "80 POKE2044,192:REM SET SPRITE 4'S POINTER" & vbCrLf
                m_txtProgram.Text &= "90 POKE2045,193:REM SET SPRITE 5'S POINTER" & vbCrLf
                m_txtProgram.Text &= "100 POKEVIC+4,30:REM SET SPRITE 2'S X POSITION" & vbCrLf
                m_txtProgram.Text &= "110 POKEVIC+5,58:REM SET SPRITE 2'S Y POSITION" & vbCrLf
                m_txtProgram.Text &= "120 POKEVIC+6,65:REM SET SPRITE 3'S X POSITION" & vbCrLf
                m_txtProgram.Text &= "130 POKEVIC+7,58:REM SET SPRITE 3'S Y POSITION" & vbCrLf
                m_txtProgram.Text &= "140 POKEVIC+8,100:REM SET SPRITE 4'S X POSITION" & vbCrLf
                m_txtProgram.Text &= "150 POKEVIC+9,58:REM SET SPRITE 4'S Y POSITION" & vbCrLf
                m_txtProgram.Text &= "160 POKEVIC+10,100:REM SET SPRITE 5'S X POSITION" & vbCrLf
                m_txtProgram.Text &= "170 POKEVIC+11,58:REM SET SPRITE 5'S Y POSITION" & vbCrLf
                m_txtProgram.Text &= "175 PRINT" & Chr(34) & "{white}{clear}" & Chr(34) & "TAB(15)" & Chr(34) & "THIS IS TWO HIRES SPRITES" & Chr(34) & ";" & vbCrLf
                m_txtProgram.Text &= "176 PRINTTAB(55)" & Chr(34) & "ON TOP OF EACH OTHER" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "180 POKEVIC+0,100:REM SET SPRITE 0'S X POSITION" & vbCrLf
                m_txtProgram.Text &= "190 POKEVIC+1,100:REM SET SPRITE 0'S Y POSITION" & vbCrLf
                m_txtProgram.Text &= "200 POKEVIC+2,100:REM SET SPRITE 1'S X POSITION" & vbCrLf
                m_txtProgram.Text &= "210 POKEVIC+3,100:REM SET SPRITE 1'S Y POSITION" & vbCrLf
                m_txtProgram.Text &= "220 POKEVIC+39,1:REM SET SPRITE 0'S COLOR" & vbCrLf
                m_txtProgram.Text &= "230 POKEVIC+41,1:REM SET SPRITE 2'S COLOR" & vbCrLf
                m_txtProgram.Text &= "240 POKEVIC+43,1:REM SET SPRITE 4'S COLOR" & vbCrLf
                m_txtProgram.Text &= "250 POKEVIC+40,6:REM SET SPRITE 1'S COLOR" & vbCrLf
                m_txtProgram.Text &= "260 POKEVIC+42,6:REM SET SPRITE 3'S COLOR" & vbCrLf
                m_txtProgram.Text &= "270 POKEVIC+44,6:REM SET SPRITE 5'S COLOR" & vbCrLf
                m_txtProgram.Text &= "280 FORX=192TO193:REM THE START OF THE LOOP THAT DEFINES THE SPRITES" & vbCrLf
                m_txtProgram.Text &= "290 FORY=0TO63:REM BYTE COUNTER WITH SPRITE LOOP" & vbCrLf
                m_txtProgram.Text &= "300 READA:REM READ IN A BYTE" & vbCrLf
                m_txtProgram.Text &= "310 POKEX*64+Y,A:REM STORE THE DATA IN SPRITE AREA" & vbCrLf
                m_txtProgram.Text &= "320 NEXTY,X:REM CLOSE LOOPS" & vbCrLf
                m_txtProgram.Text &= "330 DX=1:DY=1" & vbCrLf
                m_txtProgram.Text &= "340 X=PEEK(VIC):REM LOOK AT SPRITE 0'S X POSITION" & vbCrLf
                m_txtProgram.Text &= "350 IFY=50ORY=208THENDY=-DY:REM IF Y IS ON THE EDGE OF THE..." & vbCrLf
                m_txtProgram.Text &= "370 REM SCREEN, THEN REVERSE DELTA Y" & vbCrLf
                m_txtProgram.Text &= "380 IFX=24AND(PEEK(VIC+16)AND1)=0THENDX=-DX:REM IF SPRITE IS..." & vbCrLf
                m_txtProgram.Text &= "390 REM TOUCHING THE LEFT EDGE, THEN REVERSE IT" & vbCrLf
                m_txtProgram.Text &= "400 IFX=40AND(PEEK(VIC+16)AND1)=1THENDX=-DX:REM IF SPRITE IS..." & vbCrLf
                m_txtProgram.Text &= "410 REM TOUCHING THE RIGHT EDGE, THEN REVERSE IT" & vbCrLf
                ' SIDE is 3 here instead of the 1 used in SAMPLEGorf, because the same X is
                ' written for both sprite 0 and sprite 1.
                m_txtProgram.Text &= "420 IFX=255ANDDX=1THENX=-1:SIDE=3" & vbCrLf
                m_txtProgram.Text &= "430 REM SWITCH TO OTHER SIDE OF THE SCREEN" & vbCrLf
                m_txtProgram.Text &= "440 IFX=0ANDDX=-1THENX=256:SIDE=0" & vbCrLf
                m_txtProgram.Text &= "450 REM SWITCH TO OTHER SIDE OF THE SCREEN" & vbCrLf
                m_txtProgram.Text &= "460 X=X+DX:REM ADD DELTA X TO X" & vbCrLf
                m_txtProgram.Text &= "470 X=XAND255:REM MAKE SURE X IS IN ALLOWED RANGE" & vbCrLf
                m_txtProgram.Text &= "480 Y=Y+DY:REM ADD DELTA Y TO Y" & vbCrLf
                m_txtProgram.Text &= "485 POKEVIC+16,SIDE" & vbCrLf
                m_txtProgram.Text &= "490 POKEVIC,X:REM PUT NEW X VALUE INTO SPRITE 0'S X POSITION" & vbCrLf
                m_txtProgram.Text &= "500 POKEVIC+2,X:REM PUT NEW X VALUE INTO SPRITE 1'S X POSITION" & vbCrLf
                m_txtProgram.Text &= "510 POKEVIC+1,Y:REM PUT NEW Y VALUE INTO SPRITE 0'S Y POSITION" & vbCrLf
                m_txtProgram.Text &= "520 POKEVIC+3,Y:REM PUT NEW Y VALUE INTO SPRITE 1'S Y POSITION" & vbCrLf
                m_txtProgram.Text &= "530 GOTO340" & vbCrLf
                m_txtProgram.Text &= "600 REM ***** SPRITE DATA *****" & vbCrLf
                m_txtProgram.Text &= "610 DATA0,255,0,3,153,192,7,24,224,7,56,224,14,126,112,14,126,112,14,126" & vbCrLf
                m_txtProgram.Text &= "620 DATA112,6,126,96,7,56,224,7,56,224,1,56,128,0,153,0,0,90,0,0,56,0" & vbCrLf
                m_txtProgram.Text &= "630 DATA0,56,0,0,0,0,0,0,0,0,126,0,0,42,0,0,84,0,0,40,0,0" & vbCrLf
                m_txtProgram.Text &= "640 DATA0,0,0,0,102,0,0,231,0,0,195,0,1,129,128,1,129,128,1,129,128" & vbCrLf
                m_txtProgram.Text &= "650 DATA1,129,128,0,195,0,0,195,0,4,195,32,2,102,64,2,36,64,1,0,128" & vbCrLf
                m_txtProgram.Text &= "660 DATA1,0,128,0,153,0,0,153,0,0,0,0,0,84,0,0,42,0,0,20,0,0"

            ' Repeats SAMPLEProgChars' copy-and-redefine steps, but first ORs 16 into 53270 and
            ' sets three background colour registers; after the key press, it clears that bit
            ' again.
            Case "SAMPLEMulticolourProgChars"
                m_txtProgram.Text = "10 REM * EXAMPLE 2 *" & vbCrLf
                m_txtProgram.Text &= "20 REM CREATING MULTI COLOR PROGRAMMABLE CHARACTERS" & vbCrLf
                m_txtProgram.Text &= "31 POKE 56334,PEEK(56334)AND254:POKE1,PEEK(1)AND251" & vbCrLf
                m_txtProgram.Text &= "35 FORI=0TO63:REM CHARACTER RANGE TO BE COPIED FROM ROM" & vbCrLf
                m_txtProgram.Text &= "36 FORJ=0TO7:REM COPY ALL 8 BYTES PER CHARACTER" & vbCrLf
                m_txtProgram.Text &= "37 POKE 12288+I*8+J,PEEK(53248+I*8+J):REM COPY A BYTE" & vbCrLf
                m_txtProgram.Text &= "38 NEXT J,I:REM GOTO NEXT BYTE OR CHARACTER" & vbCrLf
                m_txtProgram.Text &= "39 POKE 1,PEEK(1)OR4:POKE 56334,PEEK(56334)OR1:REM TURN ON I/O AND KB" & vbCrLf
                m_txtProgram.Text &= "40 POKE 53272,(PEEK(53272)AND240)+12:REM SET CHAR POINTER TO MEM. 12288" & vbCrLf
                m_txtProgram.Text &= "50 POKE 53270,PEEK(53270)OR16" & vbCrLf
                m_txtProgram.Text &= "51 POKE 53281,0:REM SET BACKGROUND COLOR #0 TO BLACK" & vbCrLf
                m_txtProgram.Text &= "52 POKE 53282,2:REM SET BACKGROUND COLOR #1 TO RED" & vbCrLf
                m_txtProgram.Text &= "53 POKE 53283,7:REM SET BACKGROUND COLOR #2 TO YELLOW" & vbCrLf
                m_txtProgram.Text &= "60 FOR CHAR=60TO63:REM PROGRAM CHARACTERS 60 THRU 63" & vbCrLf
                m_txtProgram.Text &= "80 FOR BYTE=0TO7:REM DO ALL 8 BYTES OF A CHARACTER" & vbCrLf
                m_txtProgram.Text &= "100 READ NUMBER:REM READ 1/8TH OF THE CHARACTER DATA" & vbCrLf
                m_txtProgram.Text &= "120 POKE 12288+(8*CHAR)+BYTE,NUMBER:REM STORE THE DATA IN MEMORY" & vbCrLf
                m_txtProgram.Text &= "140 NEXT BYTE,CHAR" & vbCrLf
                m_txtProgram.Text &= "150 PRINT" & Chr(34) & "{CLEAR}" & Chr(34) & "TAB(255)CHR$(60)CHR$(61)TAB(55)CHR$(62)CHR$(63)" & vbCrLf
                m_txtProgram.Text &= "160 REM LINE 150 PUTS THE NEWLY DEFINED CHARACTERS ON THE SCREEN" & vbCrLf
                m_txtProgram.Text &= "170 GET A$:REM WAIT FOR USER TO PRESS A KEY" & vbCrLf
                m_txtProgram.Text &= "180 IF A$=" & Chr(34) & Chr(34) & "THEN170:REM IF NO KEYS WERE PRESSED, TRY AGAIN" & vbCrLf
                m_txtProgram.Text &= "190 POKE53272,21:POKE53270,PEEK(53270)AND239:REM RETURN TO NORMAL CHARS" & vbCrLf
                m_txtProgram.Text &= "200 DATA129,37,21,29,93,85,85,85: REM DATA FOR CHARACTER 60" & vbCrLf
                m_txtProgram.Text &= "210 DATA66,72,84,116,117,85,85,85: REM DATA FOR CHARACTER 61" & vbCrLf
                m_txtProgram.Text &= "220 DATA87,87,85,21,8,8,40,0: REM DATA FOR CHARACTER 62" & vbCrLf
                m_txtProgram.Text &= "230 DATA213,213,85,84,32,32,40,0: REM DATA FOR CHARACTER 63" & vbCrLf
                m_txtProgram.Text &= "240 END"

            Case "SAMPLEDecToHex"
                m_txtProgram.Text = "10 PRINT " & Chr(34) & "{CLEAR}" & Chr(34) & ":PRINT " & Chr(34) & "PLEASE ENTER DENARY NUMBER-" & Chr(34) & ":INPUT D" & vbCrLf
                m_txtProgram.Text &= "20 IF D >65535 THEN PRINT " & Chr(34) & "TOO LARGE-LIMIT IS 65535" & Chr(34) & ":GOSUB300:GOTO10" & vbCrLf
                m_txtProgram.Text &= "30 IF D <1 THEN PRINT " & Chr(34) & "NO NUMBERS LESS THAN 1, PLEASE" & Chr(34) & ":GOSUB300:GOTO10" & vbCrLf
                m_txtProgram.Text &= "40 IF D <> INT(D) THEN PRINT " & Chr(34) & "NO FRACTIONS, PLEASE" & Chr(34) & ":GOSUB300:GOTO10" & vbCrLf
                ' F=4096 is 16 cubed, so four digits cover the 65535 limit. H$ must start empty
                ' because digits are only appended.
                m_txtProgram.Text &= "50 F=4096:H$=" & Chr(34) & Chr(34) & vbCrLf
                m_txtProgram.Text &= "60 Y=INT(D/F)" & vbCrLf
                m_txtProgram.Text &= "70 GOSUB200" & vbCrLf
                m_txtProgram.Text &= "80 D=D-Y*F:F=INT(F/16)" & vbCrLf
                m_txtProgram.Text &= "90 IF F<1THEN 110" & vbCrLf
                m_txtProgram.Text &= "100 GOTO60" & vbCrLf
                ' Only a leading 00 is removed. 10 gives 000A and then 0A, while 256 gives 0100,
                ' which is kept as is.
                m_txtProgram.Text &= "110 IF LEFT$(H$,2)=" & Chr(34) & "00" & Chr(34) & "THEN H$=RIGHT$(H$,2)" & vbCrLf
                m_txtProgram.Text &= "120 H$=" & Chr(34) & "$" & Chr(34) & "+H$" & vbCrLf
                m_txtProgram.Text &= "130 PRINT " & Chr(34) & "HEX NUMBER IS " & Chr(34) & ";H$" & vbCrLf
                m_txtProgram.Text &= "140 END" & vbCrLf
                ' Y+48 gives the codes for 0 to 9, and Y+55 the codes for A to F, so 15 becomes
                ' 70, the letter F.
                m_txtProgram.Text &= "200 IF Y<=9 THEN H$=H$+CHR$(Y+48)" & vbCrLf
                m_txtProgram.Text &= "210 IF Y>9 THEN H$=H$+CHR$(Y+55)" & vbCrLf
                m_txtProgram.Text &= "220 RETURN" & vbCrLf
                m_txtProgram.Text &= "300 FOR N=1 TO 1000:NEXT:RETURN" & vbCrLf

            ' Walks the hex string from its rightmost character, adding each digit times a place
            ' value Y that starts at 1 and is multiplied by 16 per digit. For 1F: N=0 reads F
            ' (code 70), Q=15, D=15, Y=16; then N=1 reads 1, Q=1, and D = 15+16 = 31.
            Case "SAMPLEHexToDec"
                m_txtProgram.Text = "10 PRINT " & Chr(34) & "{CLEAR}" & Chr(34) & ":Y=1:D=0:PRINT" & Chr(34) & "PLEASE ENTER HEX NUMBER" & Chr(34) & ":INPUT H$" & vbCrLf
                m_txtProgram.Text &= "20 L=LEN(H$):FOR N=0 TO L-1" & vbCrLf
                m_txtProgram.Text &= "40 GOSUB 200:NEXT" & vbCrLf
                m_txtProgram.Text &= "50 PRINT " & Chr(34) & "DENARY NUMBER IS " & Chr(34) & ";D" & vbCrLf
                m_txtProgram.Text &= "100 END" & vbCrLf
                m_txtProgram.Text &= "200 P$=MID$(H$,L-N,1):A=ASC(P$)" & vbCrLf
                m_txtProgram.Text &= "210 IF A<48 OR A >70 THEN GOSUB 300:GOTO270" & vbCrLf
                m_txtProgram.Text &= "220 IF A<65 AND A >57 THEN GOSUB 300:GOTO270" & vbCrLf
                m_txtProgram.Text &= "230 IF A<=57 THEN Q=A-48" & vbCrLf
                m_txtProgram.Text &= "240 IF A >=65 THEN Q=A-55" & vbCrLf
                m_txtProgram.Text &= "250 IF A >=97 THEN Q=A-87" & vbCrLf
                ' D accumulates the value, and Y moves to the next place value for the character
                ' to the left.
                m_txtProgram.Text &= "260 D=D+Q*Y:Y=Y*16" & vbCrLf
                m_txtProgram.Text &= "270 RETURN" & vbCrLf
                m_txtProgram.Text &= "300 PRINT " & Chr(34) & "BAD HEX...PLEASE TRY AGAIN" & Chr(34) & ":END" & vbCrLf
                m_txtProgram.Text &= "310 FOR N=1 TO 1000:NEXT:RETURN" & vbCrLf

            ' A structured dialect with no line numbers: let with % and $ suffixes, for..next,
            ' if..then..else..endif, while..wend, repeat..until, and a procedure called with
            ' parentheses before the defproc..endproc that defines it.
            Case "TESTPBASIC1"
                m_txtProgram.Text = "let firstVariable = 10" & vbCrLf
                m_txtProgram.Text &= "let secondVariable% = 20" & vbCrLf
                m_txtProgram.Text &= "let thirdVariable = 2" & vbCrLf
                m_txtProgram.Text &= "let fourthVariable$ = " & Chr(34) & "test" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "let loopVar = 0" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "print " & Chr(34) & "for..next test" & Chr(34) & vbCrLf
                ' loopVar runs from 0 to 10 inclusive, so the body prints 11 values.
                m_txtProgram.Text &= "for loopVar = 0 to 10" & vbCrLf
                m_txtProgram.Text &= "   print loopVar" & vbCrLf
                m_txtProgram.Text &= "next" & vbCrLf
                m_txtProgram.Text &= "print " & Chr(34) & "end for..next test" & Chr(34) & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "print " & Chr(34) & "condition test1" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "thirdVariable = 2" & vbCrLf
                ' thirdVariable is 2 here, so the else branch runs. The second block sets it to 6
                ' and takes the then branch, so the same code is run down both paths.
                m_txtProgram.Text &= "if thirdVariable  > 5 then" & vbCrLf
                m_txtProgram.Text &= "  print thirdVariable;" & vbCrLf
                m_txtProgram.Text &= "  print " & Chr(34) & "is greater than 5" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "else" & vbCrLf
                m_txtProgram.Text &= "  print thirdVariable;" & vbCrLf
                m_txtProgram.Text &= "  print " & Chr(34) & "is less than 5" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "endif" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "print " & Chr(34) & "condition test2" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "thirdVariable = 6" & vbCrLf
                m_txtProgram.Text &= "if thirdVariable  > 5 then" & vbCrLf
                m_txtProgram.Text &= "  print thirdVariable;" & vbCrLf
                m_txtProgram.Text &= "  print " & Chr(34) & "is greater than 5" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "else" & vbCrLf
                m_txtProgram.Text &= "  print thirdVariable;" & vbCrLf
                m_txtProgram.Text &= "  print " & Chr(34) & "is less than 5" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "endif" & vbCrLf
                m_txtProgram.Text &= "print " & Chr(34) & "end of condition test" & Chr(34) & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "print " & Chr(34) & "while..wend test" & Chr(34) & vbCrLf
                ' firstVariable is still 10 from its let, so the loop prints 10 and 15 and stops
                ' once it reaches 20.
                m_txtProgram.Text &= "while firstVariable < 20" & vbCrLf
                m_txtProgram.Text &= "  print firstVariable " & vbCrLf
                m_txtProgram.Text &= "  firstVariable = firstVariable +5" & vbCrLf
                m_txtProgram.Text &= "wend" & vbCrLf
                m_txtProgram.Text &= "print " & Chr(34) & "end of while..wend test" & Chr(34) & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "print " & Chr(34) & "repeat..until test" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "secondVariable = 0" & vbCrLf
                ' repeat tests after the body: secondVariable starts at 0, is printed and becomes
                ' 1, and the until condition ends the loop after one pass.
                m_txtProgram.Text &= "repeat" & vbCrLf
                m_txtProgram.Text &= " print secondVariable " & vbCrLf
                m_txtProgram.Text &= " secondVariable = secondVariable +1" & vbCrLf
                m_txtProgram.Text &= "until secondVariable =1" & vbCrLf
                m_txtProgram.Text &= "print " & Chr(34) & "end of repeat..until test" & Chr(34) & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "print " & Chr(34) & "calling test procedure" & Chr(34) & vbCrLf
                ' myTestProc() is called before defproc myTestProc appears, and end stops the main
                ' flow, so the procedure body is reached only through the call.
                m_txtProgram.Text &= "myTestProc()" & vbCrLf
                m_txtProgram.Text &= "print " & Chr(34) & "called test procedure" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "end" & vbCrLf
                m_txtProgram.Text &= vbCrLf
                m_txtProgram.Text &= "defproc myTestProc" & vbCrLf
                m_txtProgram.Text &= "  print " & Chr(34) & "in test proc" & Chr(34) & vbCrLf
                m_txtProgram.Text &= "endproc"

        End Select

        ' This common tail runs after every non-refused call, including one whose name matched no
        ' case, and leaves no text highlighted.
        m_txtProgram.SelectionLength = 0
        ' Resets the main form's caption to the application name setting, replacing whatever title
        ' it had before.
        FrmMain.Text = My.Settings.cfgAppName
        ' Clear is called on FrmMain.oTrace on every non-refused call, even when no case matched
        ' and the text is unchanged.
        FrmMain.oTrace.Clear()
        ' True also comes back for an unmatched name, so it confirms only that the user did not
        ' refuse, not that new text was loaded.
        Return True
    End Function

End Class
