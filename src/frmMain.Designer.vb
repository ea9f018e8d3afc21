Partial Class FrmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmMain))
        Me.ContextStatusMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemClear = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStripStatusLabelLine = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusColumn = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabelCaps = New System.Windows.Forms.ToolStripStatusLabel
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BASICProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AssemblerProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LibraryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PBASICProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BASICFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AssemblyFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LibraryFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PBASICFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.BASICFileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.BinaryFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator27 = New System.Windows.Forms.ToolStripSeparator
        Me.PrintSetupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SpriteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CharToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator24 = New System.Windows.Forms.ToolStripSeparator
        Me.D64ImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator25 = New System.Windows.Forms.ToolStripSeparator
        Me.LibraryBrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator23 = New System.Windows.Forms.ToolStripSeparator
        Me.UserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MemoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SaveToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.SetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ClearToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.DisplayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator
        Me.CreateDATAToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator26 = New System.Windows.Forms.ToolStripSeparator
        Me.DisassembleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PuzzleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TABWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileHorizontallyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileVerticallyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.MemoryMapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.HomepageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtTrace = New System.Windows.Forms.TextBox
        Me.ToolStripMain = New System.Windows.Forms.ToolStrip
        Me.ToolStripDropDownNew = New System.Windows.Forms.ToolStripDropDownButton
        Me.BASICFileToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.AssemblerFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LibraryToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.PBASICProgramToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownOpen = New System.Windows.Forms.ToolStripDropDownButton
        Me.OpenBasicToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenAssyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenLibToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PBASICFileToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonImportBin = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonImportBasic = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton14 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton17 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDispRam = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator21 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButtonOptions = New System.Windows.Forms.ToolStripButton
        Me.ToolStripProgram = New System.Windows.Forms.ToolStrip
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.PBASICProgramToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem
        Me.PBASICFileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButtonGenAndLoad = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton15 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripDisplayRam = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator22 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton16 = New System.Windows.Forms.ToolStripButton
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.ContextStatusMenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.mnuMain.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStripMain.SuspendLayout()
        Me.ToolStripProgram.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextStatusMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemClear})
        Me.ContextStatusMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextStatusMenuStrip1.Size = New System.Drawing.Size(133, 26)
        '
        'ToolStripMenuItemClear
        '
        Me.ToolStripMenuItemClear.Image = CType(resources.GetObject("ToolStripMenuItemClear.Image"), System.Drawing.Image)
        Me.ToolStripMenuItemClear.Name = "ToolStripMenuItemClear"
        Me.ToolStripMenuItemClear.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.ToolStripMenuItemClear.Size = New System.Drawing.Size(132, 22)
        Me.ToolStripMenuItemClear.Text = "Clear"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripProgressBar1, Me.ToolStripStatusLabelLine, Me.ToolStripStatusColumn, Me.ToolStripStatusLabelCaps})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 509)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(764, 22)
        Me.StatusStrip1.TabIndex = 4
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(111, 19)
        Me.ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Visible = False
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 18)
        Me.ToolStripProgressBar1.Visible = False
        '
        'ToolStripStatusLabelLine
        '
        Me.ToolStripStatusLabelLine.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabelLine.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolStripStatusLabelLine.Name = "ToolStripStatusLabelLine"
        Me.ToolStripStatusLabelLine.Size = New System.Drawing.Size(37, 17)
        Me.ToolStripStatusLabelLine.Text = "Line: "
        '
        'ToolStripStatusColumn
        '
        Me.ToolStripStatusColumn.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusColumn.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolStripStatusColumn.Name = "ToolStripStatusColumn"
        Me.ToolStripStatusColumn.Size = New System.Drawing.Size(53, 17)
        Me.ToolStripStatusColumn.Text = "Column: "
        '
        'ToolStripStatusLabelCaps
        '
        Me.ToolStripStatusLabelCaps.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
                    Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.ToolStripStatusLabelCaps.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolStripStatusLabelCaps.Enabled = False
        Me.ToolStripStatusLabelCaps.Name = "ToolStripStatusLabelCaps"
        Me.ToolStripStatusLabelCaps.Size = New System.Drawing.Size(37, 17)
        Me.ToolStripStatusLabelCaps.Text = "CAPS"
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.MemoryToolStripMenuItem, Me.ExtrasToolStripMenuItem, Me.TABWindowToolStripMenuItem, Me.WindowToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.MdiWindowListItem = Me.WindowToolStripMenuItem
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(764, 24)
        Me.mnuMain.TabIndex = 7
        Me.mnuMain.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.ToolStripSeparator3, Me.OpenToolStripMenuItem, Me.ImportToolStripMenuItem, Me.ToolStripSeparator5, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.ToolStripSeparator27, Me.PrintSetupToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.PrintToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Replace
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BASICProgramToolStripMenuItem, Me.AssemblerProgramToolStripMenuItem, Me.LibraryToolStripMenuItem, Me.PBASICProgramToolStripMenuItem})
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'BASICProgramToolStripMenuItem
        '
        Me.BASICProgramToolStripMenuItem.Image = CType(resources.GetObject("BASICProgramToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BASICProgramToolStripMenuItem.Name = "BASICProgramToolStripMenuItem"
        Me.BASICProgramToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.BASICProgramToolStripMenuItem.Text = "BASIC Program"
        '
        'AssemblerProgramToolStripMenuItem
        '
        Me.AssemblerProgramToolStripMenuItem.Image = CType(resources.GetObject("AssemblerProgramToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AssemblerProgramToolStripMenuItem.Name = "AssemblerProgramToolStripMenuItem"
        Me.AssemblerProgramToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.AssemblerProgramToolStripMenuItem.Text = "Assembler Program"
        '
        'LibraryToolStripMenuItem
        '
        Me.LibraryToolStripMenuItem.Image = CType(resources.GetObject("LibraryToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LibraryToolStripMenuItem.Name = "LibraryToolStripMenuItem"
        Me.LibraryToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.LibraryToolStripMenuItem.Text = "Library"
        '
        'PBASICProgramToolStripMenuItem
        '
        Me.PBASICProgramToolStripMenuItem.Image = CType(resources.GetObject("PBASICProgramToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PBASICProgramToolStripMenuItem.Name = "PBASICProgramToolStripMenuItem"
        Me.PBASICProgramToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.PBASICProgramToolStripMenuItem.Text = "pBASIC Program"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(147, 6)
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BASICFileToolStripMenuItem, Me.AssemblyFileToolStripMenuItem, Me.LibraryFileToolStripMenuItem, Me.PBASICFileToolStripMenuItem})
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.OpenToolStripMenuItem.Text = "Open"
        '
        'BASICFileToolStripMenuItem
        '
        Me.BASICFileToolStripMenuItem.Image = CType(resources.GetObject("BASICFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BASICFileToolStripMenuItem.Name = "BASICFileToolStripMenuItem"
        Me.BASICFileToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.BASICFileToolStripMenuItem.Text = "BASIC File..."
        '
        'AssemblyFileToolStripMenuItem
        '
        Me.AssemblyFileToolStripMenuItem.Image = CType(resources.GetObject("AssemblyFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AssemblyFileToolStripMenuItem.Name = "AssemblyFileToolStripMenuItem"
        Me.AssemblyFileToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.AssemblyFileToolStripMenuItem.Text = "Assembly File..."
        '
        'LibraryFileToolStripMenuItem
        '
        Me.LibraryFileToolStripMenuItem.Image = CType(resources.GetObject("LibraryFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LibraryFileToolStripMenuItem.Name = "LibraryFileToolStripMenuItem"
        Me.LibraryFileToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.LibraryFileToolStripMenuItem.Text = "Library File..."
        '
        'PBASICFileToolStripMenuItem
        '
        Me.PBASICFileToolStripMenuItem.Image = CType(resources.GetObject("PBASICFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PBASICFileToolStripMenuItem.Name = "PBASICFileToolStripMenuItem"
        Me.PBASICFileToolStripMenuItem.Size = New System.Drawing.Size(161, 22)
        Me.PBASICFileToolStripMenuItem.Text = "pBASIC File..."
        '
        'ImportToolStripMenuItem
        '
        Me.ImportToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BASICFileToolStripMenuItem1, Me.BinaryFileToolStripMenuItem})
        Me.ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
        Me.ImportToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ImportToolStripMenuItem.Text = "Import"
        '
        'BASICFileToolStripMenuItem1
        '
        Me.BASICFileToolStripMenuItem1.Image = CType(resources.GetObject("BASICFileToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.BASICFileToolStripMenuItem1.Name = "BASICFileToolStripMenuItem1"
        Me.BASICFileToolStripMenuItem1.Size = New System.Drawing.Size(146, 22)
        Me.BASICFileToolStripMenuItem1.Text = "BASIC File..."
        '
        'BinaryFileToolStripMenuItem
        '
        Me.BinaryFileToolStripMenuItem.Image = CType(resources.GetObject("BinaryFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BinaryFileToolStripMenuItem.Name = "BinaryFileToolStripMenuItem"
        Me.BinaryFileToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.BinaryFileToolStripMenuItem.Text = "Binary File..."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(147, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Enabled = False
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Enabled = False
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.SaveAsToolStripMenuItem.Text = "Save As..."
        '
        'ToolStripSeparator27
        '
        Me.ToolStripSeparator27.Name = "ToolStripSeparator27"
        Me.ToolStripSeparator27.Size = New System.Drawing.Size(147, 6)
        '
        'PrintSetupToolStripMenuItem
        '
        Me.PrintSetupToolStripMenuItem.Image = CType(resources.GetObject("PrintSetupToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintSetupToolStripMenuItem.Name = "PrintSetupToolStripMenuItem"
        Me.PrintSetupToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.PrintSetupToolStripMenuItem.Text = "Print Setup..."
        Me.PrintSetupToolStripMenuItem.Visible = False
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Enabled = False
        Me.PrintPreviewToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Preview"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Enabled = False
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.PrintToolStripMenuItem.Text = "Print..."
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(147, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpriteToolStripMenuItem, Me.CharToolStripMenuItem, Me.ToolStripSeparator24, Me.D64ImageToolStripMenuItem, Me.ToolStripSeparator25, Me.LibraryBrowserToolStripMenuItem, Me.ToolStripSeparator23, Me.UserToolStripMenuItem, Me.ToolStripSeparator1, Me.OptionsToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'SpriteToolStripMenuItem
        '
        Me.SpriteToolStripMenuItem.Image = CType(resources.GetObject("SpriteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SpriteToolStripMenuItem.Name = "SpriteToolStripMenuItem"
        Me.SpriteToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.SpriteToolStripMenuItem.Text = "Sprite Editor"
        '
        'CharToolStripMenuItem
        '
        Me.CharToolStripMenuItem.Image = CType(resources.GetObject("CharToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CharToolStripMenuItem.Name = "CharToolStripMenuItem"
        Me.CharToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.CharToolStripMenuItem.Text = "Character Editor"
        '
        'ToolStripSeparator24
        '
        Me.ToolStripSeparator24.Name = "ToolStripSeparator24"
        Me.ToolStripSeparator24.Size = New System.Drawing.Size(182, 6)
        '
        'D64ImageToolStripMenuItem
        '
        Me.D64ImageToolStripMenuItem.Image = CType(resources.GetObject("D64ImageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.D64ImageToolStripMenuItem.Name = "D64ImageToolStripMenuItem"
        Me.D64ImageToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.D64ImageToolStripMenuItem.Text = "Create D64 Image..."
        '
        'ToolStripSeparator25
        '
        Me.ToolStripSeparator25.Name = "ToolStripSeparator25"
        Me.ToolStripSeparator25.Size = New System.Drawing.Size(182, 6)
        '
        'LibraryBrowserToolStripMenuItem
        '
        Me.LibraryBrowserToolStripMenuItem.Name = "LibraryBrowserToolStripMenuItem"
        Me.LibraryBrowserToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.LibraryBrowserToolStripMenuItem.Text = "Library Browser"
        '
        'ToolStripSeparator23
        '
        Me.ToolStripSeparator23.Name = "ToolStripSeparator23"
        Me.ToolStripSeparator23.Size = New System.Drawing.Size(182, 6)
        '
        'UserToolStripMenuItem
        '
        Me.UserToolStripMenuItem.Image = CType(resources.GetObject("UserToolStripMenuItem.Image"), System.Drawing.Image)
        Me.UserToolStripMenuItem.Name = "UserToolStripMenuItem"
        Me.UserToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.UserToolStripMenuItem.Text = "User"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(182, 6)
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Image = CType(resources.GetObject("OptionsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(185, 22)
        Me.OptionsToolStripMenuItem.Text = "Options..."
        '
        'MemoryToolStripMenuItem
        '
        Me.MemoryToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadToolStripMenuItem, Me.SaveToolStripMenuItem1, Me.ToolStripSeparator10, Me.SetToolStripMenuItem, Me.CopyToolStripMenuItem, Me.ToolStripSeparator11, Me.ClearToolStripMenuItem, Me.ToolStripSeparator9, Me.DisplayToolStripMenuItem, Me.ToolStripSeparator20, Me.CreateDATAToolStripMenuItem, Me.ToolStripSeparator26, Me.DisassembleToolStripMenuItem})
        Me.MemoryToolStripMenuItem.Name = "MemoryToolStripMenuItem"
        Me.MemoryToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.MemoryToolStripMenuItem.Text = "Memory"
        '
        'LoadToolStripMenuItem
        '
        Me.LoadToolStripMenuItem.Image = CType(resources.GetObject("LoadToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LoadToolStripMenuItem.Name = "LoadToolStripMenuItem"
        Me.LoadToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.LoadToolStripMenuItem.Text = "Load"
        '
        'SaveToolStripMenuItem1
        '
        Me.SaveToolStripMenuItem1.Image = CType(resources.GetObject("SaveToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem1.Name = "SaveToolStripMenuItem1"
        Me.SaveToolStripMenuItem1.Size = New System.Drawing.Size(160, 22)
        Me.SaveToolStripMenuItem1.Text = "Save..."
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(157, 6)
        '
        'SetToolStripMenuItem
        '
        Me.SetToolStripMenuItem.Name = "SetToolStripMenuItem"
        Me.SetToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.SetToolStripMenuItem.Text = "Set..."
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.CopyToolStripMenuItem.Text = "Copy..."
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(157, 6)
        '
        'ClearToolStripMenuItem
        '
        Me.ClearToolStripMenuItem.Name = "ClearToolStripMenuItem"
        Me.ClearToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.ClearToolStripMenuItem.Text = "Clear"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(157, 6)
        '
        'DisplayToolStripMenuItem
        '
        Me.DisplayToolStripMenuItem.Image = CType(resources.GetObject("DisplayToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DisplayToolStripMenuItem.Name = "DisplayToolStripMenuItem"
        Me.DisplayToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.DisplayToolStripMenuItem.Text = "Display"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(157, 6)
        '
        'CreateDATAToolStripMenuItem
        '
        Me.CreateDATAToolStripMenuItem.Name = "CreateDATAToolStripMenuItem"
        Me.CreateDATAToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.CreateDATAToolStripMenuItem.Text = "Create DATA..."
        '
        'ToolStripSeparator26
        '
        Me.ToolStripSeparator26.Name = "ToolStripSeparator26"
        Me.ToolStripSeparator26.Size = New System.Drawing.Size(157, 6)
        '
        'DisassembleToolStripMenuItem
        '
        Me.DisassembleToolStripMenuItem.Image = CType(resources.GetObject("DisassembleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DisassembleToolStripMenuItem.Name = "DisassembleToolStripMenuItem"
        Me.DisassembleToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.DisassembleToolStripMenuItem.Text = "Disassemble..."
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PuzzleToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ExtrasToolStripMenuItem.MergeIndex = 95
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        Me.ExtrasToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.ExtrasToolStripMenuItem.Text = "Extras"
        '
        'PuzzleToolStripMenuItem
        '
        Me.PuzzleToolStripMenuItem.Image = CType(resources.GetObject("PuzzleToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PuzzleToolStripMenuItem.Name = "PuzzleToolStripMenuItem"
        Me.PuzzleToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.PuzzleToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.PuzzleToolStripMenuItem.Text = "Puzzle"
        '
        'TABWindowToolStripMenuItem
        '
        Me.TABWindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem8})
        Me.TABWindowToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.TABWindowToolStripMenuItem.MergeIndex = 90
        Me.TABWindowToolStripMenuItem.Name = "TABWindowToolStripMenuItem"
        Me.TABWindowToolStripMenuItem.Size = New System.Drawing.Size(76, 20)
        Me.TABWindowToolStripMenuItem.Text = "Window tab"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Enabled = False
        Me.ToolStripMenuItem8.Image = CType(resources.GetObject("ToolStripMenuItem8.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem8.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(105, 22)
        Me.ToolStripMenuItem8.Text = "Split"
        '
        'WindowToolStripMenuItem
        '
        Me.WindowToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TileHorizontallyToolStripMenuItem, Me.TileVerticallyToolStripMenuItem, Me.CascadeToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.WindowToolStripMenuItem.MergeIndex = 96
        Me.WindowToolStripMenuItem.Name = "WindowToolStripMenuItem"
        Me.WindowToolStripMenuItem.Size = New System.Drawing.Size(57, 20)
        Me.WindowToolStripMenuItem.Text = "Window"
        '
        'TileHorizontallyToolStripMenuItem
        '
        Me.TileHorizontallyToolStripMenuItem.Enabled = False
        Me.TileHorizontallyToolStripMenuItem.Image = CType(resources.GetObject("TileHorizontallyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TileHorizontallyToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.TileHorizontallyToolStripMenuItem.Name = "TileHorizontallyToolStripMenuItem"
        Me.TileHorizontallyToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.TileHorizontallyToolStripMenuItem.Text = "Tile Horizontally"
        '
        'TileVerticallyToolStripMenuItem
        '
        Me.TileVerticallyToolStripMenuItem.Enabled = False
        Me.TileVerticallyToolStripMenuItem.Image = CType(resources.GetObject("TileVerticallyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.TileVerticallyToolStripMenuItem.Name = "TileVerticallyToolStripMenuItem"
        Me.TileVerticallyToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.TileVerticallyToolStripMenuItem.Text = "Tile Vertically"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Enabled = False
        Me.CascadeToolStripMenuItem.Image = CType(resources.GetObject("CascadeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.CascadeToolStripMenuItem.Text = "Cascade"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Enabled = False
        Me.ArrangeIconsToolStripMenuItem.Image = CType(resources.GetObject("ArrangeIconsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(160, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "Arrange Icons"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator7, Me.MemoryMapToolStripMenuItem, Me.ToolStripSeparator2, Me.HomepageToolStripMenuItem, Me.ToolStripSeparator19, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.HelpToolStripMenuItem.MergeIndex = 100
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Image = CType(resources.GetObject("ContentsToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ContentsToolStripMenuItem.Text = "Contents"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Image = CType(resources.GetObject("SearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.SearchToolStripMenuItem.Text = "Search"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(165, 6)
        '
        'MemoryMapToolStripMenuItem
        '
        Me.MemoryMapToolStripMenuItem.Name = "MemoryMapToolStripMenuItem"
        Me.MemoryMapToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.MemoryMapToolStripMenuItem.Text = "C64 Memory Map"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(165, 6)
        '
        'HomepageToolStripMenuItem
        '
        Me.HomepageToolStripMenuItem.Image = CType(resources.GetObject("HomepageToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HomepageToolStripMenuItem.Name = "HomepageToolStripMenuItem"
        Me.HomepageToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.HomepageToolStripMenuItem.Text = "Homepage..."
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(165, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.AboutToolStripMenuItem.Text = "About..."
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtTrace)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 414)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(764, 95)
        Me.Panel1.TabIndex = 9
        Me.Panel1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Output"
        '
        'txtTrace
        '
        Me.txtTrace.BackColor = System.Drawing.SystemColors.Window
        Me.txtTrace.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.txtTrace.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTrace.Location = New System.Drawing.Point(0, 17)
        Me.txtTrace.Multiline = True
        Me.txtTrace.Name = "txtTrace"
        Me.txtTrace.ReadOnly = True
        Me.txtTrace.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtTrace.Size = New System.Drawing.Size(760, 74)
        Me.txtTrace.TabIndex = 0
        '
        'ToolStripMain
        '
        Me.ToolStripMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownNew, Me.ToolStripDropDownOpen, Me.ToolStripSeparator8, Me.ToolStripButtonImportBin, Me.ToolStripButtonImportBasic, Me.ToolStripSeparator6, Me.ToolStripButton14, Me.ToolStripButton17, Me.ToolStripSeparator12, Me.ToolStripDispRam, Me.ToolStripSeparator21, Me.ToolStripButtonOptions})
        Me.ToolStripMain.Location = New System.Drawing.Point(0, 24)
        Me.ToolStripMain.Name = "ToolStripMain"
        Me.ToolStripMain.Size = New System.Drawing.Size(764, 25)
        Me.ToolStripMain.TabIndex = 0
        Me.ToolStripMain.Text = "ToolStrip1"
        '
        'ToolStripDropDownNew
        '
        Me.ToolStripDropDownNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownNew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BASICFileToolStripMenuItem2, Me.AssemblerFileToolStripMenuItem, Me.LibraryToolStripMenuItem1, Me.PBASICProgramToolStripMenuItem1})
        Me.ToolStripDropDownNew.Image = CType(resources.GetObject("ToolStripDropDownNew.Image"), System.Drawing.Image)
        Me.ToolStripDropDownNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownNew.Name = "ToolStripDropDownNew"
        Me.ToolStripDropDownNew.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownNew.Text = "ToolStripDropDownButton1"
        Me.ToolStripDropDownNew.ToolTipText = "New File"
        '
        'BASICFileToolStripMenuItem2
        '
        Me.BASICFileToolStripMenuItem2.Image = CType(resources.GetObject("BASICFileToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.BASICFileToolStripMenuItem2.Name = "BASICFileToolStripMenuItem2"
        Me.BASICFileToolStripMenuItem2.Size = New System.Drawing.Size(164, 22)
        Me.BASICFileToolStripMenuItem2.Text = "BASIC File"
        '
        'AssemblerFileToolStripMenuItem
        '
        Me.AssemblerFileToolStripMenuItem.Image = CType(resources.GetObject("AssemblerFileToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AssemblerFileToolStripMenuItem.Name = "AssemblerFileToolStripMenuItem"
        Me.AssemblerFileToolStripMenuItem.Size = New System.Drawing.Size(164, 22)
        Me.AssemblerFileToolStripMenuItem.Text = "Assembler File"
        '
        'LibraryToolStripMenuItem1
        '
        Me.LibraryToolStripMenuItem1.Image = CType(resources.GetObject("LibraryToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.LibraryToolStripMenuItem1.Name = "LibraryToolStripMenuItem1"
        Me.LibraryToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.LibraryToolStripMenuItem1.Text = "Library"
        '
        'PBASICProgramToolStripMenuItem1
        '
        Me.PBASICProgramToolStripMenuItem1.Image = CType(resources.GetObject("PBASICProgramToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.PBASICProgramToolStripMenuItem1.Name = "PBASICProgramToolStripMenuItem1"
        Me.PBASICProgramToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.PBASICProgramToolStripMenuItem1.Text = "pBASIC Program"
        '
        'ToolStripDropDownOpen
        '
        Me.ToolStripDropDownOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownOpen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenBasicToolStripMenuItem, Me.OpenAssyToolStripMenuItem, Me.OpenLibToolStripMenuItem, Me.PBASICFileToolStripMenuItem2})
        Me.ToolStripDropDownOpen.Image = CType(resources.GetObject("ToolStripDropDownOpen.Image"), System.Drawing.Image)
        Me.ToolStripDropDownOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownOpen.Name = "ToolStripDropDownOpen"
        Me.ToolStripDropDownOpen.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownOpen.Text = "ToolStripDropDownButton1"
        Me.ToolStripDropDownOpen.ToolTipText = "Open File"
        '
        'OpenBasicToolStripMenuItem
        '
        Me.OpenBasicToolStripMenuItem.Image = CType(resources.GetObject("OpenBasicToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenBasicToolStripMenuItem.Name = "OpenBasicToolStripMenuItem"
        Me.OpenBasicToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.OpenBasicToolStripMenuItem.Text = "BASIC File..."
        '
        'OpenAssyToolStripMenuItem
        '
        Me.OpenAssyToolStripMenuItem.Image = CType(resources.GetObject("OpenAssyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenAssyToolStripMenuItem.Name = "OpenAssyToolStripMenuItem"
        Me.OpenAssyToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.OpenAssyToolStripMenuItem.Text = "Assembler File..."
        '
        'OpenLibToolStripMenuItem
        '
        Me.OpenLibToolStripMenuItem.Image = CType(resources.GetObject("OpenLibToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenLibToolStripMenuItem.Name = "OpenLibToolStripMenuItem"
        Me.OpenLibToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.OpenLibToolStripMenuItem.Text = "Library..."
        '
        'PBASICFileToolStripMenuItem2
        '
        Me.PBASICFileToolStripMenuItem2.Image = CType(resources.GetObject("PBASICFileToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.PBASICFileToolStripMenuItem2.Name = "PBASICFileToolStripMenuItem2"
        Me.PBASICFileToolStripMenuItem2.Size = New System.Drawing.Size(165, 22)
        Me.PBASICFileToolStripMenuItem2.Text = "pBASIC File..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonImportBin
        '
        Me.ToolStripButtonImportBin.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonImportBin.Image = CType(resources.GetObject("ToolStripButtonImportBin.Image"), System.Drawing.Image)
        Me.ToolStripButtonImportBin.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonImportBin.Name = "ToolStripButtonImportBin"
        Me.ToolStripButtonImportBin.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonImportBin.Text = "ToolStripButton3"
        Me.ToolStripButtonImportBin.ToolTipText = "Import Binary File"
        '
        'ToolStripButtonImportBasic
        '
        Me.ToolStripButtonImportBasic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonImportBasic.Image = CType(resources.GetObject("ToolStripButtonImportBasic.Image"), System.Drawing.Image)
        Me.ToolStripButtonImportBasic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonImportBasic.Name = "ToolStripButtonImportBasic"
        Me.ToolStripButtonImportBasic.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonImportBasic.Text = "ToolStripButton2"
        Me.ToolStripButtonImportBasic.ToolTipText = "Import BASIC File"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton14
        '
        Me.ToolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton14.Image = CType(resources.GetObject("ToolStripButton14.Image"), System.Drawing.Image)
        Me.ToolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton14.Name = "ToolStripButton14"
        Me.ToolStripButton14.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton14.Text = "ToolStripButton14"
        Me.ToolStripButton14.ToolTipText = "Sprite Editor"
        '
        'ToolStripButton17
        '
        Me.ToolStripButton17.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton17.Image = CType(resources.GetObject("ToolStripButton17.Image"), System.Drawing.Image)
        Me.ToolStripButton17.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton17.Name = "ToolStripButton17"
        Me.ToolStripButton17.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton17.Text = "ToolStripButton17"
        Me.ToolStripButton17.ToolTipText = "Character Editor"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDispRam
        '
        Me.ToolStripDispRam.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDispRam.Image = CType(resources.GetObject("ToolStripDispRam.Image"), System.Drawing.Image)
        Me.ToolStripDispRam.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDispRam.Name = "ToolStripDispRam"
        Me.ToolStripDispRam.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripDispRam.Text = "Display Memory"
        '
        'ToolStripSeparator21
        '
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripSeparator21.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButtonOptions
        '
        Me.ToolStripButtonOptions.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonOptions.Image = CType(resources.GetObject("ToolStripButtonOptions.Image"), System.Drawing.Image)
        Me.ToolStripButtonOptions.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonOptions.Name = "ToolStripButtonOptions"
        Me.ToolStripButtonOptions.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonOptions.Text = "ToolStripButton1"
        Me.ToolStripButtonOptions.ToolTipText = "Options"
        '
        'ToolStripProgram
        '
        Me.ToolStripProgram.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDropDownButton1, Me.ToolStripDropDownButton2, Me.ToolStripButton1, Me.ToolStripSeparator13, Me.ToolStripButton2, Me.ToolStripButton3, Me.ToolStripSeparator14, Me.ToolStripButton4, Me.ToolStripButton5, Me.ToolStripButton8, Me.ToolStripButton6, Me.ToolStripButtonGenAndLoad, Me.ToolStripSeparator15, Me.ToolStripButton7, Me.ToolStripButton9, Me.ToolStripSeparator16, Me.ToolStripButton10, Me.ToolStripButton11, Me.ToolStripButton12, Me.ToolStripButton13, Me.ToolStripSeparator17, Me.ToolStripButton15, Me.ToolStripSeparator18, Me.ToolStripDisplayRam, Me.ToolStripSeparator22, Me.ToolStripButton16})
        Me.ToolStripProgram.Location = New System.Drawing.Point(0, 49)
        Me.ToolStripProgram.Name = "ToolStripProgram"
        Me.ToolStripProgram.Size = New System.Drawing.Size(764, 25)
        Me.ToolStripProgram.TabIndex = 11
        Me.ToolStripProgram.Text = "ToolStrip1"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.PBASICProgramToolStripMenuItem2})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton1.Text = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.ToolTipText = "New File"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(164, 22)
        Me.ToolStripMenuItem1.Text = "BASIC File"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(164, 22)
        Me.ToolStripMenuItem2.Text = "Assembler File"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(164, 22)
        Me.ToolStripMenuItem3.Text = "Library"
        '
        'PBASICProgramToolStripMenuItem2
        '
        Me.PBASICProgramToolStripMenuItem2.Image = CType(resources.GetObject("PBASICProgramToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.PBASICProgramToolStripMenuItem2.Name = "PBASICProgramToolStripMenuItem2"
        Me.PBASICProgramToolStripMenuItem2.Size = New System.Drawing.Size(164, 22)
        Me.PBASICProgramToolStripMenuItem2.Text = "pBASIC Program"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.PBASICFileToolStripMenuItem1})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(29, 22)
        Me.ToolStripDropDownButton2.Text = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton2.ToolTipText = "Open File"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = CType(resources.GetObject("ToolStripMenuItem4.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(165, 22)
        Me.ToolStripMenuItem4.Text = "BASIC File..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Image = CType(resources.GetObject("ToolStripMenuItem5.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(165, 22)
        Me.ToolStripMenuItem5.Text = "Assembler File..."
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = CType(resources.GetObject("ToolStripMenuItem6.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(165, 22)
        Me.ToolStripMenuItem6.Text = "Library..."
        '
        'PBASICFileToolStripMenuItem1
        '
        Me.PBASICFileToolStripMenuItem1.Image = CType(resources.GetObject("PBASICFileToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.PBASICFileToolStripMenuItem1.Name = "PBASICFileToolStripMenuItem1"
        Me.PBASICFileToolStripMenuItem1.Size = New System.Drawing.Size(165, 22)
        Me.PBASICFileToolStripMenuItem1.Text = "pBASIC File..."
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton1.Text = "Sa"
        Me.ToolStripButton1.ToolTipText = "Save"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton2.Text = "ToolStripButton3"
        Me.ToolStripButton2.ToolTipText = "Import Binary File"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton3.Text = "ToolStripButton2"
        Me.ToolStripButton3.ToolTipText = "Import BASIC File"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton4.Text = "ToolStripButton1"
        Me.ToolStripButton4.ToolTipText = "Generate .prg"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton5.Text = "ToolStripButton2"
        Me.ToolStripButton5.ToolTipText = "Generate .p00"
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton8.Image = CType(resources.GetObject("ToolStripButton8.Image"), System.Drawing.Image)
        Me.ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton8.Text = "ToolStripButton1"
        Me.ToolStripButton8.ToolTipText = "Generate and Launch"
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton6.Image = CType(resources.GetObject("ToolStripButton6.Image"), System.Drawing.Image)
        Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton6.Name = "ToolStripButton6"
        Me.ToolStripButton6.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton6.Text = "ToolStripButton1"
        Me.ToolStripButton6.ToolTipText = "Generate BASIC Loader"
        '
        'ToolStripButtonGenAndLoad
        '
        Me.ToolStripButtonGenAndLoad.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButtonGenAndLoad.Image = CType(resources.GetObject("ToolStripButtonGenAndLoad.Image"), System.Drawing.Image)
        Me.ToolStripButtonGenAndLoad.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButtonGenAndLoad.Name = "ToolStripButtonGenAndLoad"
        Me.ToolStripButtonGenAndLoad.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButtonGenAndLoad.Text = "Generate SYS() Call"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton7.Image = CType(resources.GetObject("ToolStripButton7.Image"), System.Drawing.Image)
        Me.ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton7.Text = "ToolStripButton1"
        Me.ToolStripButton7.ToolTipText = "Reformat Code"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = CType(resources.GetObject("ToolStripButton9.Image"), System.Drawing.Image)
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton9.Text = "ToolStripButton1"
        Me.ToolStripButton9.ToolTipText = "Renumber"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = CType(resources.GetObject("ToolStripButton10.Image"), System.Drawing.Image)
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton10.Text = "ToolStripButton1"
        Me.ToolStripButton10.ToolTipText = "Sprite Editor"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton11.Image = CType(resources.GetObject("ToolStripButton11.Image"), System.Drawing.Image)
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton11.Text = "ToolStripButton1"
        Me.ToolStripButton11.ToolTipText = "Character Editor"
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Image = CType(resources.GetObject("ToolStripButton12.Image"), System.Drawing.Image)
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton12.Text = "ToolStripButton1"
        Me.ToolStripButton12.ToolTipText = "Screen Code Builder"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton13.Image = CType(resources.GetObject("ToolStripButton13.Image"), System.Drawing.Image)
        Me.ToolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton13.Text = "ToolStripButton1"
        Me.ToolStripButton13.ToolTipText = "Insert Code Snippet"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton15
        '
        Me.ToolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton15.Image = CType(resources.GetObject("ToolStripButton15.Image"), System.Drawing.Image)
        Me.ToolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton15.Name = "ToolStripButton15"
        Me.ToolStripButton15.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton15.Text = "ToolStripButton2"
        Me.ToolStripButton15.ToolTipText = "Generate Library"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDisplayRam
        '
        Me.ToolStripDisplayRam.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDisplayRam.Image = CType(resources.GetObject("ToolStripDisplayRam.Image"), System.Drawing.Image)
        Me.ToolStripDisplayRam.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDisplayRam.Name = "ToolStripDisplayRam"
        Me.ToolStripDisplayRam.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripDisplayRam.Text = "Display Memory"
        '
        'ToolStripSeparator22
        '
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripSeparator22.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton16.Image = CType(resources.GetObject("ToolStripButton16.Image"), System.Drawing.Image)
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripButton16.Text = "ToolStripButton1"
        Me.ToolStripButton16.ToolTipText = "Options"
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
        'FrmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(764, 531)
        Me.Controls.Add(Me.ToolStripProgram)
        Me.Controls.Add(Me.ToolStripMain)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.mnuMain)
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "FrmMain"
        Me.Text = "C64 Program Generator"
        Me.ContextStatusMenuStrip1.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStripMain.ResumeLayout(False)
        Me.ToolStripMain.PerformLayout()
        Me.ToolStripProgram.ResumeLayout(False)
        Me.ToolStripProgram.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
