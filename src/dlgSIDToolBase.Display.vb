Partial Public Class dlgSIDToolBase
    Inherits System.Windows.Forms.Form

#Region "GENERAL CODE"
    ''' <summary>
    ''' Settings are saved before closing; Cancel closes without calling SaveDlgInfo.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        SaveDlgInfo()
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgSIDToolBase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Retrieve information from main window
        GetDlgInfo()

        ' The voice must be set before RefreshVoiceDisplay, which reads every field from
        ' m_cSID.Voices(m_nCurrentVoice).
        m_nCurrentVoice = 1
        RefreshVoiceDisplay()
        txtIncrement.Text = "10"
        txtVar.Text = "0"
        txtHi.Text = "0"
        txtLo.Text = "0"
        txtPercent.Text = "0.00"

        txtFilterValue.Text = "0"
        txtFilterLo.Text = "0"
        txtFilterHi.Text = "0"

        optUseVar.Checked = True
        txtVarName.Text = "SB"

        chkVolume.Checked = True
        chkGate.Checked = True

        ' Starts at the top of the 0-15 volume range.
        udVolume.Value = CDec(15)

        optGenBASIC.Checked = True
        cboNote.Text = "C"

        ' Assumes the tab control has at least three pages.
        TabControl1.TabPages.Item(2).Text = "Code Generation"

        ' Initialize the wave forms so the C64 isn't silent
        ' This code assumes that the Const value SAWTOOTH is 1.
        m_cSID.Voices(1).byWaveform = 1
        m_cSID.Voices(2).byWaveform = 1
        m_cSID.Voices(3).byWaveform = 1
    End Sub

#End Region

