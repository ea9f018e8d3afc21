' Stand-in for the Windows user32 calls (GetScrollPos, SetScrollPos, PostMessageA, SendMessageA,
' SendTabMessage), which Mono does not provide. It does for the text box behind the handle what the
' callers rely on: reading the first visible line, scrolling back to a line, and typing characters.
Partial Public Module Constants

    Private Const WM_CHAR As Integer = 258
    Private Const WM_HSCROLL As Integer = 276
    Private Const WM_VSCROLL As Integer = 277
    Private Const EM_GETFIRSTVISIBLELINE As Integer = 206

    Private Function FirstVisibleLine(ByVal tb As TextBoxBase) As Integer
        ' Counted from 0, as Windows does (Mono's GetLineFromCharIndex counts from 1).
        Dim nIndex As Integer = Math.Min(Math.Max(tb.GetCharIndexFromPosition(New Point(1, 1)), 0), tb.TextLength)
        Return tb.Text.Substring(0, nIndex).Split(ControlChars.Lf).Length - 1
    End Function

    ''' <summary>The first visible line of the text box for the vertical bar (1), else 0.</summary>
    Public Function GetScrollPos(ByVal hWnd As IntPtr, ByVal nBar As Integer) As Integer
        Dim tb As TextBoxBase = TryCast(Control.FromHandle(hWnd), TextBoxBase)
        If tb Is Nothing OrElse nBar <> 1 Then Return 0
        Return FirstVisibleLine(tb)
    End Function

    ''' <summary>Returns the previous position; the scrolling itself is done by the posted message.</summary>
    Public Function SetScrollPos(ByVal hWnd As IntPtr, ByVal nBar As Integer, ByVal nPos As Integer, ByVal bRedraw As Boolean) As Integer
        Return GetScrollPos(hWnd, nBar)
    End Function

    ''' <summary>Queues the message: WM_VSCROLL with SB_THUMBPOSITION scrolls to the line in the high word.</summary>
    Public Function PostMessageA(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        Dim tb As TextBoxBase = TryCast(Control.FromHandle(hWnd), TextBoxBase)
        If tb Is Nothing Then Return 0
        If wMsg = WM_VSCROLL AndAlso (wParam And &HFFFF) = 4 Then
            Dim nLine As Integer = wParam >> 16
            tb.BeginInvoke(New Action(Sub() ScrollToLine(tb, nLine)))
        End If
        Return 1
    End Function

    Private Sub ScrollToLine(ByVal tb As TextBoxBase, ByVal nLine As Integer)
        Dim nSelStart As Integer = tb.SelectionStart
        Dim nSelLength As Integer = tb.SelectionLength
        Dim nLast As Integer = tb.Lines.Length - 1
        ' Show the last line first, then the wanted one, so that it comes to the top.
        tb.Select(tb.TextLength, 0)
        tb.ScrollToCaret()
        Dim nChar As Integer = tb.GetFirstCharIndexFromLine(Math.Min(nLine, nLast))
        If nChar >= 0 Then
            tb.Select(nChar, 0)
            tb.ScrollToCaret()
        End If
        tb.Select(nSelStart, nSelLength)
    End Sub

    ''' <summary>EM_GETFIRSTVISIBLELINE gives the first visible line; WM_CHAR types a character at the caret.</summary>
    Public Function SendMessageA(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Long) As Integer
        Dim tb As TextBoxBase = TryCast(Control.FromHandle(hWnd), TextBoxBase)
        If tb Is Nothing Then Return 0
        Select Case wMsg
            Case EM_GETFIRSTVISIBLELINE
                Return FirstVisibleLine(tb)
            Case WM_CHAR
                Select Case wParam
                    Case 8
                        If tb.SelectionLength = 0 AndAlso tb.SelectionStart > 0 Then
                            Dim nStart As Integer = tb.SelectionStart - 1
                            ' A line break is two characters: remove both.
                            If nStart > 0 AndAlso tb.Text.Substring(nStart - 1, 2) = vbCrLf Then nStart -= 1
                            tb.Select(nStart, tb.SelectionStart - nStart)
                        End If
                        tb.SelectedText = ""
                    Case 13
                        tb.SelectedText = vbCrLf
                    Case Else
                        tb.SelectedText = ChrW(wParam)
                End Select
        End Select
        Return 0
    End Function

    ''' <summary>Tab stops have no counterpart in Mono's TextBox: this does nothing.</summary>
    Public Sub SendTabMessage(ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Long, ByVal lParam As Long)
    End Sub

End Module
