Imports System.Reflection

Public Class SidTests

    ''' <summary>Opens the SID tool from a new BASIC window's Tools menu, with no settings saved before.</summary>
    Private Function OpenSidTool(Optional ByVal bFresh As Boolean = True) As dlgSIDToolBase
        If bFresh Then File.Delete(Path.Combine(TestFolder, "..", "Objects.Bin"))
        Click(NewBasicWindow().SIDToolToolStripMenuItem)
        Return Application.OpenForms.OfType(Of dlgSIDToolBase)().Last()
    End Function

    ''' <summary>Moves a slider as the user's drag does: the value, then its Scroll event.</summary>
    Private Sub Drag(ByVal oBar As TrackBar, ByVal nValue As Integer)
        oBar.Value = nValue
        GetType(TrackBar).GetMethod("OnScroll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(oBar, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub VoicesFilterAndVolumeGenerateBasicAndAssemblerCode()
        Dim oSid As dlgSIDToolBase = OpenSidTool()
        oSid.udAttack.Value = 9
        oSid.udDecay.Value = 5
        oSid.chkPulse.Checked = True
        Drag(oSid.TrackBar1, 2500)
        oSid.cboOctave.Text = "4"
        oSid.cboNote.Text = "A"
        oSid.udResonance.Value = 9
        Drag(oSid.TrackBar2, 700)
        oSid.chkFilterV1.Checked = True
        oSid.chkFiltLowPass.Checked = True
        oSid.chkGenV1.Checked = True
        oSid.chkNotes.Checked = True
        oSid.chkFilter.Checked = True
        oSid.chkComment.Checked = True
        oSid.chkClearSID.Checked = True
        oSid.txtStart.Text = "10"
        oSid.TabControl1.SelectedTab = oSid.tpGenration
        AnswerBox(Sub() oSid.btnGenerate.PerformClick(), "OK")
        Dim szBasic As String = Clipboard.GetText()
        Assert.Contains("POKE SB+24,31", szBasic)
        Assert.Contains("POKE SB+0,49: POKE SB+1,28", szBasic)
        Assert.Contains("POKE SB+2,196: POKE SB+3,9", szBasic)
        Assert.Contains("POKE SB+5,149", szBasic)
        ' Voice 1 routed through the filter is bit 0 of $D417.
        Assert.Contains("REM FILTER RESONANCE VOICE 1", szBasic)
        Assert.Contains("POKE SB+23,145", szBasic)
        ' The cutoff's low byte goes to $D415 and its high byte to $D416.
        Assert.Contains("POKE SB+21,188: POKE SB+22,2", szBasic)

        oSid.optGenAssy.Checked = True
        oSid.RadioButton2.Checked = True
        AnswerBox(Sub() oSid.btnGenerate.PerformClick(), "OK")
        Dim szAssy As String = Clipboard.GetText()
        ' The clear loop stores to $D400-$D418 with Y from $19 down to 1.
        Assert.Contains("BR1 STA $D3FF,Y", szAssy)
        Assert.Contains(" LDA #145" & vbCrLf & " STA $D417", szAssy)
        oSid.Close()
    End Sub

    <Fact>
    Public Sub ResetClearsTheVoice()
        Dim oSid As dlgSIDToolBase = OpenSidTool()
        oSid.udAttack.Value = 9
        AnswerBox(Sub() oSid.btnReset.PerformClick(), "Yes")
        Assert.Equal("0", oSid.txtAD.Text)
        Assert.Equal(0D, oSid.udAttack.Value)
        oSid.Close()
    End Sub

    <Fact>
    Public Sub OkKeepsSettingsForTheNextOpening()
        Dim oSid As dlgSIDToolBase = OpenSidTool()
        oSid.udVoice.Value = 2
        oSid.udSustain.Value = 12
        Drag(oSid.TrackBar1, 2500)
        oSid.cboOctave.Text = "3"
        oSid.cboNote.Text = "F#"
        oSid.OK_Button.PerformClick()
        Application.DoEvents()

        oSid = OpenSidTool(False)
        oSid.udVoice.Value = 2
        Assert.Equal(12D, oSid.udSustain.Value)
        ' The pulse width is shown from its HI and LO bytes.
        Assert.Equal(2500, oSid.TrackBar1.Value)
        Assert.Equal("3", oSid.cboOctave.Text)
        Assert.Equal("F#", oSid.cboNote.Text)
        oSid.Close()
    End Sub

End Class
