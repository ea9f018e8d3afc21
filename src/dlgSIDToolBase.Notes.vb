' The handlers here keep the current voice of m_cSID, picked by m_nCurrentVoice, in step with the
' form's controls. Choosing an octave or a note stores it on that voice and then calls
' GetNoteData, which looks up a 16-bit frequency, splits it into hi and lo bytes, writes both back
' to the same voice and shows them in txtNoteInfo. The pulse-width trackbar splits its value into
' hi and lo bytes in the same way. ValidOptions checks the generation settings and stops at the
' first problem it finds, and CopyCodeToPasteBuffer puts the text of txtCodeBuffer on the
' clipboard.
Partial Public Class dlgSIDToolBase
    Inherits System.Windows.Forms.Form

    Private Sub udVolume_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udVolume.ValueChanged
        ' Every change to the volume control is passed straight on to RefreshModeAndVolume.
        RefreshModeAndVolume()
    End Sub

    Private Sub TrackBar1_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
        txtVar.Text = TrackBar1.Value.ToString()
        ' The value is split into a high byte and a low byte: for 2000, hi is Int(2000/256) = 7
        ' and lo is 2000 - 7*256 = 208.
        txtHi.Text = Int(TrackBar1.Value / 256).ToString()
        txtLo.Text = (TrackBar1.Value - ((Int(TrackBar1.Value / 256)) * 256)).ToString()
        ' The percentage is taken against 4095, so 2000 shows as 48.84.
        txtPercent.Text = (TrackBar1.Value / 4095 * 100).ToString("0.00")
        ' The bytes are parsed back from the text boxes just filled, so the voice holds exactly
        ' what is displayed.
        m_cSID.Voices(m_nCurrentVoice).byPulseWidthHI = CByte(txtHi.Text)
        m_cSID.Voices(m_nCurrentVoice).byPulseWidthLO = CByte(txtLo.Text)
    End Sub

    Private Sub optUseVar_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optUseVar.CheckedChanged
        ' The enabled state is always read from optUseVar, so the name field follows that option
        ' whichever of the two handlers fires.
        txtVarName.Enabled = optUseVar.Checked
    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        ' Same rule as the optUseVar handler, so a change reported only through RadioButton2 still
        ' updates the name field.
        txtVarName.Enabled = optUseVar.Checked
    End Sub

    Private Sub cboOctave_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboOctave.SelectedIndexChanged
        ' The octave must be stored on the voice before GetNoteData runs, because the call takes
        ' its arguments from the voice fields; CByte throws if the combo text is not a number from
        ' 0 to 255.
        m_cSID.Voices(m_nCurrentVoice).byOctave = CByte(cboOctave.Text)
        GetNoteData(m_cSID.Voices(m_nCurrentVoice).byOctave, m_cSID.Voices(m_nCurrentVoice).szNote)
    End Sub

    Private Sub cboNote_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNote.SelectedIndexChanged
        ' The note name is stored first for the same reason, and GetNoteData then pairs it with
        ' the voice's existing octave.
        m_cSID.Voices(m_nCurrentVoice).szNote = cboNote.Text
        GetNoteData(m_cSID.Voices(m_nCurrentVoice).byOctave, m_cSID.Voices(m_nCurrentVoice).szNote)
    End Sub


    ''' <summary>
    ''' Gets a frequency hi/lo values
    ''' </summary>
    Sub GetNoteData(ByVal nOctave As Integer, ByVal szNote As String)

        Dim byFreqHi As Byte
        Dim byFreqLo As Byte
        Dim nFreq As Integer

        ' Starting at 0 means an octave outside 0-7, or a note name that matches no Case exactly,
        ' leaves the voice with a frequency of 0 and both bytes 0.
        nFreq = 0

        ' Each octave's values are roughly double those of the one below (C is 268, then 536, then
        ' 1072), and the largest entry, 64814, still fits in 16 bits.
        Select Case nOctave
            Case 0
                Select Case szNote
                    Case "C" : nFreq = 268
                    Case "C#" : nFreq = 284
                    Case "D" : nFreq = 301
                    Case "D#" : nFreq = 318
                    Case "E" : nFreq = 337
                    Case "F" : nFreq = 358
                    Case "F#" : nFreq = 379
                    Case "G" : nFreq = 401
                    Case "G#" : nFreq = 425
                    Case "A" : nFreq = 451
                    Case "A#" : nFreq = 477
                    Case "B" : nFreq = 506
                End Select
            Case 1
                Select Case szNote
                    Case "C" : nFreq = 536
                    Case "C#" : nFreq = 568
                    Case "D" : nFreq = 602
                    Case "D#" : nFreq = 637
                    Case "E" : nFreq = 675
                    Case "F" : nFreq = 716
                    Case "F#" : nFreq = 758
                    Case "G" : nFreq = 803
                    Case "G#" : nFreq = 851
                    Case "A" : nFreq = 902
                    Case "A#" : nFreq = 955
                    Case "B" : nFreq = 1012
                End Select
            Case 2
                Select Case szNote
                    Case "C" : nFreq = 1072
                    Case "C#" : nFreq = 1136
                    Case "D" : nFreq = 1204
                    Case "D#" : nFreq = 1275
                    Case "E" : nFreq = 1351
                    Case "F" : nFreq = 1432
                    Case "F#" : nFreq = 1517
                    Case "G" : nFreq = 1607
                    Case "G#" : nFreq = 1703
                    Case "A" : nFreq = 1804
                    Case "A#" : nFreq = 1911
                    Case "B" : nFreq = 2025
                End Select
            Case 3
                Select Case szNote
                    Case "C" : nFreq = 2145
                    Case "C#" : nFreq = 2273
                    Case "D" : nFreq = 2408
                    Case "D#" : nFreq = 2551
                    Case "E" : nFreq = 2703
                    Case "F" : nFreq = 2864
                    Case "F#" : nFreq = 3034
                    Case "G" : nFreq = 3215
                    Case "G#" : nFreq = 3406
                    Case "A" : nFreq = 3608
                    Case "A#" : nFreq = 3823
                    Case "B" : nFreq = 4050
                End Select
            Case 4
                Select Case szNote
                    Case "C" : nFreq = 4291
                    Case "C#" : nFreq = 4547
                    Case "D" : nFreq = 4817
                    Case "D#" : nFreq = 5103
                    Case "E" : nFreq = 5407
                    Case "F" : nFreq = 5728
                    Case "F#" : nFreq = 6069
                    Case "G" : nFreq = 6430
                    Case "G#" : nFreq = 6812
                    Case "A" : nFreq = 7217
                    Case "A#" : nFreq = 7647
                    Case "B" : nFreq = 8101
                End Select
            Case 5
                Select Case szNote
                    Case "C" : nFreq = 8583
                    Case "C#" : nFreq = 9094
                    Case "D" : nFreq = 9634
                    Case "D#" : nFreq = 10207
                    Case "E" : nFreq = 10814
                    Case "F" : nFreq = 11457
                    Case "F#" : nFreq = 12139
                    Case "G" : nFreq = 12860
                    Case "G#" : nFreq = 13625
                    Case "A" : nFreq = 14435
                    Case "A#" : nFreq = 15294
                    Case "B" : nFreq = 16203
                End Select
            Case 6
                Select Case szNote
                    Case "C" : nFreq = 17167
                    Case "C#" : nFreq = 18188
                    Case "D" : nFreq = 19269
                    Case "D#" : nFreq = 20415
                    Case "E" : nFreq = 21629
                    Case "F" : nFreq = 22915
                    Case "F#" : nFreq = 24278
                    Case "G" : nFreq = 25721
                    Case "G#" : nFreq = 27251
                    Case "A" : nFreq = 28871
                    Case "A#" : nFreq = 30588
                    Case "B" : nFreq = 32407
                End Select
            Case 7
                Select Case szNote
                    Case "C" : nFreq = 34334
                    Case "C#" : nFreq = 36376
                    Case "D" : nFreq = 38539
                    Case "D#" : nFreq = 40830
                    Case "E" : nFreq = 43258
                    Case "F" : nFreq = 45830
                    Case "F#" : nFreq = 48556
                    Case "G" : nFreq = 51443
                    Case "G#" : nFreq = 54502
                    Case "A" : nFreq = 57743
                    Case "A#" : nFreq = 61176
                    Case "B" : nFreq = 64814
                End Select
        End Select

        ' For A in octave 4, 7217/256 truncates to 28 for the high byte, and 7217 And &HFF gives
        ' 49 for the low byte. The top entry gives a high byte of 253, so the value always fits a
        ' Byte.
        byFreqHi = Int(nFreq / 256)
        byFreqLo = (nFreq And &HFF)

        m_cSID.Voices(m_nCurrentVoice).byFreqHi = byFreqHi
        m_cSID.Voices(m_nCurrentVoice).byFreqLo = byFreqLo

        ' The display is the five-digit frequency followed by the two bytes padded to three
        ' digits, e.g. "07217 028 049".
        txtNoteInfo.Text = Format(nFreq, "00000") & Format(byFreqHi, " 000") & Format(byFreqLo, " 000")

    End Sub

#Region "GENERIC METHODS ---------------------------------------------------------------------------"


    ''' <summary>
    ''' Validate Options
    ''' </summary>
    Private Function ValidOptions() As Boolean

        ' Trim makes a name of only spaces count as empty when the variable option is chosen.
        If optUseVar.Checked And Trim(txtVarName.Text) = "" Then
            MessageBox.Show("Enter a variable name.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        ' At least one of the three voices, the filter or the notes must be chosen; the filter on
        ' its own is enough.
        If chkGenV1.Checked = False And chkGenV2.Checked = False And chkGenV3.Checked = False And chkFilter.Checked = False And chkNotes.Checked = False Then
            MessageBox.Show("Nothing to generate!", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        ' Note code is tied to voices, so choosing notes with no voice is rejected even when the
        ' filter is checked.
        If chkGenV1.Checked = False And chkGenV2.Checked = False And chkGenV3.Checked = False And chkNotes.Checked = True Then
            MessageBox.Show("Select at least one voice to generate Note code.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End If

        ' Any CInt failure below, such as "abc" typed as the start line, lands in the Catch and
        ' gives one shared message.
        Try
            ' Line numbers are only checked when BASIC output is selected; other output skips
            ' these checks.
            If optGenBASIC.Checked Then
                If Trim(txtStart.Text) = "" Then
                    MessageBox.Show("Enter a valid start line number (0-65000)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If

                ' The start line must be between 0 and 65000, both ends included.
                If CInt(txtStart.Text) < 0 Or CInt(txtStart.Text) > 65000 Then
                    MessageBox.Show("Enter a valid start line number (0-65000)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If

                If Trim(txtIncrement.Text) = "" Then
                    MessageBox.Show("Enter a valid line number increment (1-100)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If

                ' The increment must be between 1 and 100, both ends included.
                If CInt(txtIncrement.Text) < 1 Or CInt(txtIncrement.Text) > 100 Then
                    MessageBox.Show("Enter a valid line number increment (1-100)", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return False
                End If
            End If

        Catch ex As Exception
            MessageBox.Show("Enter a valid start line number or increment.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Try

        Return True

    End Function

#End Region

#Region "CLIPBOARD --------------------------------------------------------------------------------"

    ''' <summary>
    ''' Sends the code to the clipboard
    ''' </summary>
    Private Sub CopyCodeToPasteBuffer()

        ' The clipboard is cleared first, so it holds nothing else from before.
        My.Computer.Clipboard.Clear()
        ' Copy takes only the selected text, so the whole buffer is selected first, and it stays
        ' selected afterwards.
        txtCodeBuffer.SelectAll()
        txtCodeBuffer.Copy()

        MessageBox.Show("Code sent to the clipboard.", My.Settings.cfgAppName, MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub


#End Region

End Class
