' Builds a BASIC listing in txtCodeBuffer that POKEs the current contents of m_cSID into the SID
' registers, choosing which parts to emit from the dialog's checkboxes. GenerateCodeWithVariable
' and GenerateCode emit the same statements in the same order: optional register clear,
' mode/volume, voices 1 to 3, then filter. The first stores the base address 54272 in a user-named
' BASIC variable and POKEs offsets from it. The second POKEs absolute addresses. Both read their
' first line number and step from txtStart and txtIncrement, add one to each emitted line, and
' finish by calling CopyCodeToPasteBuffer.
Partial Public Class dlgSIDToolBase
    Inherits System.Windows.Forms.Form

#Region " Code generator "
    ''' <summary>
    ''' Emits the listing with register addresses written as "POKE
    ''' &lt;var&gt;+&lt;offset&gt;,&lt;value&gt;", where the offsets match the absolute addresses
    ''' used by GenerateCode minus 54272. For example, the volume register 54296 becomes offset 24.
    ''' Beyond the first two lines, it gates lines on the same checkboxes and in the same order as
    ''' GenerateCode.
    ''' </summary>
    Private Sub GenerateCodeWithVariable()
        'Generate BASIC code with variable
        Dim iStart As Integer = CInt(txtStart.Text)
        Dim iInc As Integer = CInt(txtIncrement.Text)
        ' Only surrounding spaces are removed; the name is inserted as typed, so the user must
        ' supply a name that BASIC accepts.
        Dim sVarname As String = Trim$(txtVarName.Text)

        ' Starting from an empty buffer means each run replaces the previous listing rather than
        ' appending to it.
        txtCodeBuffer.Text = ""

        ' Every emitted line, REM or not, takes the current number and then advances it by iInc.
        ' With start 10 and step 10, the first lines are "10 REM SID BASE" and "20 S = 54272" for
        ' a variable named S.
        txtCodeBuffer.Text &= iStart.ToString & " REM SID BASE " & vbNewLine
        iStart += iInc
        ' The base assignment is written before any POKE, because every later line refers to this
        ' variable.
        txtCodeBuffer.Text &= iStart.ToString & " " & sVarname & " = 54272" & vbNewLine
        iStart += iInc

        ' The name is rewritten into a statement prefix here. From now on, "sVarname & "24,""
        ' produces text such as "POKE S+24,", so the raw variable name is no longer available
        ' below.
        sVarname = "POKE " & sVarname & "+"

        'SID Chip Clear
        If chkClearSID.Checked Then
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM CLEAR SID CHIP" & vbNewLine
                iStart += iInc
            End If
            ' This loop uses absolute addresses, not the variable, and zeroes the 25 addresses
            ' 54272 through 54296, which are offsets 0 to 24.
            txtCodeBuffer.Text &= iStart.ToString & " FOR L = 54272 TO 54296 : POKE L, 0 : NEXT L" & vbNewLine
            iStart += iInc
        End If

        'Volume
        If chkVolume.Checked Then
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM FILTER MODE AND VOLUME " & DecodeMode(m_cSID.byMode) & vbNewLine
                iStart += iInc
            End If
            ' byMode is written at offset 24, the same address (54272+24=54296) that GenerateCode
            ' POKEs for volume. It is emitted before any voice settings.
            txtCodeBuffer.Text &= iStart.ToString & " " & sVarname & "24," & m_cSID.byMode.ToString & vbNewLine
            iStart += iInc
        End If


        'Generate voice 1 code:
        If chkGenV1.Checked Then
            'freq
            If chkNotes.Checked Then
                If chkComment.Checked Then
                    txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 1 FREQUENCY, LO-HI BYTE " & vbNewLine
                    iStart += iInc
                End If
                ' Voice 1's frequency goes to offsets 0 and 1, low byte first, as two statements
                ' joined by a colon on one numbered line.
                txtCodeBuffer.Text &= iStart.ToString & " " & sVarname & "0," & m_cSID.Voices(1).byFreqLo.ToString & ": " & _
                                                               sVarname & "1," & m_cSID.Voices(1).byFreqHi.ToString & vbNewLine
                iStart += iInc
            End If

            'pulse width
            If (m_cSID.Voices(1).byWaveform And SIDSettings.VoiceWaveform.Pulse) <> 0 Then
                If chkComment.Checked Then
                    txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 1 PULSE WAVEFORM WIDTH, LO-HI BYTE " & vbNewLine
                    iStart += iInc
                End If
                txtCodeBuffer.Text &= iStart.ToString & " " & sVarname & "2," & m_cSID.Voices(1).byPulseWidthLO.ToString & ": " & _
                                                               sVarname & "3," & m_cSID.Voices(1).byPulseWidthHI.ToString & vbNewLine
                iStart += iInc
            End If

            'adsr
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 1 ADSR" & vbNewLine
                iStart += iInc
            End If
            ' ADSR is always emitted for a selected voice: the AD byte goes to offset 5 and the SR
            ' byte to offset 6.
            txtCodeBuffer.Text &= iStart.ToString & " " & sVarname & "5," & m_cSID.Voices(1).byAD.ToString & ": " & _
                                                           sVarname & "6," & m_cSID.Voices(1).bySR.ToString & vbNewLine
            iStart += iInc

            'waveform selection
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 1 WAVEFORM(S) " & DecodeWaveform(m_cSID.Voices(1).byWaveform) & vbNewLine
                iStart += iInc
            End If
            ' The waveform byte goes to offset 4 and is written last for the voice, after
            ' frequency, pulse width and ADSR are already in place. Keep this order if steps are
            ' added.
            txtCodeBuffer.Text &= iStart.ToString & " " & sVarname & "4," & m_cSID.Voices(1).byWaveform.ToString & vbNewLine
            iStart += iInc

        End If


        'Generate voice 2 code:
        If chkGenV2.Checked Then
            'freq
            If chkNotes.Checked Then
                If chkComment.Checked Then
                    txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 2 FREQUENCY, LO-HI BYTE " & vbNewLine
                    iStart += iInc
                End If
                ' Voice 2 uses voice 1's layout shifted by 7: frequency at offsets 7 and 8, pulse
                ' width at 9 and 10, AD/SR at 12 and 13, and waveform at 11.
                txtCodeBuffer.Text &= iStart.ToString & " " & sVarname & "7," & m_cSID.Voices(2).byFreqLo.ToString & ": " & _
                                                               sVarname & "8," & m_cSID.Voices(2).byFreqHi.ToString & vbNewLine
                iStart += iInc
            End If

            'pulse width
            If (m_cSID.Voices(2).byWaveform And SIDSettings.VoiceWaveform.Pulse) <> 0 Then
                If chkComment.Checked Then
                    txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 2 PULSE WAVEFORM WIDTH, LO-HI BYTE " & vbNewLine
                    iStart += iInc
                End If
                txtCodeBuffer.Text &= iStart.ToString & " " & sVarname & "9," & m_cSID.Voices(2).byPulseWidthLO.ToString & ": " & _
                                                               sVarname & "10," & m_cSID.Voices(2).byPulseWidthHI.ToString & vbNewLine
                iStart += iInc
            End If

            'adsr
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 2 ADSR" & vbNewLine
                iStart += iInc
            End If
            txtCodeBuffer.Text &= iStart.ToString & " " & sVarname & "12," & m_cSID.Voices(2).byAD.ToString & ": " & _
                                                           sVarname & "13," & m_cSID.Voices(2).bySR.ToString & vbNewLine
            iStart += iInc

            'waveform selection
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 2 WAVEFORM(S) " & DecodeWaveform(m_cSID.Voices(2).byWaveform) & vbNewLine
                iStart += iInc
            End If
            ' As with voice 1, the waveform write (offset 11) comes after the ADSR write (offsets
            ' 12 and 13), even though its offset is lower.
            txtCodeBuffer.Text &= iStart.ToString & " " & sVarname & "11," & m_cSID.Voices(2).byWaveform.ToString & vbNewLine
            iStart += iInc

        End If

        'Generate voice 3 code:
        If chkGenV3.Checked Then
            'freq
            If chkNotes.Checked Then
                If chkComment.Checked Then
                    txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 3 FREQUENCY, LO-HI BYTE " & vbNewLine
                    iStart += iInc
                End If
                ' Voice 3 is shifted by 14 from voice 1: frequency at 14 and 15, pulse width at 16
                ' and 17, AD/SR at 19 and 20, and waveform at 18.
                txtCodeBuffer.Text &= iStart.ToString & " " & sVarname & "14," & m_cSID.Voices(3).byFreqLo.ToString & ": " & _
                                                               sVarname & "15," & m_cSID.Voices(3).byFreqHi.ToString & vbNewLine
                iStart += iInc
            End If

            'pulse width
            If (m_cSID.Voices(3).byWaveform And SIDSettings.VoiceWaveform.Pulse) <> 0 Then
                If chkComment.Checked Then
                    txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 3 PULSE WAVEFORM WIDTH, LO-HI BYTE " & vbNewLine
                    iStart += iInc
                End If
                txtCodeBuffer.Text &= iStart.ToString & " " & sVarname & "16," & m_cSID.Voices(3).byPulseWidthLO.ToString & ": " & _
                                                               sVarname & "17," & m_cSID.Voices(3).byPulseWidthHI.ToString & vbNewLine
                iStart += iInc
            End If

            'adsr
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 3 ADSR" & vbNewLine
                iStart += iInc
            End If
            txtCodeBuffer.Text &= iStart.ToString & " " & sVarname & "19," & m_cSID.Voices(3).byAD.ToString & ": " & _
                                                           sVarname & "20," & m_cSID.Voices(3).bySR.ToString & vbNewLine
            iStart += iInc

            'waveform selection
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 3 WAVEFORM(S) " & DecodeWaveform(m_cSID.Voices(3).byWaveform) & vbNewLine
                iStart += iInc
            End If
            txtCodeBuffer.Text &= iStart.ToString & " " & sVarname & "18," & m_cSID.Voices(3).byWaveform.ToString & vbNewLine
            iStart += iInc

        End If

        'filter
        If chkFilter.Checked Then
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM FILTER CUTOFF LO-HI BYTE " & vbNewLine
                iStart += iInc
            End If
            ' The filter block writes the cutoff low/high bytes to offsets 21 and 22. The
            ' resonance byte follows at offset 23, so all three come after every voice.
            txtCodeBuffer.Text &= iStart.ToString & " " & sVarname & "21," & m_cSID.byCutoffLO.ToString & ": " & _
                                                           sVarname & "22," & m_cSID.byCutoffHI.ToString & vbNewLine
            iStart += iInc
            If chkComment.Checked Then
                ' The resonance REM is numbered after the cutoff POKE line, because the counter
                ' was already advanced for that line.
                txtCodeBuffer.Text &= iStart.ToString & " REM FILTER RESONANCE " & DecodeResonance(m_cSID.byResonance) & vbNewLine
                iStart += iInc
            End If
            txtCodeBuffer.Text &= iStart.ToString & " " & sVarname & "23," & m_cSID.byResonance.ToString & vbNewLine
            iStart += iInc
        End If

        ' The hand-off happens only after the whole listing is built, so CopyCodeToPasteBuffer
        ' sees the complete text.
        CopyCodeToPasteBuffer()
    End Sub

    ''' <summary>
    ''' Emits the same sequence as GenerateCodeWithVariable, but with absolute addresses in every
    ''' POKE and without the "REM SID BASE" and variable-assignment lines. As a result, the same
    ''' settings produce two fewer lines and the numbering starts directly with the first selected
    ''' block.
    ''' </summary>
    Private Sub GenerateCode()
        ' As in the variable version, a non-numeric start or step makes CInt throw before the
        ' buffer is cleared.
        Dim iStart As Integer = CInt(txtStart.Text)
        Dim iInc As Integer = CInt(txtIncrement.Text)

        txtCodeBuffer.Text = ""

        'SID Chip Clear
        If chkClearSID.Checked Then
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM CLEAR SID CHIP" & vbNewLine
                iStart += iInc
            End If
            ' The clear loop is identical in both generators and covers addresses 54272 to 54296
            ' inclusive.
            txtCodeBuffer.Text &= iStart.ToString & " FOR L = 54272 TO 54296 : POKE L, 0 : NEXT L" & vbNewLine
            iStart += iInc
        End If

        'Volume
        If chkVolume.Checked Then
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM FILTER MODE AND VOLUME " & DecodeMode(m_cSID.byMode) & vbNewLine
                iStart += iInc
            End If
            ' The address 54296 is 54272+24, the same register as offset 24 in the variable
            ' version. It is written before the voices.
            txtCodeBuffer.Text &= iStart.ToString & " POKE 54296," & m_cSID.byMode.ToString & vbNewLine
            iStart += iInc
        End If

        'Generate voice 1 code:
        If chkGenV1.Checked Then
            'freq
            If chkNotes.Checked Then
                If chkComment.Checked Then
                    txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 1 FREQUENCY, LO-HI BYTE " & vbNewLine
                    iStart += iInc
                End If
                ' Voice 1 registers occupy 54272 to 54278: frequency at 54272/54273, pulse width
                ' at 54274/54275, AD/SR at 54277/54278, and waveform at 54276.
                txtCodeBuffer.Text &= iStart.ToString & " POKE 54272," & m_cSID.Voices(1).byFreqLo.ToString & ": POKE 54273," & m_cSID.Voices(1).byFreqHi.ToString & vbNewLine
                iStart += iInc
            End If

            'pulse width
            If (m_cSID.Voices(1).byWaveform And SIDSettings.VoiceWaveform.Pulse) <> 0 Then
                If chkComment.Checked Then
                    txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 1 PULSE WAVEFORM WIDTH, LO-HI BYTE " & vbNewLine
                    iStart += iInc
                End If
                txtCodeBuffer.Text &= iStart.ToString & " POKE 54274," & m_cSID.Voices(1).byPulseWidthLO.ToString & ": POKE 54275," & m_cSID.Voices(1).byPulseWidthHI.ToString & vbNewLine
                iStart += iInc
            End If

            'adsr
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 1 ADSR" & vbNewLine
                iStart += iInc
            End If
            txtCodeBuffer.Text &= iStart.ToString & " POKE 54277," & m_cSID.Voices(1).byAD.ToString & ": POKE 54278," & m_cSID.Voices(1).bySR.ToString & vbNewLine
            iStart += iInc

            'waveform selection
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 1 WAVEFORM(S) " & DecodeWaveform(m_cSID.Voices(1).byWaveform) & vbNewLine
                iStart += iInc
            End If
            ' The waveform POKE closes each voice block, after the ADSR line, so the other voice
            ' registers are set before this byte is written.
            txtCodeBuffer.Text &= iStart.ToString & " POKE 54276," & m_cSID.Voices(1).byWaveform.ToString & vbNewLine
            iStart += iInc

        End If


        'Generate voice 2 code:
        If chkGenV2.Checked Then

            'freq
            If chkNotes.Checked Then
                If chkComment.Checked Then
                    txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 2 FREQUENCY, LO-HI BYTE " & vbNewLine
                    iStart += iInc
                End If
                ' Voice 2 addresses are voice 1's plus 7. For example, 54272+7=54279 for the
                ' frequency low byte, and its waveform is at 54283.
                txtCodeBuffer.Text &= iStart.ToString & " POKE 54279," & m_cSID.Voices(2).byFreqLo.ToString & ": POKE 54280," & m_cSID.Voices(2).byFreqHi.ToString & vbNewLine
                iStart += iInc
            End If

            'pulse width
            If (m_cSID.Voices(2).byWaveform And SIDSettings.VoiceWaveform.Pulse) <> 0 Then
                If chkComment.Checked Then
                    txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 2 PULSE WAVEFORM WIDTH, LO-HI BYTE " & vbNewLine
                    iStart += iInc
                End If
                txtCodeBuffer.Text &= iStart.ToString & " POKE 54281," & m_cSID.Voices(2).byPulseWidthLO.ToString & ": POKE 54282," & m_cSID.Voices(2).byPulseWidthHI.ToString & vbNewLine
                iStart += iInc
            End If

            'adsr
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 2 ADSR" & vbNewLine
                iStart += iInc
            End If
            txtCodeBuffer.Text &= iStart.ToString & " POKE 54284," & m_cSID.Voices(2).byAD.ToString & ": POKE 54285," & m_cSID.Voices(2).bySR.ToString & vbNewLine
            iStart += iInc

            'waveform selection
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 2 WAVEFORM(S) " & DecodeWaveform(m_cSID.Voices(2).byWaveform) & vbNewLine
                iStart += iInc
            End If
            txtCodeBuffer.Text &= iStart.ToString & " POKE 54283," & m_cSID.Voices(2).byWaveform.ToString & vbNewLine
            iStart += iInc

        End If

        'Generate voice 3 code:
        If chkGenV3.Checked Then

            'freq
            If chkNotes.Checked Then
                If chkComment.Checked Then
                    txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 3 FREQUENCY, LO-HI BYTE " & vbNewLine
                    iStart += iInc
                End If
                ' Voice 3 addresses are voice 1's plus 14: frequency at 54286/54287, pulse width
                ' at 54288/54289, AD/SR at 54291/54292, and waveform at 54290.
                txtCodeBuffer.Text &= iStart.ToString & " POKE 54286," & m_cSID.Voices(3).byFreqLo.ToString & ": POKE 54287," & m_cSID.Voices(3).byFreqHi.ToString & vbNewLine
                iStart += iInc
            End If

            'pulse width
            If (m_cSID.Voices(3).byWaveform And SIDSettings.VoiceWaveform.Pulse) <> 0 Then
                If chkComment.Checked Then
                    txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 3 PULSE WAVEFORM WIDTH, LO-HI BYTE " & vbNewLine
                    iStart += iInc
                End If
                txtCodeBuffer.Text &= iStart.ToString & " POKE 54288," & m_cSID.Voices(3).byPulseWidthLO.ToString & ": POKE 54289," & m_cSID.Voices(3).byPulseWidthHI.ToString & vbNewLine
                iStart += iInc
            End If

            'adsr
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 3 ADSR" & vbNewLine
                iStart += iInc
            End If
            txtCodeBuffer.Text &= iStart.ToString & " POKE 54291," & m_cSID.Voices(3).byAD.ToString & ": POKE 54292," & m_cSID.Voices(3).bySR.ToString & vbNewLine
            iStart += iInc

            'waveform selection
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM VOICE 3 WAVEFORM(S) " & DecodeWaveform(m_cSID.Voices(3).byWaveform) & vbNewLine
                iStart += iInc
            End If
            txtCodeBuffer.Text &= iStart.ToString & " POKE 54290," & m_cSID.Voices(3).byWaveform.ToString & vbNewLine
            iStart += iInc

        End If

        'filter
        If chkFilter.Checked Then
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM FILTER CUTOFF LO-HI BYTE " & vbNewLine
                iStart += iInc
            End If
            ' Cutoff goes to 54293/54294 and resonance to 54295; these are offsets 21 to 23 from
            ' 54272, matching the variable version.
            txtCodeBuffer.Text &= iStart.ToString & " POKE 54293," & m_cSID.byCutoffLO.ToString & ": POKE 54294," & m_cSID.byCutoffHI.ToString & vbNewLine
            iStart += iInc
            If chkComment.Checked Then
                txtCodeBuffer.Text &= iStart.ToString & " REM FILTER RESONANCE " & DecodeResonance(m_cSID.byResonance) & vbNewLine
                iStart += iInc
            End If
            txtCodeBuffer.Text &= iStart.ToString & " POKE 54295," & m_cSID.byResonance.ToString & vbNewLine
            iStart += iInc
        End If

        ' As in the other generator, the buffer is handed on only once it holds the finished
        ' listing.
        CopyCodeToPasteBuffer()
    End Sub

#End Region


End Class
