''' <summary>
''' Builds a BASIC loader listing as text from one or more machine code blocks and shows it in an
''' editable text box, from which it can be copied to the clipboard or saved as an ASCII file. The
''' constructor takes the collection of blocks and applies the font, colour and length settings, and
''' the Load handler then writes the listing. Each block contributes a start address, a
''' FOR/READ/POKE loop sized to the block, and DATA lines of up to eight byte values each. The
''' Resize handler keeps the text box and buttons sized to the form.
''' </summary>
Public Class frmPreview
    ''' <summary>
    ''' Replaced by the constructor argument; items are read 1-based and each must expose
    ''' m_nStartAddress, m_nSize and m_byBuffer.
    ''' </summary>
    Public m_CPrgs As New Collection
    Public Sub New(ByVal m_cPrograms As Collection)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.m_CPrgs = m_cPrograms
        Me.txtPreview.Font = My.Settings.cfgMemFontName
        Me.txtPreview.ForeColor = My.Settings.cfgMemFontColour
        ' The buffer size setting is in kilobytes, so a setting of 64 allows 65536 characters.
        Me.txtPreview.MaxLength = My.Settings.cfgBuffSize * 1024
    End Sub

    Private Sub frmPreview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i, j, k As Integer
        Dim bPrevRet As Boolean = False
        Dim sData As String
        Dim nCurLine As Integer
        Dim w_cPrg As cPrg
        Dim sNewLine As String

        If Me.m_CPrgs.Count = 1 Then
            Me.txtPreview.Text = "10 REM GENERATED M/C LOADER" + vbCrLf
            Me.txtPreview.Text += "20 REM RESERVE SPACE FOR M/C" + vbCrLf
            ' The first block's start address is split into its low and high byte, e.g. 49152
            ' gives POKE 55,0 and POKE 56,192.
            Me.txtPreview.Text += "30 POKE 55," + CStr(Me.m_CPrgs(1).m_nStartAddress And 255) + ": POKE 56," + CStr(Me.m_CPrgs(1).m_nStartAddress >> 8) + vbCrLf
            Me.txtPreview.Text += "40 SA=" + CStr(Me.m_CPrgs(1).m_nStartAddress) + vbCrLf
            Me.txtPreview.Text += "50 FOR N=0 TO " + CStr(Me.m_CPrgs(1).m_nSize - 1) + vbCrLf
            Me.txtPreview.Text += "60 READ A%:POKE SA+N,A%:NEXT N" + vbCrLf
            Me.txtPreview.Text += "70 SYS SA" + vbCrLf
            Me.txtPreview.Text += "80 END" + vbCrLf

            Dim iLine As Integer = 100
            Dim iLineItems As Integer = 1
            Dim sCurDataLine As String = ""

            ' iLineItems is the position within the current DATA line, 1 to 8: at 1 a numbered
            ' line is started, at 8 it is ended and flushed, and resetting to 0 lets the increment
            ' return it to 1. Ten bytes give one line of eight values at 100 and one of two at
            ' 110.
            For i = 0 To (Me.m_CPrgs(1).m_nSize - 1)
                If iLineItems = 1 Then
                    sCurDataLine = CStr(iLine) _
                    + " DATA " _
                    + CStr(Me.m_CPrgs(1).m_byBuffer(i))
                    iLine += 10
                ElseIf iLineItems <> 8 Then
                    sCurDataLine = sCurDataLine _
                    + "," _
                    + CStr(Me.m_CPrgs(1).m_byBuffer(i))
                Else
                    sCurDataLine = sCurDataLine _
                    + "," _
                    + CStr(Me.m_CPrgs(1).m_byBuffer(i)) _
                    + vbCrLf
                    Me.txtPreview.Text += sCurDataLine
                    iLineItems = 0
                End If
                iLineItems += 1
            Next
            ' A leftover partial line is flushed without a trailing line break.
            If iLineItems <> 1 Then
                Me.txtPreview.Text += sCurDataLine
            End If

        Else    'm_cPrgs.Count > 1

            Me.txtPreview.Text = "10 REM GENERATED M/C LOADER" + vbCrLf
            Me.txtPreview.Text += "20 REM RESERVE SPACE FOR M/C" + vbCrLf
            Me.txtPreview.Text += "30 POKE 55," + CStr(Me.m_CPrgs(1).m_nStartAddress And 255) + ": POKE 56," + CStr(Me.m_CPrgs(1).m_nStartAddress >> 8)
            nCurLine = 40
            k = 0
            bPrevRet = True
            For Each w_cPrg In Me.m_CPrgs
                If bPrevRet Then
                    Me.txtPreview.Text += vbCrLf + nCurLine.ToString + " SA=" + CStr(w_cPrg.m_nStartAddress) + vbCrLf
                Else
                    Me.txtPreview.Text += nCurLine.ToString + " SA=" + CStr(w_cPrg.m_nStartAddress) + vbCrLf
                End If
                nCurLine += 10
                Me.txtPreview.Text += nCurLine.ToString + " FOR N=0 TO " + CStr(w_cPrg.m_nSize - 1) + vbCrLf
                nCurLine += 10
                Me.txtPreview.Text += nCurLine.ToString + " READ A%:POKE SA+N,A%:NEXT N" + vbCrLf
                nCurLine += 10

                ' Same eight-per-line scheme as above, but nCurLine carries on, so numbering runs
                ' on across blocks.
                i = 1
                sNewLine = ""
                For j = 0 To (w_cPrg.m_nSize - 1)
                    bPrevRet = True
                    If i = 1 Then
                        sNewLine = CStr(nCurLine) _
                        + " DATA " _
                        + CStr(w_cPrg.m_byBuffer(j))
                        nCurLine += 10
                    ElseIf i <> 8 Then
                        sNewLine = sNewLine _
                        + "," _
                        + CStr(w_cPrg.m_byBuffer(j))
                    Else
                        sNewLine = sNewLine _
                        + "," _
                        + CStr(w_cPrg.m_byBuffer(j)) _
                        + vbCrLf
                        Me.txtPreview.Text += sNewLine
                        i = 0
                        bPrevRet = False
                    End If
                    i += 1
                Next
                If i <> 1 Then
                    Me.txtPreview.Text += sNewLine
                End If
            Next
            ' END gets a leading line break when the last DATA line was partial.
            If bPrevRet Then
                Me.txtPreview.Text += vbCrLf + nCurLine.ToString + " END" + vbCrLf
            Else
                Me.txtPreview.Text += nCurLine.ToString + " END" + vbCrLf
            End If

        End If
        ' Leaves the caret at the start with nothing selected.
        Me.txtPreview.SelectionStart = 0
        Me.txtPreview.SelectionLength = 0
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Me.txtPreview.SelectionStart = 0
        ' Selecting all the text makes Copy place the whole listing on the clipboard.
        Me.txtPreview.SelectionLength = Me.txtPreview.TextLength
        Me.txtPreview.Copy()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim sfdFile As New SaveFileDialog

        sfdFile.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        sfdFile.Filter = "BASIC Files (*.bas)|*.bas|All Files (*.*)|*.*"

        If sfdFile.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            Dim sFile As String = sfdFile.FileName
            Dim sBuff As String = Me.txtPreview.Text

            ' ASCII encoding writes any non-ASCII characters typed into the box as question marks.
            System.IO.File.WriteAllText(sFile, sBuff, System.Text.Encoding.ASCII)
        End If
    End Sub

    Private Sub frmPreview_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Fixed pixel margins keep the text box and the buttons inside the form.
        Me.txtPreview.Width = Me.Width - 15
        Me.txtPreview.Height = Me.Height - 75
        Me.btnSave.Left = Me.Width - 87
        Me.btnCopy.Left = Me.btnSave.Left - 80
        Me.btnSave.Top = Me.Height - 70
        Me.btnCopy.Top = Me.btnSave.Top
    End Sub

    Private Sub DumpPrgDetails()
    End Sub
End Class