#Region "ENVELOPE TAB CODE"
    Private Sub udVoice_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udVoice.ValueChanged
        ' Voices are indexed from 1, matching the up/down value directly.
        m_nCurrentVoice = System.Convert.ToInt32(udVoice.Value)
        RefreshVoiceDisplay()
    End Sub

    Private Sub udAttack_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udAttack.ValueChanged
        If m_bLocked = False Then
            ' Refresh underlying structure
            m_cSID.Voices(m_nCurrentVoice).byAD = System.Convert.ToByte(udAttack.Value * 16 + udDecay.Value)

            ' Fix up displays
            txtAD.Text = m_cSID.Voices(m_nCurrentVoice).byAD.ToString()
        End If
    End Sub

    Private Sub udDecay_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udDecay.ValueChanged
        If m_bLocked = False Then
            ' Refresh underlying structure
            m_cSID.Voices(m_nCurrentVoice).byAD = System.Convert.ToByte(udAttack.Value * 16 + udDecay.Value)

            ' Fix up displays
            txtAD.Text = m_cSID.Voices(m_nCurrentVoice).byAD.ToString()
        End If
    End Sub

    Private Sub udSustain_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udSustain.ValueChanged
        If m_bLocked = False Then
            ' Refresh underlying structure
            m_cSID.Voices(m_nCurrentVoice).bySR = System.Convert.ToByte(udSustain.Value * 16 + udRelease.Value)

            ' Fix up displays
            txtSR.Text = m_cSID.Voices(m_nCurrentVoice).bySR.ToString()
        End If
    End Sub

    Private Sub udRelease_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udRelease.ValueChanged
        If m_bLocked = False Then
            ' Refresh underlying structure
            m_cSID.Voices(m_nCurrentVoice).bySR = System.Convert.ToByte(udSustain.Value * 16 + udRelease.Value)

            ' Fix up displays
            txtSR.Text = m_cSID.Voices(m_nCurrentVoice).bySR.ToString()
        End If
    End Sub

    Private Sub RefreshVoiceDisplay()
        ' Tell the system we don't want to auto-adjust here while we're using up/downs to move the updown's value
        m_bLocked = True

        Trace.WriteLine(m_nCurrentVoice.ToString)
        ' Attack and Decay
        ' Attack: Bits 4-7 of Address +1
        ' Decay : Bits 0-3 of Address +1
        udAttack.Value = CDec(m_cSID.Voices(m_nCurrentVoice).byAD \ 16)
        udDecay.Value = CDec(m_cSID.Voices(m_nCurrentVoice).byAD And 15)
        txtAD.Text = m_cSID.Voices(m_nCurrentVoice).byAD.ToString

        ' TrackBar 1
        TrackBar1.Value = m_cSID.Voices(m_nCurrentVoice).byPulseWidthHI * 256 + m_cSID.Voices(m_nCurrentVoice).byPulseWidthLO
        txtVar.Text = TrackBar1.Value.ToString
        ' Splits the 12-bit pulse width into a high and a low byte; 2048 gives 8 and 0.
        txtHi.Text = Int(TrackBar1.Value / 256).ToString
        txtLo.Text = (TrackBar1.Value - Int(TrackBar1.Value / 256) * 256).ToString
        ' Percent of the 4095 maximum; 2048 shows as 50.01.
        txtPercent.Text = (TrackBar1.Value / 4095 * 100).ToString("0.00")

        ' Sustain and Release
        ' Sustain: Bits 4-7 of Address +2
        ' Release : Bits 0-3 of Address +2
        udSustain.Value = CDec(m_cSID.Voices(m_nCurrentVoice).bySR \ 16)
        udRelease.Value = CDec(m_cSID.Voices(m_nCurrentVoice).bySR And 15)
        txtSR.Text = m_cSID.Voices(m_nCurrentVoice).bySR.ToString

        ' Waveform, Gate and Sync bits
        ' Noise    : Bit 7 of Address +4
        ' Square   : Bit 6 of Address +4
        ' Sawtooth : Bit 5 of Address +4
        ' Triangle : Bit 4 of Address +4
        ' Disable  : Bit 3 of Address +4
        ' Ring     : Bit 2 of Address +4
        ' Sync     : Bit 1 of Address +4
        ' Gate     : Bit 0 of Address +4
        txtWaveform.Text = m_cSID.Voices(m_nCurrentVoice).byWaveform.ToString
        ' Any nonzero masked result converts to True, so each box reflects one bit of the waveform
        ' byte.
        chkNoise.Checked = (m_cSID.Voices(m_nCurrentVoice).byWaveform And &H80UL)
        chkPulse.Checked = (m_cSID.Voices(m_nCurrentVoice).byWaveform And &H40UL)
        chkSawtooth.Checked = (m_cSID.Voices(m_nCurrentVoice).byWaveform And &H20UL)
        chkTriangle.Checked = (m_cSID.Voices(m_nCurrentVoice).byWaveform And &H10UL)
        chkDisable.Checked = (m_cSID.Voices(m_nCurrentVoice).byWaveform And &H8UL)
        chkRing.Checked = (m_cSID.Voices(m_nCurrentVoice).byWaveform And &H4UL)
        chkSync.Checked = (m_cSID.Voices(m_nCurrentVoice).byWaveform And &H2UL)
        chkGate.Checked = (m_cSID.Voices(m_nCurrentVoice).byWaveform And &H1UL)

        ' New octave/note primitives
        ' Pack both into common location
        cboOctave.Text = m_cSID.Voices(m_nCurrentVoice).byOctave.ToString
        cboNote.Text = m_cSID.Voices(m_nCurrentVoice).szNote

        ' Set labels for each voice
        Select Case m_nCurrentVoice
            Case 1
                ' Each voice's registers sit 7 addresses after the previous voice's; the label
                ' shows the address in hex and in decimal.
                lblWaveform.Text = "$D404 54276"
                lblAD.Text = "$D405 54277"
                lblSR.Text = "$D406 54278"
            Case 2
                lblWaveform.Text = "$D40B 54283"
                lblAD.Text = "$D40C 54284"
                lblSR.Text = "$D40D 54285"
            Case 3
                lblWaveform.Text = "$D412 54290"
                lblAD.Text = "$D413 54291"
                lblSR.Text = "$D414 54292"
        End Select

        m_bLocked = False
    End Sub

    Private Sub chkNoise_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNoise.CheckedChanged
        RefreshWaveForm()
    End Sub

    Private Sub chkPulse_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPulse.CheckedChanged
        RefreshWaveForm()
    End Sub

    Private Sub chkSawtooth_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSawtooth.CheckedChanged
        RefreshWaveForm()
    End Sub

    Private Sub chkTriangle_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkTriangle.CheckedChanged
        RefreshWaveForm()
    End Sub

    Private Sub chkDisable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDisable.CheckedChanged
        RefreshWaveForm()
    End Sub

    Private Sub chkRing_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRing.CheckedChanged
        RefreshWaveForm()
    End Sub

    Private Sub chkSync_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSync.CheckedChanged
        RefreshWaveForm()
    End Sub

    Private Sub chkGate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGate.CheckedChanged
        RefreshWaveForm()
    End Sub

    Private Sub RefreshWaveForm()
        Dim byValue As Byte

        ' Starts from zero so every unchecked box leaves its bit clear; sawtooth with gate gives
        ' 33.
        byValue = 0

        ' Waveform, Gate and Sync bits
        ' Noise    : Bit 7 of Address +4
        ' Square   : Bit 6 of Address +4
        ' Sawtooth : Bit 5 of Address +4
        ' Triangle : Bit 4 of Address +4
        ' Disable  : Bit 3 of Address +4
        ' Ring     : Bit 2 of Address +4
        ' Sync     : Bit 1 of Address +4
        ' Gate     : Bit 0 of Address +4
        If chkNoise.Checked Then byValue = byValue Or &H80UL
        If chkPulse.Checked Then byValue = byValue Or &H40UL
        If chkSawtooth.Checked Then byValue = byValue Or &H20UL
        If chkTriangle.Checked Then byValue = byValue Or &H10UL
        If chkDisable.Checked Then byValue = byValue Or &H8UL
        If chkRing.Checked Then byValue = byValue Or &H4UL
        If chkSync.Checked Then byValue = byValue Or &H2UL
        If chkGate.Checked Then byValue = byValue Or &H1UL

        ' Skipped while RefreshVoiceDisplay sets the boxes one at a time, so a byte mixing the new
        ' voice's bits with the old voice's bits is never stored.
        If m_bLocked = False Then
            ' Refresh underlying structure
            m_cSID.Voices(m_nCurrentVoice).byWaveform = byValue

            ' Refresh display
            txtWaveform.Text = byValue.ToString

        End If
    End Sub

