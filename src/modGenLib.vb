''' <summary>General helpers of the main window (FrmMain.MenuHandlers.vb imports it).</summary>
Public Module modGenLib

    ''' <summary>
    ''' Reads a number typed as decimal or as $hex (e.g. "49152" or "$C000") into nValue. Text that
    ''' is no number or lies outside nMin-nMax shows szMessage and gives False.
    ''' </summary>
    Public Function GetNumber(ByVal szText As String, ByVal nMin As Integer, ByVal nMax As Integer,
                              ByVal szMessage As String, ByRef nValue As Integer) As Boolean
        Dim bOK As Boolean = False

        szText = Trim(szText)
        Try
            If szText.StartsWith("$") Then
                nValue = Convert.ToInt32(szText.Substring(1), 16)
            Else
                nValue = Convert.ToInt32(szText, 10)
            End If
            bOK = nValue >= nMin And nValue <= nMax
        Catch ex As Exception When TypeOf ex Is FormatException Or TypeOf ex Is OverflowException Or TypeOf ex Is ArgumentException
            bOK = False
        End Try

        If Not bOK Then
            MessageBox.Show(szMessage, My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
        Return bOK
    End Function

    ''' <summary>
    ''' Reads a start and an end address (decimal or $hex); the end may not lie before the start.
    ''' </summary>
    Public Function GetRange(ByVal txtStart As TextBox, ByVal txtEnd As TextBox, ByRef nStart As Integer, ByRef nEnd As Integer) As Boolean
        Return GetNumber(txtStart.Text, 0, 65535, "Enter a valid start address (0-65535)", nStart) AndAlso
               GetNumber(txtEnd.Text, nStart, 65535, "Enter a valid end address (start address-65535)", nEnd)
    End Function

End Module
