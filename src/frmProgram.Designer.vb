Partial Class frmProgram
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProgram))
        Me.txtProgram = New ProgramTextBox
        Me.MenuStripProgram = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItemEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemUndo = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator33 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemCut = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator34 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemCommentSel = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemUnCommentSel = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator35 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemFind = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemFindNext = New System.Windows.Forms.ToolStripMenuItem
        Me.ProgramToolStripMenuItemAssy = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemgenPrg = New System.Windows.Forms.ToolStripMenuItem
        Me.ToFileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToMemoryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemGenp00 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemGetAndLoad = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator52 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemGenerateBASICLoader = New System.Windows.Forms.ToolStripMenuItem
        Me.GenerateSYSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator36 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemReformatCode = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemASM1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemASM2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemASM3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemASM4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemASM5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemASM6 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemASM7 = New System.Windows.Forms.ToolStripMenuItem
        Me.Sample8ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Sample9ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProgramToolStripMenuItemBASIC = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemGenerateBASprg = New System.Windows.Forms.ToolStripMenuItem
        Me.ToFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToMemoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemGenerateAndLaunch = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.CalcMemoryUsageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemRenumber = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemReformatBASCode = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.SampleProgramsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AttackToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BallonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BouncingBallToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ColourBarsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DancingMouseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DecToHexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DiceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.DollToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GorfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.GuessingGameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HexToDecToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.JottoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MoreBalloonsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MultiProgCharsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MusicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MusicScaleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PianoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProgCharsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SequenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShootToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TempConversionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TuneToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ProgramToolStripMenuItemPBASIC = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ReleaseBuildToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.P1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemTools = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemSpriteEd = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItemCharEd = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.D64ImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.LibraryBrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator39 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemScreenCodeBuilder = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemCodeSnippet = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator41 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemScreenCalc = New System.Windows.Forms.ToolStripMenuItem
        Me.SIDToolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator42 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItemUserTools = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LibraryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ReformatCodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.GenerateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStripProgram = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator48 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator49 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator51 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.BackgroundLabelScanner = New System.ComponentModel.BackgroundWorker
        Me.MenuStripProgram.SuspendLayout()
        Me.ContextMenuStripProgram.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtProgram
        '
        Me.txtProgram.AcceptsTab = True
        Me.txtProgram.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtProgram.Font = New System.Drawing.Font("Lucida Console", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProgram.Location = New System.Drawing.Point(0, 24)
        Me.txtProgram.MaxLength = 98301
        Me.txtProgram.Multiline = True
        Me.txtProgram.Name = "txtProgram"
        Me.txtProgram.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtProgram.Size = New System.Drawing.Size(560, 340)
        Me.txtProgram.TabIndex = 0
        Me.txtProgram.WordWrap = False
        '
        'MenuStripProgram
        '
        Me.MenuStripProgram.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemEdit, Me.ProgramToolStripMenuItemAssy, Me.ProgramToolStripMenuItemBASIC, Me.ProgramToolStripMenuItemPBASIC, Me.ToolStripMenuItemTools, Me.LibraryToolStripMenuItem})
        Me.MenuStripProgram.Location = New System.Drawing.Point(0, 0)
        Me.MenuStripProgram.Name = "MenuStripProgram"
        Me.MenuStripProgram.Size = New System.Drawing.Size(560, 24)
        Me.MenuStripProgram.TabIndex = 1
        Me.MenuStripProgram.Text = "MenuStrip1"
        Me.MenuStripProgram.Visible = False
        '
        'ToolStripMenuItemEdit
        '
        Me.ToolStripMenuItemEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemUndo, Me.ToolStripSeparator33, Me.ToolStripMenuItemCut, Me.ToolStripMenuItemCopy, Me.ToolStripMenuItemPaste, Me.ToolStripSeparator34, Me.ToolStripMenuItemCommentSel, Me.ToolStripMenuItemUnCommentSel, Me.ToolStripSeparator35, Me.ToolStripMenuItemFind, Me.ToolStripMenuItemFindNext})
        Me.ToolStripMenuItemEdit.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ToolStripMenuItemEdit.MergeIndex = 1
        Me.ToolStripMenuItemEdit.Name = "ToolStripMenuItemEdit"
        Me.ToolStripMenuItemEdit.Size = New System.Drawing.Size(37, 20)
        Me.ToolStripMenuItemEdit.Text = "Edit"
        '
        'ToolStripMenuItemUndo
        '
        Me.ToolStripMenuItemUndo.Enabled = False
        Me.ToolStripMenuItemUndo.Image = CType(resources.GetObject("ToolStripMenuItemUndo.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemUndo.Name = "ToolStripMenuItemUndo"
        Me.ToolStripMenuItemUndo.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemUndo.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItemUndo.Text = "Undo"
        '
        'ToolStripSeparator33
        '
        Me.ToolStripSeparator33.Name = "ToolStripSeparator33"
        Me.ToolStripSeparator33.Size = New System.Drawing.Size(184, 6)
        '
        'ToolStripMenuItemCut
        '
        Me.ToolStripMenuItemCut.Enabled = False
        Me.ToolStripMenuItemCut.Image = CType(resources.GetObject("ToolStripMenuItemCut.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemCut.Name = "ToolStripMenuItemCut"
        Me.ToolStripMenuItemCut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemCut.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItemCut.Text = "Cut"
        '
        'ToolStripMenuItemCopy
        '
        Me.ToolStripMenuItemCopy.Enabled = False
        Me.ToolStripMenuItemCopy.Image = CType(resources.GetObject("ToolStripMenuItemCopy.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemCopy.Name = "ToolStripMenuItemCopy"
        Me.ToolStripMenuItemCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemCopy.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItemCopy.Text = "Copy"
        '
        'ToolStripMenuItemPaste
        '
        Me.ToolStripMenuItemPaste.Image = CType(resources.GetObject("ToolStripMenuItemPaste.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemPaste.Name = "ToolStripMenuItemPaste"
        Me.ToolStripMenuItemPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemPaste.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItemPaste.Text = "Paste"
        '
        'ToolStripSeparator34
        '
        Me.ToolStripSeparator34.Name = "ToolStripSeparator34"
        Me.ToolStripSeparator34.Size = New System.Drawing.Size(184, 6)
        '
        'ToolStripMenuItemCommentSel
        '
        Me.ToolStripMenuItemCommentSel.Enabled = False
        Me.ToolStripMenuItemCommentSel.Image = CType(resources.GetObject("ToolStripMenuItemCommentSel.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemCommentSel.Name = "ToolStripMenuItemCommentSel"
        Me.ToolStripMenuItemCommentSel.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItemCommentSel.Text = "Comment Selection"
        '
        'ToolStripMenuItemUnCommentSel
        '
        Me.ToolStripMenuItemUnCommentSel.Enabled = False
        Me.ToolStripMenuItemUnCommentSel.Image = CType(resources.GetObject("ToolStripMenuItemUnCommentSel.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemUnCommentSel.Name = "ToolStripMenuItemUnCommentSel"
        Me.ToolStripMenuItemUnCommentSel.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItemUnCommentSel.Text = "Uncomment Selection"
        '
        'ToolStripSeparator35
        '
        Me.ToolStripSeparator35.Name = "ToolStripSeparator35"
        Me.ToolStripSeparator35.Size = New System.Drawing.Size(184, 6)
        '
        'ToolStripMenuItemFind
        '
        Me.ToolStripMenuItemFind.Enabled = False
        Me.ToolStripMenuItemFind.Image = CType(resources.GetObject("ToolStripMenuItemFind.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemFind.Name = "ToolStripMenuItemFind"
        Me.ToolStripMenuItemFind.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemFind.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItemFind.Text = "Find..."
        '
        'ToolStripMenuItemFindNext
        '
        Me.ToolStripMenuItemFindNext.Enabled = False
        Me.ToolStripMenuItemFindNext.Image = CType(resources.GetObject("ToolStripMenuItemFindNext.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemFindNext.Name = "ToolStripMenuItemFindNext"
        Me.ToolStripMenuItemFindNext.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.ToolStripMenuItemFindNext.Size = New System.Drawing.Size(187, 22)
        Me.ToolStripMenuItemFindNext.Text = "Find Next"
        '
        'ProgramToolStripMenuItemAssy
        '
        Me.ProgramToolStripMenuItemAssy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemgenPrg, Me.ToolStripMenuItemGenp00, Me.ToolStripMenuItemGetAndLoad, Me.ToolStripSeparator52, Me.ToolStripMenuItemGenerateBASICLoader, Me.GenerateSYSToolStripMenuItem, Me.ToolStripSeparator36, Me.ToolStripMenuItemReformatCode, Me.ToolStripSeparator1, Me.ToolStripMenuItem26})
        Me.ProgramToolStripMenuItemAssy.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ProgramToolStripMenuItemAssy.MergeIndex = 2
        Me.ProgramToolStripMenuItemAssy.Name = "ProgramToolStripMenuItemAssy"
        Me.ProgramToolStripMenuItemAssy.Size = New System.Drawing.Size(59, 20)
        Me.ProgramToolStripMenuItemAssy.Text = "Program"
        '
        'ToolStripMenuItemgenPrg
        '
        Me.ToolStripMenuItemgenPrg.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToFileToolStripMenuItem1, Me.ToMemoryToolStripMenuItem1})
        Me.ToolStripMenuItemgenPrg.Enabled = False
        Me.ToolStripMenuItemgenPrg.Image = CType(resources.GetObject("ToolStripMenuItemgenPrg.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemgenPrg.Name = "ToolStripMenuItemgenPrg"
        Me.ToolStripMenuItemgenPrg.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ToolStripMenuItemgenPrg.Size = New System.Drawing.Size(226, 22)
        Me.ToolStripMenuItemgenPrg.Text = "Generate .prg"
        '
        'ToFileToolStripMenuItem1
        '
        Me.ToFileToolStripMenuItem1.Name = "ToFileToolStripMenuItem1"
        Me.ToFileToolStripMenuItem1.Size = New System.Drawing.Size(150, 22)
        Me.ToFileToolStripMenuItem1.Text = "To File..."
        '
        'ToMemoryToolStripMenuItem1
        '
        Me.ToMemoryToolStripMenuItem1.Name = "ToMemoryToolStripMenuItem1"
        Me.ToMemoryToolStripMenuItem1.Size = New System.Drawing.Size(150, 22)
        Me.ToMemoryToolStripMenuItem1.Text = "To Memory..."
        '
        'ToolStripMenuItemGenp00
        '
        Me.ToolStripMenuItemGenp00.Enabled = False
        Me.ToolStripMenuItemGenp00.Image = CType(resources.GetObject("ToolStripMenuItemGenp00.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemGenp00.Name = "ToolStripMenuItemGenp00"
        Me.ToolStripMenuItemGenp00.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.ToolStripMenuItemGenp00.Size = New System.Drawing.Size(226, 22)
        Me.ToolStripMenuItemGenp00.Text = "Generate .p00"
        '
        'ToolStripMenuItemGetAndLoad
        '
        Me.ToolStripMenuItemGetAndLoad.Enabled = False
        Me.ToolStripMenuItemGetAndLoad.Image = CType(resources.GetObject("ToolStripMenuItemGetAndLoad.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemGetAndLoad.Name = "ToolStripMenuItemGetAndLoad"
        Me.ToolStripMenuItemGetAndLoad.Size = New System.Drawing.Size(226, 22)
        Me.ToolStripMenuItemGetAndLoad.Text = "Generate and Load"
        '
        'ToolStripSeparator52
        '
        Me.ToolStripSeparator52.Name = "ToolStripSeparator52"
        Me.ToolStripSeparator52.Size = New System.Drawing.Size(223, 6)
        '
        'ToolStripMenuItemGenerateBASICLoader
        '
        Me.ToolStripMenuItemGenerateBASICLoader.Enabled = False
        Me.ToolStripMenuItemGenerateBASICLoader.Image = CType(resources.GetObject("ToolStripMenuItemGenerateBASICLoader.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemGenerateBASICLoader.Name = "ToolStripMenuItemGenerateBASICLoader"
        Me.ToolStripMenuItemGenerateBASICLoader.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.ToolStripMenuItemGenerateBASICLoader.Size = New System.Drawing.Size(226, 22)
        Me.ToolStripMenuItemGenerateBASICLoader.Text = "Generate BASIC Loader"
        '
        'GenerateSYSToolStripMenuItem
        '
        Me.GenerateSYSToolStripMenuItem.Image = CType(resources.GetObject("GenerateSYSToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GenerateSYSToolStripMenuItem.Name = "GenerateSYSToolStripMenuItem"
        Me.GenerateSYSToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys)
        Me.GenerateSYSToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.GenerateSYSToolStripMenuItem.Text = "Generate SYS() call"
        '
        'ToolStripSeparator36
        '
        Me.ToolStripSeparator36.Name = "ToolStripSeparator36"
        Me.ToolStripSeparator36.Size = New System.Drawing.Size(223, 6)
        '
        'ToolStripMenuItemReformatCode
        '
        Me.ToolStripMenuItemReformatCode.Enabled = False
        Me.ToolStripMenuItemReformatCode.Image = CType(resources.GetObject("ToolStripMenuItemReformatCode.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemReformatCode.Name = "ToolStripMenuItemReformatCode"
        Me.ToolStripMenuItemReformatCode.Size = New System.Drawing.Size(226, 22)
        Me.ToolStripMenuItemReformatCode.Text = "Reformat Code..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(223, 6)
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemASM1, Me.ToolStripMenuItemASM2, Me.ToolStripMenuItemASM3, Me.ToolStripMenuItemASM4, Me.ToolStripMenuItemASM5, Me.ToolStripMenuItemASM6, Me.ToolStripMenuItemASM7, Me.Sample8ToolStripMenuItem, Me.Sample9ToolStripMenuItem})
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(226, 22)
        Me.ToolStripMenuItem26.Text = "Sample Programs"
        '
        'ToolStripMenuItemASM1
        '
        Me.ToolStripMenuItemASM1.Name = "ToolStripMenuItemASM1"
        Me.ToolStripMenuItemASM1.Size = New System.Drawing.Size(132, 22)
        Me.ToolStripMenuItemASM1.Text = "Interrupt"
        '
        'ToolStripMenuItemASM2
        '
        Me.ToolStripMenuItemASM2.Name = "ToolStripMenuItemASM2"
        Me.ToolStripMenuItemASM2.Size = New System.Drawing.Size(132, 22)
        Me.ToolStripMenuItemASM2.Text = "Free Mem"
        '
        'ToolStripMenuItemASM3
        '
        Me.ToolStripMenuItemASM3.Name = "ToolStripMenuItemASM3"
        Me.ToolStripMenuItemASM3.Size = New System.Drawing.Size(132, 22)
        Me.ToolStripMenuItemASM3.Text = "Opcodes"
        '
        'ToolStripMenuItemASM4
        '
        Me.ToolStripMenuItemASM4.Name = "ToolStripMenuItemASM4"
        Me.ToolStripMenuItemASM4.Size = New System.Drawing.Size(132, 22)
        Me.ToolStripMenuItemASM4.Text = "Sample 4"
        '
        'ToolStripMenuItemASM5
        '
        Me.ToolStripMenuItemASM5.Name = "ToolStripMenuItemASM5"
        Me.ToolStripMenuItemASM5.Size = New System.Drawing.Size(132, 22)
        Me.ToolStripMenuItemASM5.Text = "Sample 5"
        '
        'ToolStripMenuItemASM6
        '
        Me.ToolStripMenuItemASM6.Name = "ToolStripMenuItemASM6"
        Me.ToolStripMenuItemASM6.Size = New System.Drawing.Size(132, 22)
        Me.ToolStripMenuItemASM6.Text = "Sample 6"
        '
        'ToolStripMenuItemASM7
        '
        Me.ToolStripMenuItemASM7.Name = "ToolStripMenuItemASM7"
        Me.ToolStripMenuItemASM7.Size = New System.Drawing.Size(132, 22)
        Me.ToolStripMenuItemASM7.Text = "Sample 7"
        '
        'Sample8ToolStripMenuItem
        '
        Me.Sample8ToolStripMenuItem.Name = "Sample8ToolStripMenuItem"
        Me.Sample8ToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.Sample8ToolStripMenuItem.Text = "Sample 8"
        '
        'Sample9ToolStripMenuItem
        '
        Me.Sample9ToolStripMenuItem.Name = "Sample9ToolStripMenuItem"
        Me.Sample9ToolStripMenuItem.Size = New System.Drawing.Size(132, 22)
        Me.Sample9ToolStripMenuItem.Text = "Sample 9"
        '
        'ProgramToolStripMenuItemBASIC
        '
        Me.ProgramToolStripMenuItemBASIC.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemGenerateBASprg, Me.ToolStripMenuItemGenerateAndLaunch, Me.ToolStripSeparator9, Me.CalcMemoryUsageToolStripMenuItem, Me.ToolStripSeparator3, Me.ToolStripMenuItemRenumber, Me.ToolStripSeparator5, Me.ToolStripMenuItemReformatBASCode, Me.ToolStripSeparator7, Me.SampleProgramsToolStripMenuItem})
        Me.ProgramToolStripMenuItemBASIC.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ProgramToolStripMenuItemBASIC.MergeIndex = 3
        Me.ProgramToolStripMenuItemBASIC.Name = "ProgramToolStripMenuItemBASIC"
        Me.ProgramToolStripMenuItemBASIC.Size = New System.Drawing.Size(59, 20)
        Me.ProgramToolStripMenuItemBASIC.Text = "Program"
        '
        'ToolStripMenuItemGenerateBASprg
        '
        Me.ToolStripMenuItemGenerateBASprg.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToFileToolStripMenuItem, Me.ToMemoryToolStripMenuItem})
        Me.ToolStripMenuItemGenerateBASprg.Enabled = False
        Me.ToolStripMenuItemGenerateBASprg.Image = CType(resources.GetObject("ToolStripMenuItemGenerateBASprg.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemGenerateBASprg.Name = "ToolStripMenuItemGenerateBASprg"
        Me.ToolStripMenuItemGenerateBASprg.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.ToolStripMenuItemGenerateBASprg.Size = New System.Drawing.Size(188, 22)
        Me.ToolStripMenuItemGenerateBASprg.Text = "Generate .prg"
        '
        'ToFileToolStripMenuItem
        '
        Me.ToFileToolStripMenuItem.Name = "ToFileToolStripMenuItem"
        Me.ToFileToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ToFileToolStripMenuItem.Text = "To File..."
        '
        'ToMemoryToolStripMenuItem
        '
        Me.ToMemoryToolStripMenuItem.Name = "ToMemoryToolStripMenuItem"
        Me.ToMemoryToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ToMemoryToolStripMenuItem.Text = "To Memory..."
        '
        'ToolStripMenuItemGenerateAndLaunch
        '
        Me.ToolStripMenuItemGenerateAndLaunch.Enabled = False
        Me.ToolStripMenuItemGenerateAndLaunch.Image = CType(resources.GetObject("ToolStripMenuItemGenerateAndLaunch.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemGenerateAndLaunch.Name = "ToolStripMenuItemGenerateAndLaunch"
        Me.ToolStripMenuItemGenerateAndLaunch.Size = New System.Drawing.Size(188, 22)
        Me.ToolStripMenuItemGenerateAndLaunch.Text = "Generate and Launch"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(185, 6)
        '
        'CalcMemoryUsageToolStripMenuItem
        '
        Me.CalcMemoryUsageToolStripMenuItem.Enabled = False
        Me.CalcMemoryUsageToolStripMenuItem.Image = CType(resources.GetObject("CalcMemoryUsageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CalcMemoryUsageToolStripMenuItem.Name = "CalcMemoryUsageToolStripMenuItem"
        Me.CalcMemoryUsageToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.CalcMemoryUsageToolStripMenuItem.Text = "Calc. Memory Usage"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(185, 6)
        '
        'ToolStripMenuItemRenumber
        '
        Me.ToolStripMenuItemRenumber.Enabled = False
        Me.ToolStripMenuItemRenumber.Image = CType(resources.GetObject("ToolStripMenuItemRenumber.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemRenumber.Name = "ToolStripMenuItemRenumber"
        Me.ToolStripMenuItemRenumber.Size = New System.Drawing.Size(188, 22)
        Me.ToolStripMenuItemRenumber.Text = "Renumber..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(185, 6)
        '
        'ToolStripMenuItemReformatBASCode
        '
        Me.ToolStripMenuItemReformatBASCode.Enabled = False
        Me.ToolStripMenuItemReformatBASCode.Image = CType(resources.GetObject("ToolStripMenuItemReformatBASCode.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemReformatBASCode.Name = "ToolStripMenuItemReformatBASCode"
        Me.ToolStripMenuItemReformatBASCode.Size = New System.Drawing.Size(188, 22)
        Me.ToolStripMenuItemReformatBASCode.Text = "Reformat Code..."
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(185, 6)
        '
        'SampleProgramsToolStripMenuItem
        '
        Me.SampleProgramsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AttackToolStripMenuItem, Me.BallonToolStripMenuItem, Me.BouncingBallToolStripMenuItem, Me.ColourBarsToolStripMenuItem, Me.DancingMouseToolStripMenuItem, Me.DecToHexToolStripMenuItem, Me.DiceToolStripMenuItem, Me.DollToolStripMenuItem, Me.GorfToolStripMenuItem, Me.GuessingGameToolStripMenuItem, Me.HexToDecToolStripMenuItem, Me.JottoToolStripMenuItem, Me.MoreBalloonsToolStripMenuItem, Me.MultiProgCharsToolStripMenuItem, Me.MusicToolStripMenuItem, Me.MusicScaleToolStripMenuItem, Me.PianoToolStripMenuItem, Me.ProgCharsToolStripMenuItem, Me.SequenceToolStripMenuItem, Me.ShootToolStripMenuItem, Me.TempConversionToolStripMenuItem, Me.TuneToolStripMenuItem})
        Me.SampleProgramsToolStripMenuItem.Name = "SampleProgramsToolStripMenuItem"
        Me.SampleProgramsToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.SampleProgramsToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.SampleProgramsToolStripMenuItem.Text = "Sample Programs"
        '
        'AttackToolStripMenuItem
        '
        Me.AttackToolStripMenuItem.Name = "AttackToolStripMenuItem"
        Me.AttackToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.AttackToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.AttackToolStripMenuItem.Text = "Attack"
        '
        'BallonToolStripMenuItem
        '
        Me.BallonToolStripMenuItem.Name = "BallonToolStripMenuItem"
        Me.BallonToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.BallonToolStripMenuItem.Text = "Balloon"
        '
        'BouncingBallToolStripMenuItem
        '
        Me.BouncingBallToolStripMenuItem.Name = "BouncingBallToolStripMenuItem"
        Me.BouncingBallToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.BouncingBallToolStripMenuItem.Text = "Bouncing Ball"
        '
        'ColourBarsToolStripMenuItem
        '
        Me.ColourBarsToolStripMenuItem.Name = "ColourBarsToolStripMenuItem"
        Me.ColourBarsToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ColourBarsToolStripMenuItem.Text = "Colour Bars"
        '
        'DancingMouseToolStripMenuItem
        '
        Me.DancingMouseToolStripMenuItem.Name = "DancingMouseToolStripMenuItem"
        Me.DancingMouseToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.DancingMouseToolStripMenuItem.Text = "Dancing Mouse"
        '
        'DecToHexToolStripMenuItem
        '
        Me.DecToHexToolStripMenuItem.Name = "DecToHexToolStripMenuItem"
        Me.DecToHexToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.DecToHexToolStripMenuItem.Text = "Dec to Hex"
        '
        'DiceToolStripMenuItem
        '
        Me.DiceToolStripMenuItem.Name = "DiceToolStripMenuItem"
        Me.DiceToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.DiceToolStripMenuItem.Text = "Dice"
        '
        'DollToolStripMenuItem
        '
        Me.DollToolStripMenuItem.Name = "DollToolStripMenuItem"
        Me.DollToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.DollToolStripMenuItem.Text = "Doll"
        '
        'GorfToolStripMenuItem
        '
        Me.GorfToolStripMenuItem.Name = "GorfToolStripMenuItem"
        Me.GorfToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.GorfToolStripMenuItem.Text = "Gorf"
        '
        'GuessingGameToolStripMenuItem
        '
        Me.GuessingGameToolStripMenuItem.Name = "GuessingGameToolStripMenuItem"
        Me.GuessingGameToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.GuessingGameToolStripMenuItem.Text = "Guessing game"
        '
        'HexToDecToolStripMenuItem
        '
        Me.HexToDecToolStripMenuItem.Name = "HexToDecToolStripMenuItem"
        Me.HexToDecToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.HexToDecToolStripMenuItem.Text = "Hex to Dec"
        '
        'JottoToolStripMenuItem
        '
        Me.JottoToolStripMenuItem.Name = "JottoToolStripMenuItem"
        Me.JottoToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.JottoToolStripMenuItem.Text = "Jotto"
        '
        'MoreBalloonsToolStripMenuItem
        '
        Me.MoreBalloonsToolStripMenuItem.Name = "MoreBalloonsToolStripMenuItem"
        Me.MoreBalloonsToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.MoreBalloonsToolStripMenuItem.Text = "More Balloons"
        '
        'MultiProgCharsToolStripMenuItem
        '
        Me.MultiProgCharsToolStripMenuItem.Name = "MultiProgCharsToolStripMenuItem"
        Me.MultiProgCharsToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.MultiProgCharsToolStripMenuItem.Text = "Multi Prog. Chars"
        '
        'MusicToolStripMenuItem
        '
        Me.MusicToolStripMenuItem.Name = "MusicToolStripMenuItem"
        Me.MusicToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.MusicToolStripMenuItem.Text = "Music"
        '
        'MusicScaleToolStripMenuItem
        '
        Me.MusicScaleToolStripMenuItem.Name = "MusicScaleToolStripMenuItem"
        Me.MusicScaleToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.MusicScaleToolStripMenuItem.Text = "Music Scale"
        '
        'PianoToolStripMenuItem
        '
        Me.PianoToolStripMenuItem.Name = "PianoToolStripMenuItem"
        Me.PianoToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.PianoToolStripMenuItem.Text = "Piano"
        '
        'ProgCharsToolStripMenuItem
        '
        Me.ProgCharsToolStripMenuItem.Name = "ProgCharsToolStripMenuItem"
        Me.ProgCharsToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ProgCharsToolStripMenuItem.Text = "Prog. Chars"
        '
        'SequenceToolStripMenuItem
        '
        Me.SequenceToolStripMenuItem.Name = "SequenceToolStripMenuItem"
        Me.SequenceToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.SequenceToolStripMenuItem.Text = "Sequence"
        '
        'ShootToolStripMenuItem
        '
        Me.ShootToolStripMenuItem.Name = "ShootToolStripMenuItem"
        Me.ShootToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.ShootToolStripMenuItem.Text = "Shoot"
        '
        'TempConversionToolStripMenuItem
        '
        Me.TempConversionToolStripMenuItem.Name = "TempConversionToolStripMenuItem"
        Me.TempConversionToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.TempConversionToolStripMenuItem.Text = "Temp. Conversion"
        '
        'TuneToolStripMenuItem
        '
        Me.TuneToolStripMenuItem.Name = "TuneToolStripMenuItem"
        Me.TuneToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.TuneToolStripMenuItem.Text = "Tune"
        '
        'ProgramToolStripMenuItemPBASIC
        '
        Me.ProgramToolStripMenuItemPBASIC.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem5, Me.ToolStripSeparator12, Me.ReleaseBuildToolStripMenuItem, Me.ToolStripSeparator11, Me.ToolStripMenuItem10, Me.ToolStripSeparator14, Me.ToolStripMenuItem13})
        Me.ProgramToolStripMenuItemPBASIC.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ProgramToolStripMenuItemPBASIC.MergeIndex = 4
        Me.ProgramToolStripMenuItemPBASIC.Name = "ProgramToolStripMenuItemPBASIC"
        Me.ProgramToolStripMenuItemPBASIC.Size = New System.Drawing.Size(59, 20)
        Me.ProgramToolStripMenuItemPBASIC.Text = "Program"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.ToolStripMenuItem2.Enabled = False
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem2.Text = "Complie"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(150, 22)
        Me.ToolStripMenuItem3.Text = "To File..."
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(150, 22)
        Me.ToolStripMenuItem4.Text = "To Memory..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Enabled = False
        Me.ToolStripMenuItem5.Image = CType(resources.GetObject("ToolStripMenuItem5.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem5.Text = "Compile and Launch"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(177, 6)
        '
        'ReleaseBuildToolStripMenuItem
        '
        Me.ReleaseBuildToolStripMenuItem.Name = "ReleaseBuildToolStripMenuItem"
        Me.ReleaseBuildToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ReleaseBuildToolStripMenuItem.Text = "Release Build"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(177, 6)
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Enabled = False
        Me.ToolStripMenuItem10.Image = CType(resources.GetObject("ToolStripMenuItem10.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem10.Text = "Reformat Code..."
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(177, 6)
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.P1ToolStripMenuItem})
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.ShortcutKeyDisplayString = ""
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(180, 22)
        Me.ToolStripMenuItem13.Text = "Sample Programs"
        '
        'P1ToolStripMenuItem
        '
        Me.P1ToolStripMenuItem.Name = "P1ToolStripMenuItem"
        Me.P1ToolStripMenuItem.Size = New System.Drawing.Size(97, 22)
        Me.P1ToolStripMenuItem.Text = "P1"
        '
        'ToolStripMenuItemTools
        '
        Me.ToolStripMenuItemTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemSpriteEd, Me.ToolStripMenuItemCharEd, Me.ToolStripSeparator10, Me.D64ImageToolStripMenuItem, Me.ToolStripSeparator2, Me.LibraryBrowserToolStripMenuItem, Me.ToolStripSeparator39, Me.ToolStripMenuItemScreenCodeBuilder, Me.ToolStripSeparator6, Me.ToolStripMenuItemCodeSnippet, Me.ToolStripSeparator41, Me.ToolStripMenuItemScreenCalc, Me.SIDToolToolStripMenuItem, Me.ToolStripSeparator42, Me.ToolStripMenuItemUserTools, Me.ToolStripSeparator4, Me.OptionsToolStripMenuItem})
        Me.ToolStripMenuItemTools.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.ToolStripMenuItemTools.Name = "ToolStripMenuItemTools"
        Me.ToolStripMenuItemTools.Size = New System.Drawing.Size(44, 20)
        Me.ToolStripMenuItemTools.Text = "Tools"
        '
        'ToolStripMenuItemSpriteEd
        '
        Me.ToolStripMenuItemSpriteEd.Image = CType(resources.GetObject("ToolStripMenuItemSpriteEd.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemSpriteEd.Name = "ToolStripMenuItemSpriteEd"
        Me.ToolStripMenuItemSpriteEd.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItemSpriteEd.Text = "Sprite Editor"
        '
        'ToolStripMenuItemCharEd
        '
        Me.ToolStripMenuItemCharEd.Image = CType(resources.GetObject("ToolStripMenuItemCharEd.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemCharEd.Name = "ToolStripMenuItemCharEd"
        Me.ToolStripMenuItemCharEd.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItemCharEd.Text = "Character Editor"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(190, 6)
        '
        'D64ImageToolStripMenuItem
        '
        Me.D64ImageToolStripMenuItem.Image = CType(resources.GetObject("D64ImageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.D64ImageToolStripMenuItem.Name = "D64ImageToolStripMenuItem"
        Me.D64ImageToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.D64ImageToolStripMenuItem.Text = "Create D64 Image..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(190, 6)
        '
        'LibraryBrowserToolStripMenuItem
        '
        Me.LibraryBrowserToolStripMenuItem.Name = "LibraryBrowserToolStripMenuItem"
        Me.LibraryBrowserToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.LibraryBrowserToolStripMenuItem.Text = "Library Browser"
        '
        'ToolStripSeparator39
        '
        Me.ToolStripSeparator39.Name = "ToolStripSeparator39"
        Me.ToolStripSeparator39.Size = New System.Drawing.Size(190, 6)
        '
        'ToolStripMenuItemScreenCodeBuilder
        '
        Me.ToolStripMenuItemScreenCodeBuilder.Image = CType(resources.GetObject("ToolStripMenuItemScreenCodeBuilder.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemScreenCodeBuilder.Name = "ToolStripMenuItemScreenCodeBuilder"
        Me.ToolStripMenuItemScreenCodeBuilder.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItemScreenCodeBuilder.Text = "Screen Code Builder..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(190, 6)
        '
        'ToolStripMenuItemCodeSnippet
        '
        Me.ToolStripMenuItemCodeSnippet.Image = CType(resources.GetObject("ToolStripMenuItemCodeSnippet.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemCodeSnippet.Name = "ToolStripMenuItemCodeSnippet"
        Me.ToolStripMenuItemCodeSnippet.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItemCodeSnippet.Text = "Insert Code Snippet..."
        '
        'ToolStripSeparator41
        '
        Me.ToolStripSeparator41.Name = "ToolStripSeparator41"
        Me.ToolStripSeparator41.Size = New System.Drawing.Size(190, 6)
        '
        'ToolStripMenuItemScreenCalc
        '
        Me.ToolStripMenuItemScreenCalc.Name = "ToolStripMenuItemScreenCalc"
        Me.ToolStripMenuItemScreenCalc.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItemScreenCalc.Text = "Screen Calculator"
        '
        'SIDToolToolStripMenuItem
        '
        Me.SIDToolToolStripMenuItem.Image = CType(resources.GetObject("SIDToolToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SIDToolToolStripMenuItem.Name = "SIDToolToolStripMenuItem"
        Me.SIDToolToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.SIDToolToolStripMenuItem.Text = "SID..."
        '
        'ToolStripSeparator42
        '
        Me.ToolStripSeparator42.Name = "ToolStripSeparator42"
        Me.ToolStripSeparator42.Size = New System.Drawing.Size(190, 6)
        '
        'ToolStripMenuItemUserTools
        '
        Me.ToolStripMenuItemUserTools.Image = CType(resources.GetObject("ToolStripMenuItemUserTools.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemUserTools.Name = "ToolStripMenuItemUserTools"
        Me.ToolStripMenuItemUserTools.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItemUserTools.Text = "User"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(190, 6)
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Image = CType(resources.GetObject("OptionsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(193, 22)
        Me.OptionsToolStripMenuItem.Text = "Options..."
        '
        'LibraryToolStripMenuItem
        '
        Me.LibraryToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReformatCodeToolStripMenuItem, Me.ToolStripSeparator8, Me.GenerateToolStripMenuItem})
        Me.LibraryToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.LibraryToolStripMenuItem.MergeIndex = 5
        Me.LibraryToolStripMenuItem.Name = "LibraryToolStripMenuItem"
        Me.LibraryToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.LibraryToolStripMenuItem.Text = "Library"
        '
        'ReformatCodeToolStripMenuItem
        '
        Me.ReformatCodeToolStripMenuItem.Image = CType(resources.GetObject("ReformatCodeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ReformatCodeToolStripMenuItem.Name = "ReformatCodeToolStripMenuItem"
        Me.ReformatCodeToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.ReformatCodeToolStripMenuItem.Text = "Reformat Code..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(167, 6)
        '
        'GenerateToolStripMenuItem
        '
        Me.GenerateToolStripMenuItem.Enabled = False
        Me.GenerateToolStripMenuItem.Image = CType(resources.GetObject("GenerateToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GenerateToolStripMenuItem.Name = "GenerateToolStripMenuItem"
        Me.GenerateToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.GenerateToolStripMenuItem.Text = "Generate..."
        '
        'ContextMenuStripProgram
        '
        Me.ContextMenuStripProgram.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8, Me.ToolStripSeparator48, Me.ToolStripMenuItem9, Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.ToolStripSeparator49, Me.ToolStripMenuItem14, Me.ToolStripSeparator51, Me.ToolStripMenuItem15, Me.ToolStripMenuItem16})
        Me.ContextMenuStripProgram.Name = "ContextMenuStripCode"
        Me.ContextMenuStripProgram.Size = New System.Drawing.Size(194, 176)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Image = CType(resources.GetObject("ToolStripMenuItem8.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItem8.Text = "Undo"
        '
        'ToolStripSeparator48
        '
        Me.ToolStripSeparator48.Name = "ToolStripSeparator48"
        Me.ToolStripSeparator48.Size = New System.Drawing.Size(190, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Image = CType(resources.GetObject("ToolStripMenuItem9.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItem9.Text = "Cut"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Image = CType(resources.GetObject("ToolStripMenuItem11.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItem11.Text = "Copy"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Image = CType(resources.GetObject("ToolStripMenuItem12.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItem12.Text = "Paste"
        '
        'ToolStripSeparator49
        '
        Me.ToolStripSeparator49.Name = "ToolStripSeparator49"
        Me.ToolStripSeparator49.Size = New System.Drawing.Size(190, 6)
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Image = CType(resources.GetObject("ToolStripMenuItem14.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItem14.Text = "Insert Code Snippet..."
        '
        'ToolStripSeparator51
        '
        Me.ToolStripSeparator51.Name = "ToolStripSeparator51"
        Me.ToolStripSeparator51.Size = New System.Drawing.Size(190, 6)
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Image = CType(resources.GetObject("ToolStripMenuItem15.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItem15.Text = "Comment Selection"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Image = CType(resources.GetObject("ToolStripMenuItem16.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(193, 22)
        Me.ToolStripMenuItem16.Text = "Uncomment Selection"
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'BackgroundLabelScanner
        '
        Me.BackgroundLabelScanner.WorkerReportsProgress = True
        Me.BackgroundLabelScanner.WorkerSupportsCancellation = True
        '
        'frmProgram
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 364)
        Me.Controls.Add(Me.txtProgram)
        Me.Controls.Add(Me.MenuStripProgram)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStripProgram
        Me.Name = "frmProgram"
        Me.Text = "Program"
        Me.MenuStripProgram.ResumeLayout(False)
        Me.MenuStripProgram.PerformLayout()
        Me.ContextMenuStripProgram.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