#End Region

#Region "FILTER TAB CODE"
    Private Sub udResonance_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udResonance.ValueChanged
        RefreshResonance()
    End Sub

    Private Sub chkFiltExt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiltExt.CheckedChanged
        RefreshResonance()
    End Sub

    Private Sub chkFilterV1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilterV1.CheckedChanged
        RefreshResonance()
    End Sub

    Private Sub chkFilterV2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilterV2.CheckedChanged
        RefreshResonance()
    End Sub

    Private Sub chkFilterV3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFilterV3.CheckedChanged
        RefreshResonance()
    End Sub

    Private Sub RefreshResonance()
        Dim byValue As Byte

        byValue = 0
        ' Resonance fills the upper nibble and the routing bits the lower; resonance 9 with voice
        ' 1 filtered gives 145. A resonance above 15 would not fit the byte.
        byValue = CLng(udResonance.Value) << 4

        If chkFiltExt.Checked Then byValue = byValue Or &H8UL
        If chkFilterV1.Checked Then byValue = byValue Or &H1UL
        If chkFilterV2.Checked Then byValue = byValue Or &H2UL
        If chkFilterV3.Checked Then byValue = byValue Or &H4UL

        ' Refresh Filter display/Variable
        m_cSID.byResonance = byValue

        ' Update displays
        txtFilter.Text = byValue.ToString()
    End Sub

    Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
        ' Note that $D416 (54294) is an 11 bit value, not 16, so we must be careful not to be greedy here.
        ' If you need $D417's bit 7 to be set, you must switch to Resolution = 8
        ' Represents cutoff frequency 30Hz (0) - 12kHz (2047)
        txtFilterValue.Text = TrackBar2.Value.ToString
        ' Remainder after dividing by 256, and then the whole 256s; a cutoff of 700 puts 188 in
        ' txtFilterLo and 2 in txtFilterHi.
        txtFilterLo.Text = (TrackBar2.Value - Int(TrackBar2.Value / 256) * 256).ToString
        txtFilterHi.Text = Int(TrackBar2.Value / 256).ToString

        ' Note that $D416's upper 5 bits are wasted
        m_cSID.byCutoffLO = CType(txtFilterLo.Text, Byte)
        m_cSID.byCutoffHI = CType(txtFilterHi.Text, Byte)
    End Sub

    Private Sub chkCutOffV3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCutOffV3.CheckedChanged
        RefreshModeAndVolume()
    End Sub

    Private Sub chkFiltHighPass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiltHighPass.CheckedChanged
        RefreshModeAndVolume()
    End Sub

    Private Sub chkFiltBandPass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiltBandPass.CheckedChanged
        RefreshModeAndVolume()
    End Sub

    Private Sub chkFiltLowPass_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFiltLowPass.CheckedChanged
        RefreshModeAndVolume()
    End Sub

    Private Sub RefreshModeAndVolume()
        Dim byValue As Byte

        byValue = 0
        ' Volume takes the low nibble and the mode bits the high one; volume 15 with low-pass
        ' checked gives 31.
        byValue = udVolume.Value

        ' CutOffV3: Bit7 = 1 of D418 which disconnects this voice
        ' Highpass: Bit6 = 1 of D418
        ' Bandpass: Bit5 = 1 of D418
        ' Lowpass: Bit4 = 1 of D418
        If chkCutOffV3.Checked Then byValue = byValue Or &H80UL
        If chkFiltHighPass.Checked Then byValue = byValue Or &H40UL
        If chkFiltBandPass.Checked Then byValue = byValue Or &H20UL
        If chkFiltLowPass.Checked Then byValue = byValue Or &H10UL

        ' Refresh Mode and Volume Byte in D418
        txtMode.Text = byValue.ToString()

        ' Refresh underlying structure
        m_cSID.byMode = byValue
    End Sub

#End Region

End Class
