' Prints and previews the text of the active MDI child, which is either a source program, a memory
' dump or a disassembly. The two menu handlers fill the shared stringToPrint and m_prtFont and
' copy the text into m_szDocumentContents. They then hand PrintDocument1 to a preview dialog or
' print it directly. PrintDocument1_PrintPage draws and consumes stringToPrint page by page, then
' restores it from the copy. For memory and disassembly, a dialog asks for an address range, and
' the string "cancelled" signals that nothing should be printed.
Option Compare Text
Option Strict On

Partial Public Class FrmMain
    Inherits System.Windows.Forms.Form

    'When true, sely.bin window displayed inside C64PrgGenMain window. When false, sely.bin window is separate.
#Region " Printing stuff"
    ' Used while printing
    Private m_szDocumentContents As String

    Private Sub PrintPreviewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        Dim frmProg As frmProgram
        Dim frmMem As frmMemory
        Dim frmDis As frmDisassembler
        ' Do print preview of whatever source window has the focus.
        Select Case ActiveMdiChild.Name
            ' Source programs print their whole text in the editor font, while the other two cases
            ' build a range-limited extract and stop if it comes back as "cancelled". Any other
            ' child name matches no case, so the previous stringToPrint and font are reused.
            Case "frmProgram"
                Trace.WriteLine("Printing Source program")

                frmProg = DirectCast(ActiveMdiChild, frmProgram)
                stringToPrint = frmProg.txtProgram.Text

                m_prtFont = My.Settings.cfgFontName

            Case "frmMemory"
                Trace.WriteLine("Printing Source program")

                frmMem = DirectCast(ActiveMdiChild, frmMemory)
                stringToPrint = GetMemoryPrintDetails(frmMem)
                If stringToPrint = "cancelled" Then Exit Sub
                m_prtFont = My.Settings.cfgMemFontName

            Case "frmDisassembler"
                Trace.WriteLine("Printing Disassembly")

                frmDis = DirectCast(ActiveMdiChild, frmDisassembler)
                stringToPrint = GetDisassPrintDetails(frmDis)
                If stringToPrint = "cancelled" Then Exit Sub
                m_prtFont = My.Settings.cfgMemFontName

        End Select

        ' A fresh dialog is built for each preview, and the previous one is disposed first so its
        ' resources are released before the reference is replaced.
        If PrintPreviewDialog1 IsNot Nothing Then PrintPreviewDialog1.Dispose()
        PrintPreviewDialog1 = New PrintPreviewDialog
        With PrintPreviewDialog1
            .ClientSize = New Size(400, 300)
            .Location = New Point(29, 29)
            .Name = "PrintPreviewDialog1"
            .MinimumSize = New Size(375, 250)
            .UseAntiAlias = True
        End With

        ' m_szDocumentContents keeps the full text because PrintPage shortens stringToPrint as
        ' each page prints and restores it from this copy afterwards.
        m_szDocumentContents = stringToPrint
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.ShowDialog()

    End Sub

    Private Sub PrintToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintToolStripMenuItem.Click
        Dim frmProg As frmProgram
        Dim frmMem As frmMemory
        Dim frmDis As frmDisassembler

        ' Reload rereads the saved settings, so the font chosen below reflects the stored values
        ' rather than any unsaved in-memory changes.
        My.Settings.Reload()

        ' Print whatever source window has the focus.
        Select Case ActiveMdiChild.Name
            Case "frmProgram"
                Trace.WriteLine("Printing Source program")

                frmProg = DirectCast(ActiveMdiChild, frmProgram)
                stringToPrint = frmProg.txtProgram.Text

                m_prtFont = My.Settings.cfgFontName

            Case "frmMemory"
                Trace.WriteLine("Printing Source program")

                frmMem = DirectCast(ActiveMdiChild, frmMemory)
                stringToPrint = GetMemoryPrintDetails(frmMem)
                If stringToPrint = "cancelled" Then Exit Sub
                m_prtFont = My.Settings.cfgMemFontName

            Case "frmDisassembler"
                Trace.WriteLine("Printing Disassembly")

                frmDis = DirectCast(ActiveMdiChild, frmDisassembler)
                stringToPrint = GetDisassPrintDetails(frmDis)
                If stringToPrint = "cancelled" Then Exit Sub
                m_prtFont = My.Settings.cfgMemFontName

        End Select
        m_szDocumentContents = stringToPrint
        PrintDocument1.Print()

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, _
           ByVal e As System.Drawing.Printing.PrintPageEventArgs) _
           Handles PrintDocument1.PrintPage

        ' Print the content of stringToPrint.
        ' This is called once after the print preview dialogue closes
        ' and again after any page setup change.

        ' Make the RectangleF for printing.
        Dim chars_fitted As Integer
        Dim lines_filled As Integer
        ' MeasureString reports through chars_fitted how many characters of the remaining text fit
        ' inside the margin rectangle. The same font and typographic format are passed to
        ' DrawString so that count matches what is actually drawn.
        e.Graphics.MeasureString(stringToPrint, m_prtFont, _
            e.MarginBounds.Size, StringFormat.GenericTypographic, _
            chars_fitted, lines_filled)

        ' Draw the portion of the text that fits.
        e.Graphics.DrawString(stringToPrint, m_prtFont, _
            Brushes.Black, e.MarginBounds, StringFormat.GenericTypographic)

        ' Remove the portion of the text that has been printed.
        stringToPrint = stringToPrint.Substring(chars_fitted)

        ' Print additional pages if necessary.
        e.HasMorePages = (stringToPrint.Length > 0)
        ' After the last page, the full text is put back so a later pass, such as printing from
        ' the preview window, starts from the beginning again.
        If Not e.HasMorePages Then stringToPrint = m_szDocumentContents
    End Sub

    ' Display the print dialog.

    Private Function GetMemoryPrintDetails(ByVal activeChild As frmMemory) As String

        Dim dlgPrint As New dlgPrintMemory
        Dim startLine As Integer
        Dim MaxAddr As Integer
        ' Default the start/end address to the first visible line.
        Dim MemLines() As String = activeChild.txtMemory.Lines()
        ' startLine comes from SendMessageA on the text box handle and is used directly as an
        ' index into MemLines. The first four characters of that line are taken as the hex start
        ' address.
        startLine = SendMessageA(activeChild.txtMemory.Handle, 206, 0, 1)
        Trace.WriteLine(MemLines(startLine))
        dlgPrint.m_szStartAddress = Microsoft.VisualBasic.Left(MemLines(startLine), 4)

        ' The default end address is the start plus 248, written in hex and padded to four digits.
        ' For example, start C000 gives 49152 + 248 = 49400, which is c0f8. ToString yields
        ' lowercase hex, but Option Compare Text makes the later address comparisons
        ' case-insensitive, so either case matches.
        MaxAddr = Convert.ToInt32(dlgPrint.m_szStartAddress, 16) + 248
        dlgPrint.m_szEndAddress = PadToWord(MaxAddr.ToString("x2"))

        If dlgPrint.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim sb As New System.Text.StringBuilder("")
            Dim iCurCount As Integer = 0
            Dim startAddress As String = dlgPrint.m_szStartAddress
            Dim endAddress As String = dlgPrint.m_szEndAddress
            Dim done As Boolean
            Dim CurAddress As String

            ' Find the line we want to start at
            While iCurCount < MemLines.Length AndAlso (Microsoft.VisualBasic.Left(MemLines(iCurCount), 4) <> startAddress)
                iCurCount += 1
            End While
            ' If no line begins with the chosen start address, the caller is told to stop via the
            ' "cancelled" marker.
            If iCurCount >= MemLines.Length Then Return "cancelled"

            ' Collect the lines up until the end address
            done = False
            CurAddress = ""
            ' Lines are appended from the start line up to, but not including, the line whose
            ' address equals the end address. If that address never appears, collection runs to
            ' the last line and the text is still returned.
            While Not (done)
                CurAddress = Microsoft.VisualBasic.Left(MemLines(iCurCount), 4)

                If CurAddress = endAddress Then
                    Exit While
                Else
                    sb.Append(MemLines(iCurCount) & vbCrLf)
                    iCurCount += 1
                    If iCurCount >= MemLines.GetLength(0) Then Exit While

                End If

            End While

            ' Return the data we want to print.
            Return sb.ToString
        Else
            Return "cancelled"

        End If

    End Function
    ''' <summary>
    ''' Left-pads a hex string with zeros to four characters, so 108 becomes 0108. An empty string,
    ''' or one of five or more characters (start FFFF + 248 = 100f7), yields an empty string.
    ''' </summary>
    Private Function PadToWord(ByVal szWord As String) As String
        Select Case szWord.Length
            Case 1
                Return "000" & szWord
            Case 2
                Return "00" & szWord
            Case 3
                Return "0" & szWord
            Case 4
                Return szWord
            Case Else
                Return ""
        End Select
    End Function
    Private Function GetDisassPrintDetails(ByVal activeChild As frmDisassembler) As String
        Dim dlgPrint As New dlgPrintDisass
        Dim startLine As Integer
        Dim MaxAddr As Integer

        ' Default the start/end address to the first visible line.
        Dim DissLines() As String = activeChild.txtDisassembly.Lines()

        ' The default range is chosen the same way as in the memory version, but from the
        ' disassembly text box.
        startLine = SendMessageA(activeChild.txtDisassembly.Handle, 206, 0, 1)

        ' Any exception inside this block, such as an out-of-range line index or a start address
        ' that is not valid hex, is caught and ends in the "cancelled" return below.
        Try
            Trace.WriteLine(DissLines(startLine))
            dlgPrint.m_szStartAddress = Microsoft.VisualBasic.Left(DissLines(startLine), 4)
            MaxAddr = Convert.ToInt32(dlgPrint.m_szStartAddress, 16) + 248
            dlgPrint.m_szEndAddress = PadToWord(MaxAddr.ToString("x2"))

            ' Declining the dialog skips the block and falls through to the final "cancelled"
            ' return.
            If dlgPrint.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim sb As New System.Text.StringBuilder("")
                Dim iCurCount As Integer = 0

                Dim startAddress As String = dlgPrint.m_szStartAddress
                Dim endAddress As String = dlgPrint.m_szEndAddress
                Dim done As Boolean
                Dim CurAddress As String

                ' Find the line we want to start at
                While (Microsoft.VisualBasic.Left(DissLines(iCurCount), 4) <> startAddress)
                    iCurCount += 1
                End While

                ' Collect the lines up until the end address
                done = False
                CurAddress = ""
                ' Unlike the memory version, the end address must be found. done is set only when
                ' a matching line is reached, and running off the last line returns "cancelled".
                While Not (done)
                    CurAddress = Microsoft.VisualBasic.Left(DissLines(iCurCount), 4)

                    If CurAddress = endAddress Then
                        done = True
                    Else
                        sb.Append(DissLines(iCurCount) & vbCrLf)
                        iCurCount += 1
                        If iCurCount >= DissLines.GetLength(0) Then Exit While
                    End If

                End While

                ' Return the data we want to print.
                If done Then
                    ' Reached start and end.
                    Return sb.ToString
                Else
                    Return "cancelled"
                End If

            End If


        Catch ee As Exception

        End Try

        Return "cancelled"
    End Function

#End Region

#Region " Save Src, then generate sys file. Changed to compile the PRG."
    Private Sub ToolStripButtonGenAndLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButtonGenAndLoad.Click
        Dim CurChild As frmProgram

        If m_bTabbedMDI Then
        Else
            CurChild = DirectCast(Me.ActiveMdiChild, frmProgram)
        End If

        ' Only ASSY programs are handled, by calling the child's own generate handler with this
        ' click's sender and args. Other program types do nothing.
        Select Case CurChild.m_szProgType
            Case "ASSY"
                CurChild.GenerateSYSToolStripMenuItem_Click(sender, e)

        End Select
    End Sub

#End Region


    End Class
