' Turns the SID settings held in m_cSID into 6502 assembler text in txtCodeBuffer. The registers
' are addressed either absolutely or as offsets from a user-named label equated to $D400. The file
' also saves, loads and resets those settings. btnGenerate_Click picks a BASIC or assembler
' generator from the option buttons, and each assembler generator appends check-box-guarded blocks
' in a fixed order: clear, mode and volume, voices 1 to 3, then filter. The Decode functions turn
' bit masks into words that appear only when chkComment is checked, and SaveDlgInfo and GetDlgInfo
' round-trip m_cSID through an XML file before the Refresh methods redraw the controls.
Imports System.IO
Imports System.Xml.Serialization


Partial Public Class dlgSIDToolBase
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Builds the same register writes as GenerateAssyCode, but every store is written as the label
    ''' plus a byte offset. Any change to the register order or offsets must be mirrored in both
    ''' methods.
    ''' </summary>
    Private Sub GenerateAssyCodeWithVariable()
        Dim szVarName As String

        ' Emptying the buffer first makes each click replace the previous listing instead of
        ' appending to it.
        txtCodeBuffer.Text = ""

        ' The trimmed name is used verbatim both in the equate line and in every STA operand, so
        ' surrounding blanks cannot split an operand.
        szVarName = Trim(txtVarName.Text)

        ' All later offsets count from this equate, so "+24" resolves to $D400+24 = $D418, the
        ' same address GenerateAssyCode writes for mode and volume.
        txtCodeBuffer.Text += szVarName & " = $D400" & vbCrLf

        If chkClearSID.Checked Then
            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; CLEAR SID CHIP" + vbCrLf
            End If
            ' The loop zeroes 25 registers from the top down. With Y=$19 the first store hits
            ' $D3FF+$19 = $D418, and the last with Y=1 hits $D400. BNE falls through once DEY
            ' reaches 0, so $D3FF itself is never written.
            txtCodeBuffer.Text += "    LDA #00" + vbCrLf
            txtCodeBuffer.Text += "    LDY #$19" + vbCrLf
            txtCodeBuffer.Text += "BR1 STA $D3FF,Y" + vbCrLf
            txtCodeBuffer.Text += "    DEY" + vbCrLf
            txtCodeBuffer.Text += "    BNE BR1" + vbCrLf
        End If

        If chkVolume.Checked Then
            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; FILTER MODE AND VOLUME " + DecodeMode(m_cSID.byMode) + vbCrLf
            End If
            ' Byte values are emitted with ToString, so they appear as decimal immediates: byMode
            ' &HF0 produces "LDA #240".
            txtCodeBuffer.Text += " LDA #" + m_cSID.byMode.ToString() + vbCrLf
            txtCodeBuffer.Text += " STA " + szVarName + "+24" + vbCrLf
        End If

        If chkGenV1.Checked Then
            If chkNotes.Checked Then

                If (chkComment.Checked) Then
                    txtCodeBuffer.Text += "; VOICE 1 FREQUENCY, LO-HI BYTE " + vbCrLf
                End If
                ' Voice n occupies seven registers starting at offset 7*(n-1): frequency at +0/+1,
                ' pulse width at +2/+3, waveform at +4 and ADSR at +5/+6. Voice 1 therefore starts
                ' at the bare label.
                txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(1).byFreqLo.ToString()) + vbCrLf
                txtCodeBuffer.Text += " STA " + szVarName + vbCrLf
                txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(1).byFreqHi.ToString()) + vbCrLf
                txtCodeBuffer.Text += " STA " + szVarName + "+1" + vbCrLf

            End If

            ' Pulse width is written only when bit &H40 is set, the bit DecodeWaveform names
            ' PULSE. For other waveforms the width registers keep whatever they held before.
            If ((m_cSID.Voices(1).byWaveform And &H40) > 0) Then

                If (chkComment.Checked) Then
                    txtCodeBuffer.Text += "; VOICE 1 PULSE WAVEFORM WIDTH, LO-HI BYTE " + vbCrLf
                End If
                txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(1).byPulseWidthLO.ToString() + vbCrLf
                txtCodeBuffer.Text += " STA " + szVarName + "+2" + vbCrLf
                txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(1).byPulseWidthHI.ToString() + vbCrLf
                txtCodeBuffer.Text += " STA " + szVarName + "+3" + vbCrLf
            End If

            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; VOICE 1 ADSR" + vbCrLf
            End If
            ' Attack/decay goes to offset +5 and sustain/release to +6.
            txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(1).byAD.ToString()) + vbCrLf
            txtCodeBuffer.Text += " STA " + szVarName + "+5" + vbCrLf
            txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(1).bySR.ToString()) + vbCrLf
            txtCodeBuffer.Text += " STA " + szVarName + "+6" + vbCrLf
            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; VOICE 1 WAVEFORM(S) " + DecodeWaveform(m_cSID.Voices(1).byWaveform) + vbCrLf
            End If
            ' The waveform byte is stored after ADSR, so its GATE bit (&H1 in DecodeWaveform)
            ' reaches the chip only once the envelope values are already in place. Moving this
            ' block earlier changes that order.
            txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(1).byWaveform.ToString() + vbCrLf
            txtCodeBuffer.Text += " STA " + szVarName + "+4" + vbCrLf

        End If

        If chkGenV2.Checked Then

            If chkNotes.Checked Then

                If (chkComment.Checked) Then
                    txtCodeBuffer.Text += "; VOICE 2 FREQUENCY, LO-HI BYTE " + vbCrLf
                End If
                txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(2).byFreqLo.ToString()) + vbCrLf
                ' Voice 2 frequency uses 7+0 and 7+1.
                txtCodeBuffer.Text += " STA " + szVarName + "+7" + vbCrLf
                txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(2).byFreqHi.ToString()) + vbCrLf
                txtCodeBuffer.Text += " STA " + szVarName + "+8" + vbCrLf

            End If

            If ((m_cSID.Voices(2).byWaveform And &H40) > 0) Then
                If (chkComment.Checked) Then
                    txtCodeBuffer.Text += "; VOICE 2 PULSE WAVEFORM WIDTH, LO-HI BYTE " + vbCrLf
                End If
                txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(2).byPulseWidthLO.ToString() + vbCrLf
                txtCodeBuffer.Text += " STA " + szVarName + "+9" + vbCrLf
                txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(2).byPulseWidthHI.ToString() + vbCrLf
                txtCodeBuffer.Text += " STA " + szVarName + "+10" + vbCrLf
            End If

            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; VOICE 2 ADSR" + vbCrLf
            End If
            txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(2).byAD.ToString()) + vbCrLf
            ' Voice 2 ADSR lands at 7+5 and 7+6, and its waveform further down at 7+4 = 11,
            ' keeping the same write order as voice 1.
            txtCodeBuffer.Text += " STA " + szVarName + "+12" + vbCrLf
            txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(2).bySR.ToString()) + vbCrLf
            txtCodeBuffer.Text += " STA " + szVarName + "+13" + vbCrLf

            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; VOICE 2 WAVEFORM(S) " + DecodeWaveform(m_cSID.Voices(2).byWaveform) + vbCrLf
            End If

            txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(2).byWaveform.ToString() + vbCrLf
            txtCodeBuffer.Text += " STA " + szVarName + "+11" + vbCrLf


        End If

        If chkGenV3.Checked Then

            If chkNotes.Checked Then

                If (chkComment.Checked) Then
                    txtCodeBuffer.Text += "; VOICE 3 FREQUENCY, LO-HI BYTE " + vbCrLf
                End If
                txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(3).byFreqLo.ToString()) + vbCrLf
                ' Voice 3 starts at 14, so its registers run from +14 to +20, with the waveform at
                ' 14+4 = 18.
                txtCodeBuffer.Text += " STA " + szVarName + "+14" + vbCrLf
                txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(3).byFreqHi.ToString()) + vbCrLf
                txtCodeBuffer.Text += " STA " + szVarName + "+15" + vbCrLf

            End If

            If ((m_cSID.Voices(3).byWaveform And &H40) > 0) Then

                If (chkComment.Checked) Then
                    txtCodeBuffer.Text += "; VOICE 3 PULSE WAVEFORM WIDTH, LO-HI BYTE " + vbCrLf
                End If
                txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(3).byPulseWidthLO.ToString() + vbCrLf
                txtCodeBuffer.Text += " STA " + szVarName + "+16" + vbCrLf
                txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(3).byPulseWidthHI.ToString() + vbCrLf
                txtCodeBuffer.Text += " STA " + szVarName + "+17" + vbCrLf

            End If

            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; VOICE 3 ADSR" + vbCrLf
            End If
            txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(3).byAD.ToString()) + vbCrLf
            txtCodeBuffer.Text += " STA " + szVarName + "+19" + vbCrLf
            txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(3).bySR.ToString()) + vbCrLf
            txtCodeBuffer.Text += " STA " + szVarName + "+20" + vbCrLf

            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; VOICE 3 WAVEFORM(S) " + DecodeWaveform(m_cSID.Voices(3).byWaveform) + vbCrLf
            End If
            txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(3).byWaveform.ToString() + vbCrLf
            txtCodeBuffer.Text += " STA " + szVarName + "+18" + vbCrLf

        End If


        ' The filter block writes the cutoff low/high bytes to +21/+22 and resonance to +23. The
        ' mode/volume byte at +24 belongs to the chkVolume block instead.
        If chkFilter.Checked Then
            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; FILTER CUTOFF LO-HI BYTE " + vbCrLf
            End If
            txtCodeBuffer.Text += " LDA #" + m_cSID.byCutoffLO.ToString() + vbCrLf
            txtCodeBuffer.Text += " STA " + szVarName + "+21" + vbCrLf
            txtCodeBuffer.Text += " LDA #" + m_cSID.byCutoffHI.ToString() + vbCrLf
            txtCodeBuffer.Text += " STA " + szVarName + "+22" + vbCrLf

            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; FILTER RESONANCE " + DecodeResonance(m_cSID.byResonance) + vbCrLf
            End If
            ' The whole resonance byte is stored, while DecodeResonance names only its low four
            ' bits, so the upper nibble is never described in the comment line.
            txtCodeBuffer.Text += " LDA #" + m_cSID.byResonance.ToString() + vbCrLf
            txtCodeBuffer.Text += " STA " + szVarName + "+23" + vbCrLf

        End If

        ' Called only after every block has been appended, so it sees the complete listing.
        CopyCodeToPasteBuffer()

    End Sub


    ''' <summary>
    ''' Emits the identical sequence with absolute addresses. Each address equals $D400 plus the
    ''' offset used by GenerateAssyCodeWithVariable, for example voice 3 frequency at $D400+14 =
    ''' $D40E.
    ''' </summary>
    Private Sub GenerateAssyCode()
        txtCodeBuffer.Text = ""

        If chkClearSID.Checked Then
            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; CLEAR SID CHIP" + vbCrLf
            End If
            txtCodeBuffer.Text += "    LDA #00" + vbCrLf
            txtCodeBuffer.Text += "    LDY #$19" + vbCrLf
            ' Same 25-register clearing loop as the variable version, ending at $D400 when Y
            ' reaches 1.
            txtCodeBuffer.Text += "BR1 STA $D3FF,Y" + vbCrLf
            txtCodeBuffer.Text += "    DEY" + vbCrLf
            txtCodeBuffer.Text += "    BNE BR1" + vbCrLf
        End If

        If chkVolume.Checked Then
            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; FILTER MODE AND VOLUME " + DecodeMode(m_cSID.byMode) + vbCrLf
            End If
            txtCodeBuffer.Text += " LDA #" + m_cSID.byMode.ToString() + vbCrLf
            ' $D418 is the offset-24 register written as "+24" in the variable version.
            txtCodeBuffer.Text += " STA $D418" + vbCrLf
        End If

        If chkGenV1.Checked Then
            If chkNotes.Checked Then

                If (chkComment.Checked) Then
                    txtCodeBuffer.Text += "; VOICE 1 FREQUENCY, LO-HI BYTE " + vbCrLf
                End If
                txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(1).byFreqLo.ToString()) + vbCrLf
                txtCodeBuffer.Text += " STA $D400" + vbCrLf
                txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(1).byFreqHi.ToString()) + vbCrLf
                txtCodeBuffer.Text += " STA $D401" + vbCrLf

            End If

            If ((m_cSID.Voices(1).byWaveform And &H40) > 0) Then

                If (chkComment.Checked) Then
                    txtCodeBuffer.Text += "; VOICE 1 PULSE WAVEFORM WIDTH, LO-HI BYTE " + vbCrLf
                End If
                txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(1).byPulseWidthLO.ToString() + vbCrLf
                txtCodeBuffer.Text += " STA $D402" + vbCrLf
                txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(1).byPulseWidthHI.ToString() + vbCrLf
                txtCodeBuffer.Text += " STA $D403" + vbCrLf
            End If
            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; VOICE 1 ADSR" + vbCrLf
            End If
            txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(1).byAD.ToString()) + vbCrLf
            txtCodeBuffer.Text += " STA $D405" + vbCrLf
            txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(1).bySR.ToString()) + vbCrLf
            txtCodeBuffer.Text += " STA $D406" + vbCrLf
            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; VOICE 1 WAVEFORM(S) " + DecodeWaveform(m_cSID.Voices(1).byWaveform) + vbCrLf
            End If
            txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(1).byWaveform.ToString() + vbCrLf
            ' As with voice 1 in the variable version, the waveform store to $D404 comes after
            ' ADSR so the gate bit is applied last.
            txtCodeBuffer.Text += " STA $D404" + vbCrLf

        End If


        If chkGenV2.Checked Then

            If chkNotes.Checked Then

                If (chkComment.Checked) Then
                    txtCodeBuffer.Text += "; VOICE 2 FREQUENCY, LO-HI BYTE " + vbCrLf
                End If
                txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(2).byFreqLo.ToString()) + vbCrLf
                txtCodeBuffer.Text += " STA $D407" + vbCrLf
                txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(2).byFreqHi.ToString()) + vbCrLf
                txtCodeBuffer.Text += " STA $D408" + vbCrLf

            End If

            If ((m_cSID.Voices(2).byWaveform And &H40) > 0) Then
                If (chkComment.Checked) Then
                    txtCodeBuffer.Text += "; VOICE 2 PULSE WAVEFORM WIDTH, LO-HI BYTE " + vbCrLf
                End If
                txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(2).byPulseWidthLO.ToString() + vbCrLf
                txtCodeBuffer.Text += " STA $D409" + vbCrLf
                txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(2).byPulseWidthHI.ToString() + vbCrLf
                txtCodeBuffer.Text += " STA $D40A" + vbCrLf
            End If

            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; VOICE 2 ADSR" + vbCrLf
            End If
            txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(2).byAD.ToString()) + vbCrLf
            txtCodeBuffer.Text += " STA $D40C" + vbCrLf
            txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(2).bySR.ToString()) + vbCrLf
            txtCodeBuffer.Text += " STA $D40D" + vbCrLf

            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; VOICE 2 WAVEFORM(S) " + DecodeWaveform(m_cSID.Voices(2).byWaveform) + vbCrLf
            End If

            txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(2).byWaveform.ToString() + vbCrLf
            txtCodeBuffer.Text += " STA $D40B" + vbCrLf

        End If


        If chkGenV3.Checked Then

            If chkNotes.Checked Then

                If (chkComment.Checked) Then
                    txtCodeBuffer.Text += "; VOICE 3 FREQUENCY, LO-HI BYTE " + vbCrLf
                End If
                txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(3).byFreqLo.ToString()) + vbCrLf
                txtCodeBuffer.Text += " STA $D40E" + vbCrLf
                txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(3).byFreqHi.ToString()) + vbCrLf
                txtCodeBuffer.Text += " STA $D40F" + vbCrLf

            End If

            If ((m_cSID.Voices(3).byWaveform And &H40) > 0) Then

                If (chkComment.Checked) Then
                    txtCodeBuffer.Text += "; VOICE 3 PULSE WAVEFORM WIDTH, LO-HI BYTE " + vbCrLf
                End If
                txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(3).byPulseWidthLO.ToString() + vbCrLf
                txtCodeBuffer.Text += " STA $D410" + vbCrLf
                txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(3).byPulseWidthHI.ToString() + vbCrLf
                txtCodeBuffer.Text += " STA $D411" + vbCrLf

            End If

            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; VOICE 3 ADSR" + vbCrLf
            End If
            txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(3).byAD.ToString()) + vbCrLf
            txtCodeBuffer.Text += " STA $D413" + vbCrLf
            txtCodeBuffer.Text += " LDA #" + (m_cSID.Voices(3).bySR.ToString()) + vbCrLf
            txtCodeBuffer.Text += " STA $D414" + vbCrLf

            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; VOICE 3 WAVEFORM(S) " + DecodeWaveform(m_cSID.Voices(3).byWaveform) + vbCrLf
            End If
            txtCodeBuffer.Text += " LDA #" + m_cSID.Voices(3).byWaveform.ToString() + vbCrLf
            txtCodeBuffer.Text += " STA $D412" + vbCrLf

        End If

        If chkFilter.Checked Then
            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; FILTER CUTOFF LO-HI BYTE " + vbCrLf
            End If
            txtCodeBuffer.Text += " LDA #" + m_cSID.byCutoffLO.ToString() + vbCrLf
            txtCodeBuffer.Text += " STA $D415" + vbCrLf
            txtCodeBuffer.Text += " LDA #" + m_cSID.byCutoffHI.ToString() + vbCrLf
            txtCodeBuffer.Text += " STA $D416" + vbCrLf

            If (chkComment.Checked) Then
                txtCodeBuffer.Text += "; FILTER RESONANCE " + DecodeResonance(m_cSID.byResonance) + vbCrLf
            End If
            txtCodeBuffer.Text += " LDA #" + m_cSID.byResonance.ToString() + vbCrLf
            txtCodeBuffer.Text += " STA $D417" + vbCrLf

        End If

        CopyCodeToPasteBuffer()

    End Sub


    ''' <summary>
    ''' Tests each of the eight bits from &amp;H80 down to &amp;H1 and appends one word per set bit,
    ''' each followed by a space. For example &amp;H41 yields "PULSE GATE " and 0 yields an empty
    ''' string.
    ''' </summary>
    Private Function DecodeWaveform(ByVal byWaveform As Byte) As String
        Dim szWaveform As String = ""

        If (byWaveform And &H80) = 128 Then
            szWaveform += "NOISE "
        End If
        If (byWaveform And &H40) = 64 Then
            szWaveform += "PULSE "
        End If
        If (byWaveform And &H20) = 32 Then
            szWaveform += "SAWTOOTH "
        End If
        If (byWaveform And &H10) = 16 Then
            szWaveform += "TRIANGLE "
        End If
        If (byWaveform And &H8) = 8 Then
            szWaveform += "DISABLE "
        End If
        If (byWaveform And &H4) = 4 Then
            szWaveform += "RING "
        End If
        If (byWaveform And &H2) = 2 Then
            szWaveform += "SYNC "
        End If
        If (byWaveform And &H1) = 1 Then
            szWaveform += "GATE "
        End If

        Return szWaveform
    End Function


    ''' <summary>
    ''' Checks only the top four bits, so the low nibble never affects the text. &amp;HF0, the reset
    ''' value, decodes to all four phrases from "CUT-OFF VOICE 3 OUTPUT " through "FILTER LO-PASS ".
    ''' </summary>
    Private Function DecodeMode(ByVal byMode As Byte) As String
        Dim szMode As String = ""

        If (byMode And &H80) = 128 Then
            szMode += "CUT-OFF VOICE 3 OUTPUT "
        End If
        If (byMode And &H40) = 64 Then
            szMode += "FILTER HIGH-PASS "
        End If
        If (byMode And &H20) = 32 Then
            szMode += "FILTER BAND-PASS "
        End If
        If (byMode And &H10) = 16 Then
            szMode += "FILTER LO-PASS "
        End If

        Return szMode
    End Function


    ''' <summary>
    ''' Checks only the low four bits and ignores the upper nibble. For example &amp;H05 yields
    ''' "VOICE 3 VOICE 1 ".
    ''' </summary>
    Private Function DecodeResonance(ByVal byResonance As Byte) As String
        Dim szResonance As String = ""

        If (byResonance And &H8) = 8 Then
            szResonance += "EXTERNAL INPUT "
        End If
        If (byResonance And &H4) = 4 Then
            szResonance += "VOICE 3 "
        End If
        If (byResonance And &H2) = 2 Then
            szResonance += "VOICE 2 "
        End If
        If (byResonance And &H1) = 1 Then
            szResonance += "VOICE 1 "
        End If

        Return szResonance
    End Function


    ''' <summary>
    ''' Choosing BASIC output enables the extra options group.
    ''' </summary>
    Private Sub optGenBASIC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optGenBASIC.CheckedChanged
        GroupBoxOptions.Enabled = True
    End Sub

    ''' <summary>
    ''' Choosing assembler output disables that group, because the assembler generators do not read
    ''' those controls.
    ''' </summary>
    Private Sub optGenAssy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optGenAssy.CheckedChanged
        GroupBoxOptions.Enabled = False
    End Sub

    Private Sub btnGenerate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerate.Click
        ' The clipboard is cleared before validation, so a rejected ValidOptions still leaves it
        ' empty.
        My.Computer.Clipboard.Clear()

        ' Output language and label mode together select one of four generators. Both branches
        ' require ValidOptions first.
        If optGenBASIC.Checked Then
            If ValidOptions() Then
                If optUseVar.Checked Then
                    GenerateCodeWithVariable()
                Else
                    GenerateCode()
                End If
            End If
        Else
            If ValidOptions() Then
                If optUseVar.Checked Then
                    GenerateAssyCodeWithVariable()
                Else
                    GenerateAssyCode()
                End If
            End If
        End If

    End Sub


    ''' <summary>
    ''' Writes m_cSID to disk as XML even though the file is named .Bin.
    ''' </summary>
    Private Sub SaveDlgInfo()
        Dim s As New XmlSerializer(GetType(SIDSettings))                   'Create serializer
        ' The relative path resolves against the process working directory, not against the
        ' executable's folder.
        Dim oout As New FileStream("..\Objects.Bin", FileMode.OpenOrCreate)    'Create file on hard drive
        ' OpenOrCreate keeps any existing bytes, so truncating first stops a shorter new document
        ' from leaving the tail of an older one behind.
        oout.SetLength(0)   'Truncate file if previously existing

        Try
            s.Serialize(oout, m_cSID)                             'Save object to disk
        Catch e As Exception
            oout.Close()
            Return
        End Try

        oout.Close()
    End Sub

    ''' <summary>
    ''' Loads m_cSID from the file written by SaveDlgInfo, then redraws the voice, mode/volume,
    ''' resonance and waveform controls from the loaded values.
    ''' </summary>
    Private Sub GetDlgInfo()
        Try
            Dim oIn As New FileStream("..\Objects.Bin", FileMode.Open)
            Dim s As New XmlSerializer(GetType(SIDSettings))

            ' m_cSID is replaced only if Deserialize succeeds. A missing file or malformed XML
            ' throws before this assignment, so the previous settings stay in place.
            m_cSID = CType(s.Deserialize(oIn), SIDSettings)
            RefreshVoiceDisplay()
            RefreshModeAndVolume()
            RefreshResonance()
            RefreshWaveForm()

            oIn.Close()
        Catch e As Exception
            Return
        End Try

    End Sub

    ''' <summary>
    ''' After a Yes answer, zeroes every filter and voice field except mode, then refreshes the same
    ''' four displays that GetDlgInfo refreshes.
    ''' </summary>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click


        If MessageBox.Show("Reset SID settings?", My.Settings.cfgAppName, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim i As Integer
            With m_cSID
                .byCutoffLO = 0
                .byCutoffHI = 0
                .byResonance = 0
                ' &HF0 sets all four bits that DecodeMode tests and leaves the low nibble at zero.
                .byMode = &HF0
                ' Only indices 1 to 3 are touched, matching the voices the generators read.
                ' Element 0 of the four-element Voices array is left as it was.
                For i = 1 To 3
                    .Voices(i).byPulseWidthHI = 0
                    .Voices(i).byPulseWidthLO = 0
                    .Voices(i).byFreqLo = 0
                    .Voices(i).byFreqHi = 0
                    .Voices(i).byWaveform = 0
                    .Voices(i).byAD = 0
                    .Voices(i).bySR = 0
                    .Voices(i).byOctave = 0
                    ' CType(0, String) converts to the text "0", not an empty string.
                    .Voices(i).szNote = CType(0, String)

                Next
            End With
            RefreshVoiceDisplay()
            RefreshModeAndVolume()
            RefreshResonance()
            RefreshWaveForm()
        End If

    End Sub

    Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click
        Dim navigator As HelpNavigator = HelpNavigator.TableOfContents
        ' This overwrites the TableOfContents value, so the help file always opens on its keyword
        ' index at the entry "SID".
        navigator = HelpNavigator.KeywordIndex
        System.Windows.Forms.Help.ShowHelp(Me, "C64PrgGen.chm", navigator, "SID")
    End Sub

End Class

''' <summary>
''' Holds the chip state that the generators read and that SaveDlgInfo and GetDlgInfo serialize.
''' XmlSerializer writes public fields, so these fields are what ends up in the file.
''' </summary>
<Serializable()> Public Class SIDSettings
    ''' <summary>
    ''' Declared with upper bound 3, so the array has four elements, indices 0 through 3. The shown
    ''' code uses only indices 1 to 3 as voices 1 to 3.
    ''' </summary>
    Public Voices(3) As tVoice
    Public byCutoffLO, byCutoffHI, byResonance, byMode As Byte

End Class
