Partial Class dlgSIDToolBase
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgSIDToolBase))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpEnvelope = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboPresets = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.udVoice = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.txtPercent = New System.Windows.Forms.TextBox()
        Me.txtLo = New System.Windows.Forms.TextBox()
        Me.txtHi = New System.Windows.Forms.TextBox()
        Me.txtVar = New System.Windows.Forms.TextBox()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.lblVar = New System.Windows.Forms.Label()
        Me.lblHi = New System.Windows.Forms.Label()
        Me.lblLo = New System.Windows.Forms.Label()
        Me.lblPercent = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.cboNote = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtNoteInfo = New System.Windows.Forms.TextBox()
        Me.cboOctave = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtSR = New System.Windows.Forms.TextBox()
        Me.lblSR = New System.Windows.Forms.Label()
        Me.txtAD = New System.Windows.Forms.TextBox()
        Me.udAttack = New System.Windows.Forms.NumericUpDown()
        Me.lblAD = New System.Windows.Forms.Label()
        Me.udDecay = New System.Windows.Forms.NumericUpDown()
        Me.udSustain = New System.Windows.Forms.NumericUpDown()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.udRelease = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtWaveform = New System.Windows.Forms.TextBox()
        Me.lblWaveform = New System.Windows.Forms.Label()
        Me.chkGate = New System.Windows.Forms.CheckBox()
        Me.chkSync = New System.Windows.Forms.CheckBox()
        Me.chkDisable = New System.Windows.Forms.CheckBox()
        Me.chkNoise = New System.Windows.Forms.CheckBox()
        Me.chkRing = New System.Windows.Forms.CheckBox()
        Me.chkPulse = New System.Windows.Forms.CheckBox()
        Me.chkSawtooth = New System.Windows.Forms.CheckBox()
        Me.chkTriangle = New System.Windows.Forms.CheckBox()
        Me.tbFilter = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtFilterHi = New System.Windows.Forms.TextBox()
        Me.txtFilterLo = New System.Windows.Forms.TextBox()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.txtFilterValue = New System.Windows.Forms.TextBox()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.txtMode = New System.Windows.Forms.TextBox()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.chkFiltLowPass = New System.Windows.Forms.CheckBox()
        Me.chkFiltBandPass = New System.Windows.Forms.CheckBox()
        Me.udVolume = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.chkFiltHighPass = New System.Windows.Forms.CheckBox()
        Me.chkCutOffV3 = New System.Windows.Forms.CheckBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.lblFilter = New System.Windows.Forms.Label()
        Me.chkFilterV3 = New System.Windows.Forms.CheckBox()
        Me.chkFilterV2 = New System.Windows.Forms.CheckBox()
        Me.udResonance = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkFilterV1 = New System.Windows.Forms.CheckBox()
        Me.chkFiltExt = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tpGenration = New System.Windows.Forms.TabPage()
        Me.GroupBox11 = New System.Windows.Forms.GroupBox()
        Me.chkClearSID = New System.Windows.Forms.CheckBox()
        Me.chkComment = New System.Windows.Forms.CheckBox()
        Me.optUseVar = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.txtVarName = New System.Windows.Forms.TextBox()
        Me.GroupBoxOptions = New System.Windows.Forms.GroupBox()
        Me.txtIncrement = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtStart = New System.Windows.Forms.TextBox()
        Me.btnGenerate = New System.Windows.Forms.Button()
        Me.GroupBox10 = New System.Windows.Forms.GroupBox()
        Me.optGenAssy = New System.Windows.Forms.RadioButton()
        Me.optGenBASIC = New System.Windows.Forms.RadioButton()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.chkVolume = New System.Windows.Forms.CheckBox()
        Me.chkNotes = New System.Windows.Forms.CheckBox()
        Me.chkGenV3 = New System.Windows.Forms.CheckBox()
        Me.chkGenV2 = New System.Windows.Forms.CheckBox()
        Me.chkGenV1 = New System.Windows.Forms.CheckBox()
        Me.chkFilter = New System.Windows.Forms.CheckBox()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.txtCodeBuffer = New System.Windows.Forms.TextBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpEnvelope.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.udVoice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.udAttack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udDecay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udSustain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udRelease, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.tbFilter.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.udVolume, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox7.SuspendLayout()
        CType(Me.udResonance, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tpGenration.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBoxOptions.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnHelp, 2, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'OK_Button
        '
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'btnHelp
        '
        resources.ApplyResources(Me.btnHelp, "btnHelp")
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpEnvelope)
        Me.TabControl1.Controls.Add(Me.tbFilter)
        Me.TabControl1.Controls.Add(Me.tpGenration)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'tpEnvelope
        '
        Me.tpEnvelope.BackColor = System.Drawing.SystemColors.Control
        Me.tpEnvelope.Controls.Add(Me.GroupBox1)
        resources.ApplyResources(Me.tpEnvelope, "tpEnvelope")
        Me.tpEnvelope.Name = "tpEnvelope"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboPresets)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.udVoice)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.GroupBox6)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'cboPresets
        '
        Me.cboPresets.FormattingEnabled = True
        Me.cboPresets.Items.AddRange(New Object() {resources.GetString("cboPresets.Items"), resources.GetString("cboPresets.Items1"), resources.GetString("cboPresets.Items2"), resources.GetString("cboPresets.Items3"), resources.GetString("cboPresets.Items4")})
        resources.ApplyResources(Me.cboPresets, "cboPresets")
        Me.cboPresets.Name = "cboPresets"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'udVoice
        '
        resources.ApplyResources(Me.udVoice, "udVoice")
        Me.udVoice.Maximum = New Decimal(New Integer() {3, 0, 0, 0})
        Me.udVoice.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udVoice.Name = "udVoice"
        Me.udVoice.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.txtPercent)
        Me.GroupBox6.Controls.Add(Me.txtLo)
        Me.GroupBox6.Controls.Add(Me.txtHi)
        Me.GroupBox6.Controls.Add(Me.txtVar)
        Me.GroupBox6.Controls.Add(Me.TrackBar1)
        Me.GroupBox6.Controls.Add(Me.lblVar)
        Me.GroupBox6.Controls.Add(Me.lblHi)
        Me.GroupBox6.Controls.Add(Me.lblLo)
        Me.GroupBox6.Controls.Add(Me.lblPercent)
        resources.ApplyResources(Me.GroupBox6, "GroupBox6")
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.TabStop = False
        '
        'txtPercent
        '
        resources.ApplyResources(Me.txtPercent, "txtPercent")
        Me.txtPercent.Name = "txtPercent"
        '
        'txtLo
        '
        resources.ApplyResources(Me.txtLo, "txtLo")
        Me.txtLo.Name = "txtLo"
        '
        'txtHi
        '
        resources.ApplyResources(Me.txtHi, "txtHi")
        Me.txtHi.Name = "txtHi"
        '
        'txtVar
        '
        resources.ApplyResources(Me.txtVar, "txtVar")
        Me.txtVar.Name = "txtVar"
        '
        'TrackBar1
        '
        Me.TrackBar1.LargeChange = 1
        resources.ApplyResources(Me.TrackBar1, "TrackBar1")
        Me.TrackBar1.Maximum = 4095
        Me.TrackBar1.Name = "TrackBar1"
        Me.TrackBar1.TickFrequency = 128
        '
        'lblVar
        '
        resources.ApplyResources(Me.lblVar, "lblVar")
        Me.lblVar.Name = "lblVar"
        '
        'lblHi
        '
        resources.ApplyResources(Me.lblHi, "lblHi")
        Me.lblHi.Name = "lblHi"
        '
        'lblLo
        '
        resources.ApplyResources(Me.lblLo, "lblLo")
        Me.lblLo.Name = "lblLo"
        '
        'lblPercent
        '
        resources.ApplyResources(Me.lblPercent, "lblPercent")
        Me.lblPercent.Name = "lblPercent"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboNote)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.txtNoteInfo)
        Me.GroupBox4.Controls.Add(Me.cboOctave)
        Me.GroupBox4.Controls.Add(Me.Label4)
        Me.GroupBox4.Controls.Add(Me.Label5)
        resources.ApplyResources(Me.GroupBox4, "GroupBox4")
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.TabStop = False
        '
        'cboNote
        '
        Me.cboNote.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNote.FormattingEnabled = True
        Me.cboNote.Items.AddRange(New Object() {resources.GetString("cboNote.Items"), resources.GetString("cboNote.Items1"), resources.GetString("cboNote.Items2"), resources.GetString("cboNote.Items3"), resources.GetString("cboNote.Items4"), resources.GetString("cboNote.Items5"), resources.GetString("cboNote.Items6"), resources.GetString("cboNote.Items7"), resources.GetString("cboNote.Items8"), resources.GetString("cboNote.Items9"), resources.GetString("cboNote.Items10"), resources.GetString("cboNote.Items11")})
        resources.ApplyResources(Me.cboNote, "cboNote")
        Me.cboNote.Name = "cboNote"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtNoteInfo
        '
        resources.ApplyResources(Me.txtNoteInfo, "txtNoteInfo")
        Me.txtNoteInfo.Name = "txtNoteInfo"
        '
        'cboOctave
        '
        Me.cboOctave.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOctave.FormattingEnabled = True
        Me.cboOctave.Items.AddRange(New Object() {resources.GetString("cboOctave.Items"), resources.GetString("cboOctave.Items1"), resources.GetString("cboOctave.Items2"), resources.GetString("cboOctave.Items3"), resources.GetString("cboOctave.Items4"), resources.GetString("cboOctave.Items5"), resources.GetString("cboOctave.Items6"), resources.GetString("cboOctave.Items7")})
        resources.ApplyResources(Me.cboOctave, "cboOctave")
        Me.cboOctave.Name = "cboOctave"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtSR)
        Me.GroupBox3.Controls.Add(Me.lblSR)
        Me.GroupBox3.Controls.Add(Me.txtAD)
        Me.GroupBox3.Controls.Add(Me.udAttack)
        Me.GroupBox3.Controls.Add(Me.lblAD)
        Me.GroupBox3.Controls.Add(Me.udDecay)
        Me.GroupBox3.Controls.Add(Me.udSustain)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.udRelease)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.Label9)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'txtSR
        '
        resources.ApplyResources(Me.txtSR, "txtSR")
        Me.txtSR.Name = "txtSR"
        '
        'lblSR
        '
        resources.ApplyResources(Me.lblSR, "lblSR")
        Me.lblSR.Name = "lblSR"
        '
        'txtAD
        '
        resources.ApplyResources(Me.txtAD, "txtAD")
        Me.txtAD.Name = "txtAD"
        '
        'udAttack
        '
        resources.ApplyResources(Me.udAttack, "udAttack")
        Me.udAttack.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.udAttack.Name = "udAttack"
        '
        'lblAD
        '
        resources.ApplyResources(Me.lblAD, "lblAD")
        Me.lblAD.Name = "lblAD"
        '
        'udDecay
        '
        resources.ApplyResources(Me.udDecay, "udDecay")
        Me.udDecay.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.udDecay.Name = "udDecay"
        '
        'udSustain
        '
        resources.ApplyResources(Me.udSustain, "udSustain")
        Me.udSustain.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.udSustain.Name = "udSustain"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'udRelease
        '
        resources.ApplyResources(Me.udRelease, "udRelease")
        Me.udRelease.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.udRelease.Name = "udRelease"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtWaveform)
        Me.GroupBox2.Controls.Add(Me.lblWaveform)
        Me.GroupBox2.Controls.Add(Me.chkGate)
        Me.GroupBox2.Controls.Add(Me.chkSync)
        Me.GroupBox2.Controls.Add(Me.chkDisable)
        Me.GroupBox2.Controls.Add(Me.chkNoise)
        Me.GroupBox2.Controls.Add(Me.chkRing)
        Me.GroupBox2.Controls.Add(Me.chkPulse)
        Me.GroupBox2.Controls.Add(Me.chkSawtooth)
        Me.GroupBox2.Controls.Add(Me.chkTriangle)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'txtWaveform
        '
        resources.ApplyResources(Me.txtWaveform, "txtWaveform")
        Me.txtWaveform.Name = "txtWaveform"
        '
        'lblWaveform
        '
        resources.ApplyResources(Me.lblWaveform, "lblWaveform")
        Me.lblWaveform.Name = "lblWaveform"
        '
        'chkGate
        '
        resources.ApplyResources(Me.chkGate, "chkGate")
        Me.chkGate.Name = "chkGate"
        Me.chkGate.UseVisualStyleBackColor = True
        '
        'chkSync
        '
        resources.ApplyResources(Me.chkSync, "chkSync")
        Me.chkSync.Name = "chkSync"
        Me.chkSync.UseVisualStyleBackColor = True
        '
        'chkDisable
        '
        resources.ApplyResources(Me.chkDisable, "chkDisable")
        Me.chkDisable.Name = "chkDisable"
        Me.chkDisable.UseVisualStyleBackColor = True
        '
        'chkNoise
        '
        resources.ApplyResources(Me.chkNoise, "chkNoise")
        Me.chkNoise.Name = "chkNoise"
        Me.chkNoise.UseVisualStyleBackColor = True
        '
        'chkRing
        '
        resources.ApplyResources(Me.chkRing, "chkRing")
        Me.chkRing.Name = "chkRing"
        Me.chkRing.UseVisualStyleBackColor = True
        '
        'chkPulse
        '
        resources.ApplyResources(Me.chkPulse, "chkPulse")
        Me.chkPulse.Name = "chkPulse"
        Me.chkPulse.UseVisualStyleBackColor = True
        '
        'chkSawtooth
        '
        resources.ApplyResources(Me.chkSawtooth, "chkSawtooth")
        Me.chkSawtooth.Name = "chkSawtooth"
        Me.chkSawtooth.UseVisualStyleBackColor = True
        '
        'chkTriangle
        '
        resources.ApplyResources(Me.chkTriangle, "chkTriangle")
        Me.chkTriangle.Name = "chkTriangle"
        Me.chkTriangle.UseVisualStyleBackColor = True
        '
        'tbFilter
        '
        Me.tbFilter.BackColor = System.Drawing.SystemColors.Control
        Me.tbFilter.Controls.Add(Me.GroupBox5)
        resources.ApplyResources(Me.tbFilter, "tbFilter")
        Me.tbFilter.Name = "tbFilter"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.txtFilterHi)
        Me.GroupBox5.Controls.Add(Me.txtFilterLo)
        Me.GroupBox5.Controls.Add(Me.TrackBar2)
        Me.GroupBox5.Controls.Add(Me.txtFilterValue)
        Me.GroupBox5.Controls.Add(Me.GroupBox8)
        Me.GroupBox5.Controls.Add(Me.Label16)
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.Label17)
        Me.GroupBox5.Controls.Add(Me.Label18)
        resources.ApplyResources(Me.GroupBox5, "GroupBox5")
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.TabStop = False
        '
        'txtFilterHi
        '
        resources.ApplyResources(Me.txtFilterHi, "txtFilterHi")
        Me.txtFilterHi.Name = "txtFilterHi"
        '
        'txtFilterLo
        '
        resources.ApplyResources(Me.txtFilterLo, "txtFilterLo")
        Me.txtFilterLo.Name = "txtFilterLo"
        '
        'TrackBar2
        '
        Me.TrackBar2.LargeChange = 1
        resources.ApplyResources(Me.TrackBar2, "TrackBar2")
        Me.TrackBar2.Maximum = 767
        Me.TrackBar2.Name = "TrackBar2"
        Me.TrackBar2.TickFrequency = 128
        '
        'txtFilterValue
        '
        resources.ApplyResources(Me.txtFilterValue, "txtFilterValue")
        Me.txtFilterValue.Name = "txtFilterValue"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.txtMode)
        Me.GroupBox8.Controls.Add(Me.lblMode)
        Me.GroupBox8.Controls.Add(Me.chkFiltLowPass)
        Me.GroupBox8.Controls.Add(Me.chkFiltBandPass)
        Me.GroupBox8.Controls.Add(Me.udVolume)
        Me.GroupBox8.Controls.Add(Me.Label12)
        Me.GroupBox8.Controls.Add(Me.chkFiltHighPass)
        Me.GroupBox8.Controls.Add(Me.chkCutOffV3)
        resources.ApplyResources(Me.GroupBox8, "GroupBox8")
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.TabStop = False
        '
        'txtMode
        '
        resources.ApplyResources(Me.txtMode, "txtMode")
        Me.txtMode.Name = "txtMode"
        '
        'lblMode
        '
        resources.ApplyResources(Me.lblMode, "lblMode")
        Me.lblMode.Name = "lblMode"
        '
        'chkFiltLowPass
        '
        resources.ApplyResources(Me.chkFiltLowPass, "chkFiltLowPass")
        Me.chkFiltLowPass.Name = "chkFiltLowPass"
        Me.chkFiltLowPass.UseVisualStyleBackColor = True
        '
        'chkFiltBandPass
        '
        resources.ApplyResources(Me.chkFiltBandPass, "chkFiltBandPass")
        Me.chkFiltBandPass.Name = "chkFiltBandPass"
        Me.chkFiltBandPass.UseVisualStyleBackColor = True
        '
        'udVolume
        '
        resources.ApplyResources(Me.udVolume, "udVolume")
        Me.udVolume.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.udVolume.Name = "udVolume"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'chkFiltHighPass
        '
        resources.ApplyResources(Me.chkFiltHighPass, "chkFiltHighPass")
        Me.chkFiltHighPass.Name = "chkFiltHighPass"
        Me.chkFiltHighPass.UseVisualStyleBackColor = True
        '
        'chkCutOffV3
        '
        resources.ApplyResources(Me.chkCutOffV3, "chkCutOffV3")
        Me.chkCutOffV3.Name = "chkCutOffV3"
        Me.chkCutOffV3.UseVisualStyleBackColor = True
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtFilter)
        Me.GroupBox7.Controls.Add(Me.lblFilter)
        Me.GroupBox7.Controls.Add(Me.chkFilterV3)
        Me.GroupBox7.Controls.Add(Me.chkFilterV2)
        Me.GroupBox7.Controls.Add(Me.udResonance)
        Me.GroupBox7.Controls.Add(Me.Label8)
        Me.GroupBox7.Controls.Add(Me.chkFilterV1)
        Me.GroupBox7.Controls.Add(Me.chkFiltExt)
        resources.ApplyResources(Me.GroupBox7, "GroupBox7")
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.TabStop = False
        '
        'txtFilter
        '
        resources.ApplyResources(Me.txtFilter, "txtFilter")
        Me.txtFilter.Name = "txtFilter"
        '
        'lblFilter
        '
        resources.ApplyResources(Me.lblFilter, "lblFilter")
        Me.lblFilter.Name = "lblFilter"
        '
        'chkFilterV3
        '
        resources.ApplyResources(Me.chkFilterV3, "chkFilterV3")
        Me.chkFilterV3.Name = "chkFilterV3"
        Me.chkFilterV3.UseVisualStyleBackColor = True
        '
        'chkFilterV2
        '
        resources.ApplyResources(Me.chkFilterV2, "chkFilterV2")
        Me.chkFilterV2.Name = "chkFilterV2"
        Me.chkFilterV2.UseVisualStyleBackColor = True
        '
        'udResonance
        '
        resources.ApplyResources(Me.udResonance, "udResonance")
        Me.udResonance.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.udResonance.Name = "udResonance"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'chkFilterV1
        '
        resources.ApplyResources(Me.chkFilterV1, "chkFilterV1")
        Me.chkFilterV1.Name = "chkFilterV1"
        Me.chkFilterV1.UseVisualStyleBackColor = True
        '
        'chkFiltExt
        '
        resources.ApplyResources(Me.chkFiltExt, "chkFiltExt")
        Me.chkFiltExt.Name = "chkFiltExt"
        Me.chkFiltExt.UseVisualStyleBackColor = True
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'tpGenration
        '
        Me.tpGenration.BackColor = System.Drawing.SystemColors.Control
        Me.tpGenration.Controls.Add(Me.GroupBox11)
        Me.tpGenration.Controls.Add(Me.GroupBoxOptions)
        Me.tpGenration.Controls.Add(Me.btnGenerate)
        Me.tpGenration.Controls.Add(Me.GroupBox10)
        Me.tpGenration.Controls.Add(Me.GroupBox9)
        resources.ApplyResources(Me.tpGenration, "tpGenration")
        Me.tpGenration.Name = "tpGenration"
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.chkClearSID)
        Me.GroupBox11.Controls.Add(Me.chkComment)
        Me.GroupBox11.Controls.Add(Me.optUseVar)
        Me.GroupBox11.Controls.Add(Me.RadioButton2)
        Me.GroupBox11.Controls.Add(Me.txtVarName)
        resources.ApplyResources(Me.GroupBox11, "GroupBox11")
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.TabStop = False
        '
        'chkClearSID
        '
        resources.ApplyResources(Me.chkClearSID, "chkClearSID")
        Me.chkClearSID.Name = "chkClearSID"
        Me.ToolTip1.SetToolTip(Me.chkClearSID, resources.GetString("chkClearSID.ToolTip"))
        Me.chkClearSID.UseVisualStyleBackColor = True
        '
        'chkComment
        '
        resources.ApplyResources(Me.chkComment, "chkComment")
        Me.chkComment.Name = "chkComment"
        Me.ToolTip1.SetToolTip(Me.chkComment, resources.GetString("chkComment.ToolTip"))
        Me.chkComment.UseVisualStyleBackColor = True
        '
        'optUseVar
        '
        resources.ApplyResources(Me.optUseVar, "optUseVar")
        Me.optUseVar.Name = "optUseVar"
        Me.optUseVar.TabStop = True
        Me.ToolTip1.SetToolTip(Me.optUseVar, resources.GetString("optUseVar.ToolTip"))
        Me.optUseVar.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        resources.ApplyResources(Me.RadioButton2, "RadioButton2")
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.TabStop = True
        Me.ToolTip1.SetToolTip(Me.RadioButton2, resources.GetString("RadioButton2.ToolTip"))
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'txtVarName
        '
        resources.ApplyResources(Me.txtVarName, "txtVarName")
        Me.txtVarName.Name = "txtVarName"
        '
        'GroupBoxOptions
        '
        Me.GroupBoxOptions.Controls.Add(Me.txtIncrement)
        Me.GroupBoxOptions.Controls.Add(Me.Label3)
        Me.GroupBoxOptions.Controls.Add(Me.Label13)
        Me.GroupBoxOptions.Controls.Add(Me.txtStart)
        resources.ApplyResources(Me.GroupBoxOptions, "GroupBoxOptions")
        Me.GroupBoxOptions.Name = "GroupBoxOptions"
        Me.GroupBoxOptions.TabStop = False
        '
        'txtIncrement
        '
        resources.ApplyResources(Me.txtIncrement, "txtIncrement")
        Me.txtIncrement.Name = "txtIncrement"
        Me.ToolTip1.SetToolTip(Me.txtIncrement, resources.GetString("txtIncrement.ToolTip"))
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'txtStart
        '
        resources.ApplyResources(Me.txtStart, "txtStart")
        Me.txtStart.Name = "txtStart"
        Me.ToolTip1.SetToolTip(Me.txtStart, resources.GetString("txtStart.ToolTip"))
        '
        'btnGenerate
        '
        resources.ApplyResources(Me.btnGenerate, "btnGenerate")
        Me.btnGenerate.Name = "btnGenerate"
        Me.btnGenerate.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.optGenAssy)
        Me.GroupBox10.Controls.Add(Me.optGenBASIC)
        resources.ApplyResources(Me.GroupBox10, "GroupBox10")
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.TabStop = False
        '
        'optGenAssy
        '
        resources.ApplyResources(Me.optGenAssy, "optGenAssy")
        Me.optGenAssy.Name = "optGenAssy"
        Me.optGenAssy.TabStop = True
        Me.ToolTip1.SetToolTip(Me.optGenAssy, resources.GetString("optGenAssy.ToolTip"))
        Me.optGenAssy.UseVisualStyleBackColor = True
        '
        'optGenBASIC
        '
        resources.ApplyResources(Me.optGenBASIC, "optGenBASIC")
        Me.optGenBASIC.Name = "optGenBASIC"
        Me.optGenBASIC.TabStop = True
        Me.ToolTip1.SetToolTip(Me.optGenBASIC, resources.GetString("optGenBASIC.ToolTip"))
        Me.optGenBASIC.UseVisualStyleBackColor = True
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.chkVolume)
        Me.GroupBox9.Controls.Add(Me.chkNotes)
        Me.GroupBox9.Controls.Add(Me.chkGenV3)
        Me.GroupBox9.Controls.Add(Me.chkGenV2)
        Me.GroupBox9.Controls.Add(Me.chkGenV1)
        Me.GroupBox9.Controls.Add(Me.chkFilter)
        resources.ApplyResources(Me.GroupBox9, "GroupBox9")
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.TabStop = False
        '
        'chkVolume
        '
        resources.ApplyResources(Me.chkVolume, "chkVolume")
        Me.chkVolume.Name = "chkVolume"
        Me.chkVolume.UseVisualStyleBackColor = True
        '
        'chkNotes
        '
        resources.ApplyResources(Me.chkNotes, "chkNotes")
        Me.chkNotes.Name = "chkNotes"
        Me.ToolTip1.SetToolTip(Me.chkNotes, resources.GetString("chkNotes.ToolTip"))
        Me.chkNotes.UseVisualStyleBackColor = True
        '
        'chkGenV3
        '
        resources.ApplyResources(Me.chkGenV3, "chkGenV3")
        Me.chkGenV3.Name = "chkGenV3"
        Me.chkGenV3.UseVisualStyleBackColor = True
        '
        'chkGenV2
        '
        resources.ApplyResources(Me.chkGenV2, "chkGenV2")
        Me.chkGenV2.Name = "chkGenV2"
        Me.chkGenV2.UseVisualStyleBackColor = True
        '
        'chkGenV1
        '
        resources.ApplyResources(Me.chkGenV1, "chkGenV1")
        Me.chkGenV1.Name = "chkGenV1"
        Me.chkGenV1.UseVisualStyleBackColor = True
        '
        'chkFilter
        '
        resources.ApplyResources(Me.chkFilter, "chkFilter")
        Me.chkFilter.Name = "chkFilter"
        Me.chkFilter.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        resources.ApplyResources(Me.btnReset, "btnReset")
        Me.btnReset.Name = "btnReset"
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'txtCodeBuffer
        '
        resources.ApplyResources(Me.txtCodeBuffer, "txtCodeBuffer")
        Me.txtCodeBuffer.Name = "txtCodeBuffer"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'dlgSIDToolBase
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.btnReset)
        Me.Controls.Add(Me.txtCodeBuffer)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSIDToolBase"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpEnvelope.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.udVoice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.udAttack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udDecay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udSustain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udRelease, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.tbFilter.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.udVolume, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.udResonance, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tpGenration.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBoxOptions.ResumeLayout(False)
        Me.GroupBoxOptions.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
