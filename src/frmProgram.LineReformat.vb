' Reformats one assembler source line into tab-separated columns and retypes it into the
' txtProgram editor. ReformatLine sorts the line by its first character and content: a comment
' line, a "*=" line, an assignment, a line starting with a letter, or an indented line. It returns
' either the new text or the "##NOCHANGE##" sentinel, using StripWhitespaces to normalise spacing
' before splitting into tokens. ReformatLine also sets m_bAddTab, which UpdateLine reads when it
' erases the old line and types the new one. So UpdateLine must run after the ReformatLine call
' for the same line. ReformatLinebak applies the same classification without the directive lookup.
Option Compare Text
Option Explicit On 

Imports System.Text

Partial Public Class frmProgram
    Inherits System.Windows.Forms.Form

    Private Sub txtProgram_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtProgram.KeyDown

    End Sub


    ''' <summary>
    ''' Returns the reformatted line, "##NOCHANGE##" for lines left as they are, or the untouched
    ''' line plus a newline in one assignment edge case. The checks run in a fixed order, and the
    ''' first one that matches decides the result.
    ''' </summary>
    Private Function ReformatLine(ByVal szline As String) As String

        Dim pos As Integer
        Dim rest As String
        Dim ret As String
        Dim temp_rest As String
        Dim rc As String
        Dim chk As String

        ret = ""
        rest = ""
        temp_rest = szline
        chk = ""

        ' Reset on every call so the flag reflects only the latest line; only the assignment
        ' branch clears it.
        m_bAddTab = True

        Try

            If szline.StartsWith(";") Then
                ReformatLine = "##NOCHANGE##"
                Exit Function
            End If

            ' Tested before the general "=" branch, because every "*=" line also contains "=" and
            ' would otherwise be rewritten as an assignment.
            If InStr(szline, "*=", CompareMethod.Text) > 0 Then
                ReformatLine = "##NOCHANGE##"
                Exit Function
            End If

            If InStr(szline, "=", CompareMethod.Text) > 0 Then
                ' rest takes everything from the first ";" to the end, semicolon included. Replace
                ' then strips that text from szline, so any "=" or spaces inside the comment play
                ' no part in the split.
                pos = InStr(szline, ";", CompareMethod.Text)
                If pos > 0 Then
                    rest = Mid(szline, pos)
                    szline = Replace(szline, rest, "")
                End If
                ret = StripWhitespaces(szline)
                ' All spaces and tabs go, so both sides become bare tokens. For example, "x = 5 ;
                ' init" gives rest "; init", then "x=5", parts "x" and "5", and the result
                ' "x<tab>= 5<tab>; init".
                ret = ret.Replace(" ", "")
                ret = ret.Replace(vbTab, "")
                Dim parts() As String = ret.Split(New Char() {"="c})

                ' Fewer than two parts happens when the only "=" sat inside the comment, as in
                ' "LDA ; a=b". The original line comes back with vbNewLine appended, not the
                ' sentinel.
                If parts.GetUpperBound(0) < 1 Then
                    ReformatLine = temp_rest & vbNewLine
                    Exit Function
                End If

                If rest = "" Then
                    ret = Trim(parts(0)) & vbTab & "= " & Trim(parts(1))
                Else
                    ret = Trim(parts(0)) & vbTab & "= " & Trim(parts(1)) & vbTab & Trim(rest)
                End If

                ' With the flag False, UpdateLine sends no Tab after Enter for an assignment line.
                m_bAddTab = False

                ReformatLine = ret

                Exit Function
            End If

            ' And binds tighter than Or, so this accepts either letter range. An empty szline
            ' throws on szline(0) here, and the Catch returns the empty string.
            If szline(0) >= "a" And szline(0) <= "z" Or szline(0) >= "A" And szline(0) <= "Z" Then
                pos = InStr(szline, ";", CompareMethod.Text)
                If pos > 0 Then
                    rest = Mid(szline, pos)
                    szline = Replace(szline, rest, "")
                End If
                ret = StripWhitespaces(szline)
                ' Splitting on a single space counts tokens reliably, because StripWhitespaces
                ' leaves exactly one space between tokens and none at either end.
                Dim parts() As String = ret.Split(New Char() {" "c})

                Select Case parts.GetUpperBound(0)
                    Case (0)
                        ' Whenever ContainsDirective returns anything other than
                        ' "##NODIRECTIVES##", that text replaces the line and the comment is
                        ' attached afterwards.
                        chk = AssemblerFunctions.ContainsDirective(ret)
                        If chk = "##NODIRECTIVES##" Then
                            Trace.WriteLine("one part")
                            If rest = "" Then
                                ret = Trim(parts(0))
                            Else
                                ' The tabs before the comment shrink as tokens grow: three after
                                ' one token, two after two, one after three.
                                ret = Trim(parts(0)) & vbTab & vbTab & vbTab & Trim(rest)
                                ' Cleared so the append after the Select does not attach the
                                ' comment a second time.
                                rest = ""
                            End If
                        Else
                            ret = chk
                        End If


                    Case (1)
                        chk = AssemblerFunctions.ContainsDirective(ret)
                        If chk = "##NODIRECTIVES##" Then
                            Trace.WriteLine("two parts")
                            If rest = "" Then
                                ret = Trim(parts(0)) & vbTab & Trim(parts(1))
                            Else
                                ret = Trim(parts(0)) & vbTab & Trim(parts(1)) & vbTab & vbTab & Trim(rest)
                                rest = ""
                            End If
                        Else
                            ret = chk
                        End If

                    Case (2)
                        Trace.WriteLine("three parts")
                        chk = AssemblerFunctions.ContainsDirective(ret)
                        If chk = "##NODIRECTIVES##" Then
                            If rest = "" Then
                                ret = Trim(parts(0)) & vbTab & Trim(parts(1)) & vbTab & Trim(parts(2))
                            Else
                                ret = Trim(parts(0)) & vbTab & Trim(parts(1)) & vbTab & Trim(parts(2)) & vbTab & Trim(rest)
                                rest = ""
                            End If
                        Else
                            ret = chk
                        End If


                    ' A line with four or more tokens is returned as the sentinel, unless a
                    ' directive result is available.
                    Case Else
                        Trace.WriteLine("too many parts")
                        chk = AssemblerFunctions.ContainsDirective(ret)
                        If chk = "##NODIRECTIVES##" Then
                            ReformatLine = "##NOCHANGE##"
                        Else
                            ReformatLine = chk
                        End If

                        Exit Function

                End Select

                ' rest is still non-empty here only when a directive result replaced ret; the
                ' comment then follows after one tab.
                If rest <> "" Then
                    ret = ret & vbTab & Trim(rest)
                End If
                ReformatLine = ret
                Exit Function

            End If

            ' Handled like the letter branch, but every result starts with a tab because
            ' StripWhitespaces dropped the leading whitespace. For example, "   LDA   #1" becomes
            ' "LDA #1" and then "<tab>LDA<tab>#1".
            If (szline.StartsWith(" ")) Or (szline.StartsWith(vbTab)) Then
                pos = InStr(szline, ";", CompareMethod.Text)
                If pos > 0 Then
                    rest = Mid(szline, pos)
                    szline = Replace(szline, rest, "")
                End If
                ret = StripWhitespaces(szline)
                Dim parts() As String = ret.Split(New Char() {" "c})

                Select Case parts.GetUpperBound(0)
                    Case (0)
                        chk = AssemblerFunctions.ContainsDirective(ret)
                        If chk = "##NODIRECTIVES##" Then
                            Trace.WriteLine("one part")
                            If rest = "" Then
                                ret = vbTab & Trim(parts(0))
                            Else
                                ' In this branch the comment follows two tabs after one token, and
                                ' one tab after two or three tokens.
                                ret = vbTab & Trim(parts(0)) & vbTab & vbTab & Trim(rest)
                                rest = ""
                            End If
                        Else
                            ret = chk
                        End If


                    Case (1)
                        chk = AssemblerFunctions.ContainsDirective(ret)
                        If chk = "##NODIRECTIVES##" Then
                            Trace.WriteLine("two parts")
                            If rest = "" Then
                                ret = vbTab & Trim(parts(0)) & vbTab & Trim(parts(1))
                            Else
                                ret = vbTab & Trim(parts(0)) & vbTab & Trim(parts(1)) & vbTab & Trim(rest)
                                rest = ""
                            End If
                        Else
                            ret = chk
                        End If

                    Case (2)
                        chk = AssemblerFunctions.ContainsDirective(ret)
                        If chk = "##NODIRECTIVES##" Then
                            Trace.WriteLine("three parts")
                            If rest = "" Then
                                ret = vbTab & Trim(parts(0)) & vbTab & Trim(parts(1)) & vbTab & Trim(parts(2))
                            Else
                                ret = vbTab & Trim(parts(0)) & vbTab & Trim(parts(1)) & vbTab & Trim(parts(2)) & vbTab & Trim(rest)
                                rest = ""
                            End If
                        Else
                            ret = chk
                        End If


                    Case Else
                        Trace.WriteLine("too many parts")
                        chk = AssemblerFunctions.ContainsDirective(ret)
                        If chk = "##NODIRECTIVES##" Then
                            ReformatLine = "##NOCHANGE##"
                        Else
                            ReformatLine = chk
                        End If
                        Exit Function

                End Select

                If rest <> "" Then
                    ret = ret & vbTab & Trim(rest)
                End If

                ReformatLine = ret
                Exit Function

            End If

            ' Lines starting with anything else, such as a digit or punctuation other than ";",
            ' are reported unchanged.
            rc = "##NOCHANGE##"

            ReformatLine = rc

        Catch ex As Exception
            ' Returns szline as it stands when the failure happened, so after the comment split it
            ' no longer holds the comment.
            ReformatLine = szline
        End Try

    End Function

    ''' <summary>
    ''' Classifies lines like ReformatLine but never calls ContainsDirective. With two or three
    ''' tokens, the comment is attached by the trailing append after one tab. Four or more tokens
    ''' pass through as collapsed text rather than the sentinel.
    ''' </summary>
    Private Function ReformatLinebak(ByVal szline As String) As String

        Dim pos As Integer
        Dim rest As String
        Dim ret As String
        Dim temp_rest As String

        ret = ""
        rest = ""
        temp_rest = szline

        m_bAddTab = True

        Try

            If szline.StartsWith(";") Then
                ReformatLinebak = "##NOCHANGE##"
                Exit Function
            End If

            If InStr(szline, "*=", CompareMethod.Text) > 0 Then
                ReformatLinebak = "##NOCHANGE##"
                Exit Function
            End If

            If InStr(szline, "=", CompareMethod.Text) > 0 Then
                pos = InStr(szline, ";", CompareMethod.Text)
                If pos > 0 Then
                    rest = Mid(szline, pos)
                    szline = Replace(szline, rest, "")
                End If
                ret = StripWhitespaces(szline)
                ret = ret.Replace(" ", "")
                ret = ret.Replace(vbTab, "")
                Dim parts() As String = ret.Split(New Char() {"="c})

                If parts.GetUpperBound(0) < 1 Then
                    ReformatLinebak = temp_rest & vbNewLine
                    Exit Function
                End If

                If rest = "" Then
                    ret = Trim(parts(0)) & vbTab & "= " & Trim(parts(1))
                Else
                    ret = Trim(parts(0)) & vbTab & "= " & Trim(parts(1)) & vbTab & Trim(rest)
                End If

                m_bAddTab = False

                ReformatLinebak = ret

                Exit Function
            End If

            If szline(0) >= "a" And szline(0) <= "z" Or szline(0) >= "A" And szline(0) <= "Z" Then
                pos = InStr(szline, ";", CompareMethod.Text)
                If pos > 0 Then
                    rest = Mid(szline, pos)
                    szline = Replace(szline, rest, "")
                End If
                ret = StripWhitespaces(szline)
                Dim parts() As String = ret.Split(New Char() {" "c})

                Select Case parts.GetUpperBound(0)
                    Case (0)
                        Trace.WriteLine("one part")
                        If rest = "" Then
                            ret = Trim(parts(0))
                        Else
                            ' Only the one-token case consumes rest itself; the other cases leave
                            ' it for the append after the Select.
                            ret = Trim(parts(0)) & vbTab & vbTab & vbTab & Trim(rest)
                            rest = ""
                        End If

                    Case (1)
                        Trace.WriteLine("two parts")
                        ret = Trim(parts(0)) & vbTab & Trim(parts(1))

                    Case (2)
                        Trace.WriteLine("three parts")
                        ret = Trim(parts(0)) & vbTab & Trim(parts(1)) & vbTab & Trim(parts(2))

                    ' ret still holds the collapsed text, so long lines keep single spaces between
                    ' tokens and gain the comment after one tab.
                    Case Else
                        Trace.WriteLine("too many parts")
                End Select

                If rest <> "" Then
                    ret = ret & vbTab & Trim(rest)
                End If
                ReformatLinebak = ret
                Exit Function

            End If

            If (szline.StartsWith(" ")) Or (szline.StartsWith(vbTab)) Then
                pos = InStr(szline, ";", CompareMethod.Text)
                If pos > 0 Then
                    rest = Mid(szline, pos)
                    szline = Replace(szline, rest, "")
                End If
                ret = StripWhitespaces(szline)
                Dim parts() As String = ret.Split(New Char() {" "c})

                Select Case parts.GetUpperBound(0)
                    Case (0)
                        Trace.WriteLine("one part")
                        If rest = "" Then
                            ret = vbTab & Trim(parts(0))
                        Else
                            ' Unlike ReformatLine, an indented single token gets three tabs before
                            ' its comment.
                            ret = vbTab & Trim(parts(0)) & vbTab & vbTab & vbTab & Trim(rest)
                            rest = ""
                        End If

                    Case (1)
                        Trace.WriteLine("two parts")
                        ret = vbTab & Trim(parts(0)) & vbTab & Trim(parts(1))

                    Case (2)
                        Trace.WriteLine("three parts")
                        ret = vbTab & Trim(parts(0)) & vbTab & Trim(parts(1)) & vbTab & Trim(parts(2))

                    Case Else
                        Trace.WriteLine("too many parts")
                End Select

                If rest <> "" Then
                    ret = ret & vbTab & Trim(rest)
                End If

                ReformatLinebak = ret
                Exit Function

            End If

            ' Same fallback as ReformatLine for lines starting with any other character.
            ReformatLinebak = "##NOCHANGE##"

        Catch ex As Exception
            ReformatLinebak = szline
        End Try

    End Function

    ''' <summary>
    ''' Drops leading and trailing whitespace and collapses each inner run of whitespace to one
    ''' space. For example, "&lt;tab&gt; LDA   #1 &lt;tab&gt;" becomes "LDA #1".
    ''' </summary>
    Public Function StripWhitespaces(ByVal szLine As String) As String

        Dim i As Integer, bSpace As Boolean, bLastSpace As Boolean
        Dim sb As StringBuilder
        Dim sInput As String

        sInput = szLine
        sb = New StringBuilder(sInput.Length)
        For i = 0 To sInput.Length - 1
            bLastSpace = bSpace
            bSpace = Char.IsWhiteSpace(sInput(i))
            If Not bSpace Then
                ' A space is written only before a non-whitespace character that follows
                ' whitespace, and never into an empty builder. Trailing whitespace therefore never
                ' produces a space, and bSpace starting False means the first character needs no
                ' check.
                If bLastSpace AndAlso sb.Length > 0 Then sb.Append(Space(1))
                sb.Append(sInput(i))
            End If
        Next
        StripWhitespaces = sb.ToString()

    End Function

    ''' <summary>
    ''' Rewrites the current editor line by sending keystrokes as WM_CHAR messages (258), so the
    ''' control edits text just as if the user had typed.
    ''' </summary>
    Private Sub UpdateLine(ByVal nOldLineLen As Integer, ByVal szNewLine As String)

        Dim i As Integer
        Dim nStart As Long = 0
        Dim sz As String

        ' Held True for the whole sequence of synthetic keystrokes and set back to False at the
        ' end.
        m_bIgnore = True

        ' Character 8 is Backspace; sending it nOldLineLen times deletes that many characters
        ' before the caret, so the caret must sit at the end of the old line.
        For i = 1 To nOldLineLen
            SendMessageA(txtProgram.Handle, 258, 8, nStart)
        Next

        ' Each character is sent by its Asc code, so a sentinel string passed in would be typed
        ' literally, as no check is made here.
        sz = szNewLine
        For i = 0 To sz.Length - 1
            SendMessageA(txtProgram.Handle, 258, Asc(sz(i)), nStart)
        Next

        ' Character 13 ends the line. Character 9 then indents the next line only when the
        ' preceding ReformatLine call left m_bAddTab True.
        SendMessageA(txtProgram.Handle, 258, 13, nStart)
        If m_bAddTab Then
            SendMessageA(txtProgram.Handle, 258, 9, nStart)
        End If
        ' Returns keyboard focus to the editor after the synthetic input.
        txtProgram.Focus()

        m_bIgnore = False

    End Sub

End Class
