' Builds a control string of screen codes in txtControlString from button clicks and from
' double-clicks on a 128-row code grid, and also copies the string to the clipboard, deletes the
' last code and opens help. Every code entry goes through UpdateScreenCodes. It either appends a
' new braced token produced by CC64Basic or, when the same code is entered again, rewrites the
' trailing token into a counted form such as {X*3} or {3*X}, chosen by the cfgCodeFormatRight
' setting. The shared fields describe only the trailing token: its code, its length (the
' difference of start and end), its single form and its repeat count. DeleteLastScreenCode strips
' that token and re-derives all four fields by parsing the new trailing token, so later repeats
' still fold. The Load handler must run first, because it creates the CC64Basic instance and
' resets the fields; Option Compare Text makes the file's string comparisons case-insensitive.
Option Compare Text

Public Class frmTools
    ''' <summary>
    ''' Code of the trailing token. It is declared Integer rather than Byte so it can hold -1, a
    ''' value no Byte argument of UpdateScreenCodes can equal, which means there is no token to fold
    ''' into.
    ''' </summary>
    Private m_byLastCode As Integer
    ''' <summary>
    ''' Only end minus start is ever read, as the token length passed to Right on the text. After a
    ''' fold both values lie past the text's length, but the difference stays correct, and
    ''' DeleteLastScreenCode realigns end with the text length.
    ''' </summary>
    Private m_nLastCodeStart As Integer
    ''' <summary>
    ''' Zero at load with an empty text, so the first appended token gets start 0 and a correct
    ''' length.
    ''' </summary>
    Private m_nLastCodeEnd As Integer
    ''' <summary>
    ''' Supplies the braced text for a code and parses a token back into its code; created in the
    ''' Load handler.
    ''' </summary>
    Private m_oBasic As CC64Basic
    ''' <summary>
    ''' Single, uncounted form of the trailing token, e.g. {X} even while the text shows {X*4}.
    ''' Folds rebuild the counted form from it, so the count can grow to any number of digits.
    ''' </summary>
    Private m_strLastCode As String
    ''' <summary>
    ''' How many times in a row the trailing token's code has been entered; 1 for a plain token.
    ''' </summary>
    Private m_nLastCodeCount As Integer
    ''' <summary>
    ''' Each of these button handlers passes one fixed code to UpdateScreenCodes. Clicking the same
    ''' button again folds into a repeat count instead of appending a new token.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        UpdateScreenCodes(19)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        UpdateScreenCodes(28)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        UpdateScreenCodes(158)
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        UpdateScreenCodes(31)
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        UpdateScreenCodes(144)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        UpdateScreenCodes(5)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Selects the whole text and copies it through the TextBox, so the clipboard gets exactly
        ' what is shown. When the text is empty or only blanks, the clipboard is only cleared.
        If Trim(txtControlString.Text) <> "" Then
            txtControlString.SelectionStart = 0
            txtControlString.SelectionLength = Len(txtControlString.Text)
            Clipboard.Clear()
            txtControlString.Copy()
        Else
            Clipboard.Clear()
        End If
    End Sub

    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        UpdateScreenCodes(145)
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        UpdateScreenCodes(17)
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        UpdateScreenCodes(157)
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button11.Click
        UpdateScreenCodes(29)
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button12.Click
        UpdateScreenCodes(30)
    End Sub

    Private Sub Button13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button13.Click
        UpdateScreenCodes(129)
    End Sub

    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button14.Click
        UpdateScreenCodes(149)
    End Sub

    Private Sub Button15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button15.Click
        UpdateScreenCodes(150)
    End Sub

    Private Sub Button16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button16.Click
        UpdateScreenCodes(153)
    End Sub

    Private Sub Button17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button17.Click
        UpdateScreenCodes(151)
    End Sub

    Private Sub Button18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button18.Click
        UpdateScreenCodes(152)
    End Sub

    Private Sub Button19_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button19.Click
        UpdateScreenCodes(155)
    End Sub

    Private Sub Button20_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button20.Click
        UpdateScreenCodes(156)
    End Sub

    Private Sub Button21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button21.Click
        UpdateScreenCodes(159)
    End Sub

    Private Sub Button22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button22.Click
        UpdateScreenCodes(18)
    End Sub

    Private Sub Button23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button23.Click
        UpdateScreenCodes(146)
    End Sub

    Private Sub Button27_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button27.Click
        UpdateScreenCodes(14)
    End Sub

    Private Sub Button28_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button28.Click
        UpdateScreenCodes(142)
    End Sub

    Private Sub Button29_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button29.Click
        ' Removes the whole trailing token, counted form included, not a single repeat. Once the
        ' text is empty the call returns False and the button stays disabled until
        ' UpdateScreenCodes enables it again.
        If DeleteLastScreenCode() = False Then
            Button29.Enabled = False
        End If
    End Sub

    Private Sub Button30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button30.Click
        UpdateScreenCodes(32)
    End Sub

    Private Sub Button31_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button31.Click
        UpdateScreenCodes(154)
    End Sub

    Private Sub Button32_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button32.Click
        UpdateScreenCodes(147)
    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim nav As HelpNavigator = HelpNavigator.TableOfContents
        ' KeywordIndex overrides the initial value, so help opens on the index looked up with the
        ' keyword passed below.
        nav = HelpNavigator.KeywordIndex
        Help.ShowHelp(Me, "C64PrgGen.chm", nav, "Screen Codes")
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub frmTools_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' -1 marks that no token exists yet, so the first entry of any code appends rather than
        ' folds.
        m_byLastCode = -1
        m_nLastCodeStart = 0
        m_nLastCodeEnd = 0
        m_oBasic = New CC64Basic()
        txtControlString.Text = ""
        ' The grid is built after the state is reset; the double-click handler relies on the rows
        ' staying in the order added there.
        InitScreenCodeGrid()

    End Sub
    ''' <summary>
    ''' Single entry point for adding a code. The Byte is widened for the comparison with the
    ''' Integer field, so -1 never matches. Entering 17 twice in a row produces one counted token,
    ''' while a different code appends a new token and becomes the last code. The delete button is
    ''' enabled on both paths because the text now holds at least one token.
    ''' </summary>
    Private Sub UpdateScreenCodes(ByVal byCode As Byte)
        If (byCode = m_byLastCode) Then
            UpdateCurrentScreenCode()
        Else 'add to control string
            AddNewScreenCode(byCode)
            ' Set only on append; a fold keeps the same code.
            m_byLastCode = byCode
        End If
        Button29.Enabled = True
    End Sub
    ''' <summary>
    ''' Appends the braced text for the code and records it as the trailing token. With a text of
    ''' length 10 and a 5-character token, start takes the old end of 10 and end grows to 15. That
    ''' difference of 5 is the length later cut from the right of the text. The count resets to 1
    ''' and the single form is kept for later folds.
    ''' </summary>
    Private Sub AddNewScreenCode(ByVal byCode As Byte)
        ' The fold and delete code strip or replace exactly the first and last character of this
        ' result, so they depend on it starting with { and ending with }.
        Dim strCode As String = m_oBasic.GetScreenCodeString(byCode, True)
        m_nLastCodeStart = m_nLastCodeEnd
        m_nLastCodeEnd = m_nLastCodeEnd + Len(strCode)
        txtControlString.Text = txtControlString.Text & strCode
        m_strLastCode = strCode
        m_nLastCodeCount = 1
    End Sub
    ''' <summary>
    ''' Rewrites the trailing token in place with one more repeat. A token without * is a plain
    ''' token and becomes count 2: {X} turns into {X*2} when cfgCodeFormatRight is True, else into
    ''' {2*X}. A token that already holds * is rebuilt from the stored single form with the
    ''' incremented count, so {X*9} becomes {X*10} without parsing the old digits.
    ''' </summary>
    Private Sub UpdateCurrentScreenCode()
        ' The token is cut by the tracked length rather than by searching for {, so earlier tokens
        ' in the text do not affect which characters are taken.
        Dim strLastCode As String = Microsoft.VisualBasic.Right(txtControlString.Text, m_nLastCodeEnd - m_nLastCodeStart)
        Dim nLoc As Integer = InStr(strLastCode, "*")
        Dim strCode As String
        If nLoc = 0 Then
            If My.Settings.cfgCodeFormatRight = True Then
                ' Drops the closing } and appends *2}.
                strCode = Microsoft.VisualBasic.Left(strLastCode, Len(strLastCode) - 1) & "*2}"
            Else
                ' Drops the opening { and puts {2* in front.
                strCode = "{2*" & Microsoft.VisualBasic.Right(strLastCode, Len(strLastCode) - 1)
            End If
            m_nLastCodeCount = 2
        Else
            ' The count comes from the field, not from the text, so it stays right whatever digit
            ' width the previous count had.
            m_nLastCodeCount = m_nLastCodeCount + 1
            ' Strips the first and last character of the single form, leaving the inner text to
            ' wrap with the new count.
            strCode = Mid(m_strLastCode, 2, Len(m_strLastCode) - 2)
            If My.Settings.cfgCodeFormatRight = True Then
                strCode = "{" & strCode & "*" & m_nLastCodeCount & "}"
            Else
                strCode = "{" & m_nLastCodeCount & "*" & strCode & "}"
            End If
        End If
        Dim txt As String = txtControlString.Text
        ' Replaces exactly the trailing token's characters and keeps everything before it.
        txt = Microsoft.VisualBasic.Left(txt, Len(txt) - Len(strLastCode)) & strCode
        txtControlString.Text = txt
        ' Start is set to the full new text length, which already includes the token, so both
        ' values sit past the text. Only their difference, the new token's length, is used by the
        ' next fold or delete.
        m_nLastCodeStart = Len(txt)
        m_nLastCodeEnd = m_nLastCodeStart + Len(strCode)
    End Sub
    Private Sub OldUpdateCurrentScreenCode()
        Dim strLastCode As String = Microsoft.VisualBasic.Right(txtControlString.Text, m_nLastCodeEnd - m_nLastCodeStart)
        Dim nLoc As Integer = InStr(strLastCode, "*")
        Dim strCode As String
        If nLoc = 0 Then
            strCode = "{2*" & Microsoft.VisualBasic.Right(strLastCode, Len(strLastCode) - 1)
        Else
            strCode = Microsoft.VisualBasic.Right(strLastCode, Len(strLastCode) - 1)
            Dim nVal As Integer = Val(strCode)
            nVal = nVal + 1
            strCode = "{"
            If nVal > 10 Then
                strCode = strCode & nVal & Microsoft.VisualBasic.Right(strLastCode, Len(strLastCode) - 3)
            Else
                strCode = strCode & nVal & Microsoft.VisualBasic.Right(strLastCode, Len(strLastCode) - 2)
            End If

        End If
        Dim txt As String = txtControlString.Text
        txt = Microsoft.VisualBasic.Left(txt, Len(txt) - Len(strLastCode)) & strCode
        txtControlString.Text = txt
        m_nLastCodeStart = Len(txt)
        m_nLastCodeEnd = m_nLastCodeStart + Len(strCode)
    End Sub
    ''' <summary>
    ''' Cuts the trailing token from the text. It then finds the new trailing token by the last {,
    ''' and re-derives the code, single form and count from it so the next entry can fold into it.
    ''' Returns False with the last code reset to -1 once the text is empty, and True otherwise.
    ''' </summary>
    Private Function DeleteLastScreenCode() As Boolean
        Dim nLoc As Integer
        ' Empty, so the concatenation below appends nothing and the token is only removed.
        Dim strCode As String = ""
        Dim strLastCode As String = Microsoft.VisualBasic.Right(txtControlString.Text, m_nLastCodeEnd - m_nLastCodeStart)
        Dim txt As String = txtControlString.Text
        txt = Microsoft.VisualBasic.Left(txt, Len(txt) - Len(strLastCode)) & strCode
        txtControlString.Text = txt
        ' Realigns end with the text length, which may have drifted past it after folds.
        m_nLastCodeEnd = Len(txt)
        If m_nLastCodeEnd > 0 Then
            ' InStrRev gives a 1-based position, so minus 1 is the number of characters before the
            ' last {. With no { in the text it returns 0, and the clamp below makes the whole
            ' remaining text the trailing token.
            nLoc = InStrRev(txt, "{")
            m_nLastCodeStart = nLoc - 1
            If m_nLastCodeStart < 0 Then
                m_nLastCodeStart = 0
            End If
            strLastCode = Microsoft.VisualBasic.Right(txtControlString.Text, m_nLastCodeEnd - m_nLastCodeStart)
            ' The code is looked up from the token as it stands, counted form included.
            m_byLastCode = m_oBasic.GetScreenCode(strLastCode)
            ' The code now at the end also supplies the single form and count used by later folds.
            m_nLastCodeCount = 1
            m_strLastCode = strLastCode
            ' Only a token containing * needs its count and single form parsed; a plain token
            ' keeps count 1 and is its own single form.
            nLoc = InStr(strLastCode, "*")
            If nLoc > 0 Then
                ' Parsing assumes the count sits on the side given by the current setting.
                If My.Settings.cfgCodeFormatRight = True Then
                    nLoc = InStrRev(strLastCode, "*")
                    ' For {X*3} the last * is found and Val reads 3 from 3}, stopping at the
                    ' brace. The single form becomes the text before * plus }, giving {X}.
                    m_nLastCodeCount = Val(Mid(strLastCode, nLoc + 1))
                    m_strLastCode = Microsoft.VisualBasic.Left(strLastCode, nLoc - 1) & "}"
                Else
                    ' For {3*X} Val reads 3 from 3*X} after the opening brace. The single form is
                    ' { plus everything after the first *, giving {X}.
                    m_nLastCodeCount = Val(Mid(strLastCode, 2))
                    m_strLastCode = "{" & Mid(strLastCode, nLoc + 1)
                End If
            End If
        Else
            ' No token remains, so the next entry of any code appends.
            m_byLastCode = -1
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Fills dgScreenCodes with 128 rows, one per code, each showing the code in decimal and hex
    ''' next to an image of its character. Column order matters: the text column is added first so
    ''' Rows.Add fills it, and the image column at index 1 gets its per-row images afterwards. The
    ''' row-to-code mapping here is repeated in the double-click handler, so both must change
    ''' together.
    ''' </summary>
    Private Sub InitScreenCodeGrid()
        Dim byCode As Byte
        ' Shared width of both columns.
        Const cnSCodeWidth As Integer = 87
    
        'row style
        Dim cs As DataGridViewCellStyle = New DataGridViewCellStyle()
        With cs
            .BackColor = Color.Bisque
            .Font = New Font("Courier New", 8)
        End With
        Dim csAlt As DataGridViewCellStyle = New DataGridViewCellStyle()
        With csAlt
            .BackColor = Color.Beige
            .Font = New Font("Courier New", 8)
        End With
        ' Rows alternate between the two styles, which differ only in back colour and share the
        ' same fixed-width font.
        dgScreenCodes.RowsDefaultCellStyle = cs
        dgScreenCodes.AlternatingRowsDefaultCellStyle = csAlt
        ' The header font takes only its family from the tool grid on frmCfgTools, at size 8 bold.
        dgScreenCodes.ColumnHeadersDefaultCellStyle.Font = New Font(frmCfgTools.dgTools.DefaultCellStyle.Font.FontFamily, 8, FontStyle.Bold)

        dgScreenCodes.Rows.Clear()
        dgScreenCodes.RowHeadersVisible = False


        Dim icCbmPet40 As New DataGridViewImageColumn()
        Dim tbCode As New DataGridViewTextBoxColumn()

        Dim ico As Bitmap = My.Resources.cbmpet40
        ' Row height is the first image's height plus 4.
        dgScreenCodes.RowTemplate.Height = ico.Height + 4
        icCbmPet40.Width = cnSCodeWidth
        icCbmPet40.Image = ico
        icCbmPet40.ImageLayout = DataGridViewImageCellLayout.Normal

        icCbmPet40.HeaderText = "Upper Case"

        tbCode.HeaderText = "Code"
        tbCode.Width = cnSCodeWidth
        dgScreenCodes.Columns.Add(tbCode)
        dgScreenCodes.Columns.Add(icCbmPet40)

        Dim i As Integer = 0
        ' Sorting is turned off because the double-click handler turns the row index into a code;
        ' a re-sorted grid would make a row enter another row's code.
        For i = 0 To dgScreenCodes.Columns.Count - 1
            dgScreenCodes.Columns(i).SortMode = DataGridViewColumnSortMode.NotSortable
        Next


        ' Maps the row index to a code in 32-row blocks: rows 0–31 to 64–95, 32–63 to themselves,
        ' 64–95 to 192–223 and 96–127 to 160–191. Row 0 therefore shows 64 ($40), and row 70 gives
        ' 70 + 128 = 198.
        For i = 0 To 127
            Select Case i
                Case 0 To 31
                    byCode = i + 64
                Case 32 To 63
                    byCode = i
                Case 64 To 94
                    byCode = i + 128
                ' Row 95 gives 223, the same result the 64 To 94 rule would give.
                Case 95
                    byCode = i + 128
                Case 96 To 127
                    byCode = i + 64
            End Select
            ' Decimal first, then two-digit uppercase hex, e.g. 193 ($C1) for row 65.
            Dim strCode As String = String.Format("{0} (${1})", byCode.ToString, byCode.ToString("X2"))
            ' Rows.Add with one value fills only column 0; the image cell is set further down.
            dgScreenCodes.Rows.Add(strCode)
        Next

        ' Image cells are then set row by row in the loop's order. Row n gets the resource whose
        ' name carries the same hex digits as that row's code (row 0 $40, row 32 $20), and each of
        ' the 128 rows gets one image.
        Dim nRow As Integer = 0

        Dim ibc As DataGridViewImageCell = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet40
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet41u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet42u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet43u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet44u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet45u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet46u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet47u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet48u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet49u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet4au
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet4bu
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet4cu
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet4du
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet4eu
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet4fu
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet50u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet51u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet52u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet53u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet54u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet55u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet56u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet57u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet58u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet59u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet5au
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet5b
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet5c
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet5d
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet5e
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet5f
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ' Row 32 starts the block where the code equals the row index.
        ibc.Value = My.Resources.cbmpet20
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet21
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet22
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet23
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet24
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet25
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet26
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet27
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet28
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet29
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet2a
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet2b
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet2c
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet2d
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet2e
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet2f
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet30
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet31
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet32
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet33
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet34
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet35
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet36
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet37
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet38
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet39
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet3a
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet3b
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet3c
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet3d
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet3e
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpet3f
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ' Row 64 starts the block mapped to codes 192 upward.
        ibc.Value = My.Resources.cbmpetc0
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetc1
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetc2
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetc3
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetc4
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetc5
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetc6
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetc7
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetc8
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetc9
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetca
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetcb
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetcc
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetcd
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetce
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetcf
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetd0
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetd1
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetd2
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetd3
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetd4
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetd5
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetd6
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetd7
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetd8
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetd9
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetda
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetdb
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetdc
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetdd
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetdeu
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetdfu
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ' Row 96 starts the block mapped to codes 160 upward.
        ibc.Value = My.Resources.cbmpeta0
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpeta1
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpeta2
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpeta3
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpeta4
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpeta5
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpeta6
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpeta7
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpeta8
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpeta9u
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetaa
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetab
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetac
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetad
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetae
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetaf
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetb0
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetb1
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetb2
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetb3
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetb4
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetb5
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetb6
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetb7
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetb8
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetb9
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetbau
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetbb
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetbc
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetbd
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetbe
        nRow = nRow + 1
        ibc = CType(dgScreenCodes.Rows(nRow).Cells(1), DataGridViewImageCell)
        ibc.Value = My.Resources.cbmpetbf
        ' The last increment leaves nRow at 128, one past the final row, and it is not read
        ' afterwards.
        nRow = nRow + 1

    End Sub
    ''' <summary>
    ''' Double-clicking a cell's content enters that row's code exactly as a button click would,
    ''' including folding a repeat into the trailing token.
    ''' </summary>
    Private Sub dgScreenCodes_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgScreenCodes.CellContentDoubleClick
        Dim nRow As Integer
        nRow = e.RowIndex
        ' The column header reports -1 and adds no code.
        If nRow < 0 Then Exit Sub
        ' Row indexes run from 0 to 127 here, within Byte range.
        Dim byCode As Byte = CByte(nRow)
        ' The 0 To 127 cases mirror the grid loop, so row 70 enters 198, the same value its Code
        ' cell shows.
        Select Case byCode
            Case 0 To 31
                byCode = byCode + 64
            Case 32 To 63
                byCode = byCode
            Case 64 To 94
                byCode = byCode + 128
            Case 95
                byCode = byCode + 128
            Case 96 To 127
                byCode = byCode + 64
            Case 128 To 159
                byCode = byCode - 128
            Case 160 To 191
                byCode = byCode - 128
            Case 192 To 223
                byCode = byCode - 64
            Case 224 To 254
                byCode = byCode - 64
        End Select
        ' Goes through the same path as the buttons, so a repeat double-click folds and the delete
        ' button is enabled.
        UpdateScreenCodes(byCode)
    End Sub

End Class
