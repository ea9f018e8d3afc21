<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSpriteEdit
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxPreview = New System.Windows.Forms.GroupBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.pbPreview = New System.Windows.Forms.PictureBox()
        Me.chkMulti = New System.Windows.Forms.CheckBox()
        Me.btnShiftR = New System.Windows.Forms.Button()
        Me.txtBuffer = New System.Windows.Forms.TextBox()
        Me.btnShiftDown = New System.Windows.Forms.Button()
        Me.btnShiftL = New System.Windows.Forms.Button()
        Me.btnShiftUp = New System.Windows.Forms.Button()
        Me.btnPaste = New System.Windows.Forms.Button()
        Me.chkInclude = New System.Windows.Forms.CheckBox()
        Me.btnCopy = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnFlipUD = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnFlipLR = New System.Windows.Forms.Button()
        Me.LblDescription = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.txtSpriteNo = New System.Windows.Forms.TextBox()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.btnPrev = New System.Windows.Forms.Button()
        Me.pbSprite = New System.Windows.Forms.PictureBox()
        Me.GroupBoxColour = New System.Windows.Forms.GroupBox()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.optMC2 = New System.Windows.Forms.RadioButton()
        Me.optMC1 = New System.Windows.Forms.RadioButton()
        Me.optSprite = New System.Windows.Forms.RadioButton()
        Me.optBackgrnd = New System.Windows.Forms.RadioButton()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.LoadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.LoadToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromListingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FromMemoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToListingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToMemoryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxPreview.SuspendLayout()
        CType(Me.pbPreview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbSprite, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxColour.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle())
        Me.TableLayoutPanel1.Controls.Add(Me.Button4, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnHelp, 2, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(427, 429)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(229, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Button4
        '
        Me.Button4.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button4.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button4.Location = New System.Drawing.Point(76, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(67, 23)
        Me.Button4.TabIndex = 24
        Me.Button4.Text = "Cancel"
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 23
        Me.OK_Button.Text = "OK"
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnHelp.Location = New System.Drawing.Point(154, 3)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(67, 23)
        Me.btnHelp.TabIndex = 25
        Me.btnHelp.Text = "Help"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBoxPreview)
        Me.GroupBox1.Controls.Add(Me.chkMulti)
        Me.GroupBox1.Controls.Add(Me.btnShiftR)
        Me.GroupBox1.Controls.Add(Me.txtBuffer)
        Me.GroupBox1.Controls.Add(Me.btnShiftDown)
        Me.GroupBox1.Controls.Add(Me.btnShiftL)
        Me.GroupBox1.Controls.Add(Me.btnShiftUp)
        Me.GroupBox1.Controls.Add(Me.btnPaste)
        Me.GroupBox1.Controls.Add(Me.chkInclude)
        Me.GroupBox1.Controls.Add(Me.btnCopy)
        Me.GroupBox1.Controls.Add(Me.btnClear)
        Me.GroupBox1.Controls.Add(Me.btnNew)
        Me.GroupBox1.Controls.Add(Me.btnFlipUD)
        Me.GroupBox1.Controls.Add(Me.btnDelete)
        Me.GroupBox1.Controls.Add(Me.btnFlipLR)
        Me.GroupBox1.Controls.Add(Me.LblDescription)
        Me.GroupBox1.Controls.Add(Me.txtDescription)
        Me.GroupBox1.Controls.Add(Me.txtSpriteNo)
        Me.GroupBox1.Controls.Add(Me.btnNext)
        Me.GroupBox1.Controls.Add(Me.btnPrev)
        Me.GroupBox1.Location = New System.Drawing.Point(403, 27)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(253, 337)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Current Sprite"
        '
        'GroupBoxPreview
        '
        Me.GroupBoxPreview.Controls.Add(Me.RadioButton3)
        Me.GroupBoxPreview.Controls.Add(Me.RadioButton2)
        Me.GroupBoxPreview.Controls.Add(Me.RadioButton1)
        Me.GroupBoxPreview.Controls.Add(Me.pbPreview)
        Me.GroupBoxPreview.Location = New System.Drawing.Point(9, 219)
        Me.GroupBoxPreview.Name = "GroupBoxPreview"
        Me.GroupBoxPreview.Size = New System.Drawing.Size(150, 113)
        Me.GroupBoxPreview.TabIndex = 15
        Me.GroupBoxPreview.TabStop = False
        Me.GroupBoxPreview.Text = "Preview"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(108, 64)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton3.TabIndex = 18
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "x4"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(108, 41)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton2.TabIndex = 17
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "x2"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(108, 18)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(36, 17)
        Me.RadioButton1.TabIndex = 16
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "x1"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'pbPreview
        '
        Me.pbPreview.Location = New System.Drawing.Point(6, 19)
        Me.pbPreview.Name = "pbPreview"
        Me.pbPreview.Size = New System.Drawing.Size(96, 85)
        Me.pbPreview.TabIndex = 14
        Me.pbPreview.TabStop = False
        '
        'chkMulti
        '
        Me.chkMulti.AutoSize = True
        Me.chkMulti.Enabled = False
        Me.chkMulti.Location = New System.Drawing.Point(171, 133)
        Me.chkMulti.Name = "chkMulti"
        Me.chkMulti.Size = New System.Drawing.Size(77, 17)
        Me.chkMulti.TabIndex = 9
        Me.chkMulti.Text = "Multicolour"
        Me.chkMulti.UseVisualStyleBackColor = True
        '
        'btnShiftR
        '
        Me.btnShiftR.Enabled = False
        Me.btnShiftR.Location = New System.Drawing.Point(170, 190)
        Me.btnShiftR.Name = "btnShiftR"
        Me.btnShiftR.Size = New System.Drawing.Size(75, 23)
        Me.btnShiftR.TabIndex = 15
        Me.btnShiftR.Text = "Shift Right"
        Me.btnShiftR.UseVisualStyleBackColor = True
        '
        'txtBuffer
        '
        Me.txtBuffer.Location = New System.Drawing.Point(142, 76)
        Me.txtBuffer.Multiline = True
        Me.txtBuffer.Name = "txtBuffer"
        Me.txtBuffer.Size = New System.Drawing.Size(100, 20)
        Me.txtBuffer.TabIndex = 11
        Me.txtBuffer.Text = "invisible buffer"
        Me.txtBuffer.Visible = False
        '
        'btnShiftDown
        '
        Me.btnShiftDown.Enabled = False
        Me.btnShiftDown.Location = New System.Drawing.Point(90, 190)
        Me.btnShiftDown.Name = "btnShiftDown"
        Me.btnShiftDown.Size = New System.Drawing.Size(75, 23)
        Me.btnShiftDown.TabIndex = 14
        Me.btnShiftDown.Text = "Shift Down"
        Me.btnShiftDown.UseVisualStyleBackColor = True
        '
        'btnShiftL
        '
        Me.btnShiftL.Enabled = False
        Me.btnShiftL.Location = New System.Drawing.Point(170, 161)
        Me.btnShiftL.Name = "btnShiftL"
        Me.btnShiftL.Size = New System.Drawing.Size(75, 23)
        Me.btnShiftL.TabIndex = 12
        Me.btnShiftL.Text = "Shift Left"
        Me.btnShiftL.UseVisualStyleBackColor = True
        '
        'btnShiftUp
        '
        Me.btnShiftUp.Enabled = False
        Me.btnShiftUp.Location = New System.Drawing.Point(90, 161)
        Me.btnShiftUp.Name = "btnShiftUp"
        Me.btnShiftUp.Size = New System.Drawing.Size(75, 23)
        Me.btnShiftUp.TabIndex = 11
        Me.btnShiftUp.Text = "Shift Up"
        Me.btnShiftUp.UseVisualStyleBackColor = True
        '
        'btnPaste
        '
        Me.btnPaste.Enabled = False
        Me.btnPaste.Location = New System.Drawing.Point(90, 129)
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.Size = New System.Drawing.Size(75, 23)
        Me.btnPaste.TabIndex = 8
        Me.btnPaste.Text = "Paste"
        Me.btnPaste.UseVisualStyleBackColor = True
        '
        'chkInclude
        '
        Me.chkInclude.AutoSize = True
        Me.chkInclude.Enabled = False
        Me.chkInclude.Location = New System.Drawing.Point(9, 76)
        Me.chkInclude.Name = "chkInclude"
        Me.chkInclude.Size = New System.Drawing.Size(127, 17)
        Me.chkInclude.TabIndex = 3
        Me.chkInclude.Text = "Include in Generation"
        Me.chkInclude.UseVisualStyleBackColor = True
        '
        'btnCopy
        '
        Me.btnCopy.Enabled = False
        Me.btnCopy.Location = New System.Drawing.Point(9, 129)
        Me.btnCopy.Name = "btnCopy"
        Me.btnCopy.Size = New System.Drawing.Size(75, 23)
        Me.btnCopy.TabIndex = 7
        Me.btnCopy.Text = "Copy"
        Me.btnCopy.UseVisualStyleBackColor = True
        '
        'btnClear
        '
        Me.btnClear.Enabled = False
        Me.btnClear.Location = New System.Drawing.Point(170, 99)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(75, 23)
        Me.btnClear.TabIndex = 6
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(9, 99)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(75, 23)
        Me.btnNew.TabIndex = 4
        Me.btnNew.Text = "New"
        Me.btnNew.UseVisualStyleBackColor = True
        '
        'btnFlipUD
        '
        Me.btnFlipUD.Enabled = False
        Me.btnFlipUD.Location = New System.Drawing.Point(9, 190)
        Me.btnFlipUD.Name = "btnFlipUD"
        Me.btnFlipUD.Size = New System.Drawing.Size(75, 23)
        Me.btnFlipUD.TabIndex = 13
        Me.btnFlipUD.Text = "Flip U/D"
        Me.btnFlipUD.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.Enabled = False
        Me.btnDelete.Location = New System.Drawing.Point(90, 99)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(75, 23)
        Me.btnDelete.TabIndex = 5
        Me.btnDelete.Text = "Delete"
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnFlipLR
        '
        Me.btnFlipLR.Enabled = False
        Me.btnFlipLR.Location = New System.Drawing.Point(9, 161)
        Me.btnFlipLR.Name = "btnFlipLR"
        Me.btnFlipLR.Size = New System.Drawing.Size(75, 23)
        Me.btnFlipLR.TabIndex = 10
        Me.btnFlipLR.Text = "Flip L/R"
        Me.btnFlipLR.UseVisualStyleBackColor = True
        '
        'LblDescription
        '
        Me.LblDescription.AutoSize = True
        Me.LblDescription.Location = New System.Drawing.Point(5, 55)
        Me.LblDescription.Name = "LblDescription"
        Me.LblDescription.Size = New System.Drawing.Size(60, 13)
        Me.LblDescription.TabIndex = 2
        Me.LblDescription.Text = "Description"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(71, 50)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(175, 20)
        Me.txtDescription.TabIndex = 2
        '
        'txtSpriteNo
        '
        Me.txtSpriteNo.Location = New System.Drawing.Point(47, 21)
        Me.txtSpriteNo.Name = "txtSpriteNo"
        Me.txtSpriteNo.ReadOnly = True
        Me.txtSpriteNo.Size = New System.Drawing.Size(49, 20)
        Me.txtSpriteNo.TabIndex = 8
        Me.txtSpriteNo.TabStop = False
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(103, 19)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(31, 23)
        Me.btnNext.TabIndex = 1
        Me.btnNext.Text = "-->"
        Me.btnNext.UseVisualStyleBackColor = True
        '
        'btnPrev
        '
        Me.btnPrev.Location = New System.Drawing.Point(9, 19)
        Me.btnPrev.Name = "btnPrev"
        Me.btnPrev.Size = New System.Drawing.Size(31, 23)
        Me.btnPrev.TabIndex = 0
        Me.btnPrev.Text = "<--"
        Me.btnPrev.UseVisualStyleBackColor = True
        '
        'pbSprite
        '
        Me.pbSprite.Location = New System.Drawing.Point(12, 27)
        Me.pbSprite.Name = "pbSprite"
        Me.pbSprite.Size = New System.Drawing.Size(385, 337)
        Me.pbSprite.TabIndex = 12
        Me.pbSprite.TabStop = False
        '
        'GroupBoxColour
        '
        Me.GroupBoxColour.Controls.Add(Me.PictureBox4)
        Me.GroupBoxColour.Controls.Add(Me.PictureBox3)
        Me.GroupBoxColour.Controls.Add(Me.PictureBox2)
        Me.GroupBoxColour.Controls.Add(Me.optMC2)
        Me.GroupBoxColour.Controls.Add(Me.optMC1)
        Me.GroupBoxColour.Controls.Add(Me.optSprite)
        Me.GroupBoxColour.Controls.Add(Me.optBackgrnd)
        Me.GroupBoxColour.Enabled = False
        Me.GroupBoxColour.Location = New System.Drawing.Point(15, 370)
        Me.GroupBoxColour.Name = "GroupBoxColour"
        Me.GroupBoxColour.Size = New System.Drawing.Size(641, 49)
        Me.GroupBoxColour.TabIndex = 13
        Me.GroupBoxColour.TabStop = False
        Me.GroupBoxColour.Text = "Colour"
        '
        'PictureBox4
        '
        Me.PictureBox4.BackColor = System.Drawing.Color.Blue
        Me.PictureBox4.Location = New System.Drawing.Point(503, 19)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(37, 20)
        Me.PictureBox4.TabIndex = 7
        Me.PictureBox4.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.Yellow
        Me.PictureBox3.Location = New System.Drawing.Point(367, 16)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(37, 20)
        Me.PictureBox3.TabIndex = 6
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Black
        Me.PictureBox2.Location = New System.Drawing.Point(223, 19)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(37, 20)
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'optMC2
        '
        Me.optMC2.AutoSize = True
        Me.optMC2.Location = New System.Drawing.Point(410, 19)
        Me.optMC2.Name = "optMC2"
        Me.optMC2.Size = New System.Drawing.Size(88, 17)
        Me.optMC2.TabIndex = 22
        Me.optMC2.TabStop = True
        Me.optMC2.Text = "Multi colour 2"
        Me.optMC2.UseVisualStyleBackColor = True
        '
        'optMC1
        '
        Me.optMC1.AutoSize = True
        Me.optMC1.Location = New System.Drawing.Point(274, 19)
        Me.optMC1.Name = "optMC1"
        Me.optMC1.Size = New System.Drawing.Size(88, 17)
        Me.optMC1.TabIndex = 21
        Me.optMC1.TabStop = True
        Me.optMC1.Text = "Multi colour 1"
        Me.optMC1.UseVisualStyleBackColor = True
        '
        'optSprite
        '
        Me.optSprite.AutoSize = True
        Me.optSprite.Location = New System.Drawing.Point(130, 19)
        Me.optSprite.Name = "optSprite"
        Me.optSprite.Size = New System.Drawing.Size(85, 17)
        Me.optSprite.TabIndex = 20
        Me.optSprite.TabStop = True
        Me.optSprite.Text = "Sprite Colour"
        Me.optSprite.UseVisualStyleBackColor = True
        '
        'optBackgrnd
        '
        Me.optBackgrnd.AutoSize = True
        Me.optBackgrnd.Location = New System.Drawing.Point(6, 19)
        Me.optBackgrnd.Name = "optBackgrnd"
        Me.optBackgrnd.Size = New System.Drawing.Size(118, 17)
        Me.optBackgrnd.TabIndex = 19
        Me.optBackgrnd.TabStop = True
        Me.optBackgrnd.Text = "Background (erase)"
        Me.optBackgrnd.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LoadToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(665, 24)
        Me.MenuStrip1.TabIndex = 14
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'LoadToolStripMenuItem
        '
        Me.LoadToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.ToolStripSeparator1, Me.DeleteAllToolStripMenuItem, Me.ToolStripSeparator2, Me.LoadToolStripMenuItem1, Me.SaveToolStripMenuItem})
        Me.LoadToolStripMenuItem.Name = "LoadToolStripMenuItem"
        Me.LoadToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.LoadToolStripMenuItem.Text = "Sprites"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.NewToolStripMenuItem.Text = "New"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(127, 6)
        '
        'DeleteAllToolStripMenuItem
        '
        Me.DeleteAllToolStripMenuItem.Name = "DeleteAllToolStripMenuItem"
        Me.DeleteAllToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.DeleteAllToolStripMenuItem.Text = "Delete All"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(127, 6)
        '
        'LoadToolStripMenuItem1
        '
        Me.LoadToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FromFileToolStripMenuItem, Me.FromListingToolStripMenuItem, Me.FromMemoryToolStripMenuItem})
        Me.LoadToolStripMenuItem1.Name = "LoadToolStripMenuItem1"
        Me.LoadToolStripMenuItem1.Size = New System.Drawing.Size(130, 22)
        Me.LoadToolStripMenuItem1.Text = "Load"
        '
        'FromFileToolStripMenuItem
        '
        Me.FromFileToolStripMenuItem.Name = "FromFileToolStripMenuItem"
        Me.FromFileToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.FromFileToolStripMenuItem.Text = "From File..."
        '
        'FromListingToolStripMenuItem
        '
        Me.FromListingToolStripMenuItem.Name = "FromListingToolStripMenuItem"
        Me.FromListingToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.FromListingToolStripMenuItem.Text = "From Listing..."
        '
        'FromMemoryToolStripMenuItem
        '
        Me.FromMemoryToolStripMenuItem.Name = "FromMemoryToolStripMenuItem"
        Me.FromMemoryToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.FromMemoryToolStripMenuItem.Text = "From Memory..."
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToFileToolStripMenuItem, Me.ToListingToolStripMenuItem, Me.ToMemoryToolStripMenuItem})
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(130, 22)
        Me.SaveToolStripMenuItem.Text = "Save"
        '
        'ToFileToolStripMenuItem
        '
        Me.ToFileToolStripMenuItem.Name = "ToFileToolStripMenuItem"
        Me.ToFileToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ToFileToolStripMenuItem.Text = "To File..."
        '
        'ToListingToolStripMenuItem
        '
        Me.ToListingToolStripMenuItem.Name = "ToListingToolStripMenuItem"
        Me.ToListingToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ToListingToolStripMenuItem.Text = "To Listing..."
        '
        'ToMemoryToolStripMenuItem
        '
        Me.ToMemoryToolStripMenuItem.Name = "ToMemoryToolStripMenuItem"
        Me.ToMemoryToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.ToMemoryToolStripMenuItem.Text = "To Memory..."
        '
        'dlgSpriteEdit
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(665, 470)
        Me.Controls.Add(Me.GroupBoxColour)
        Me.Controls.Add(Me.pbSprite)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSpriteEdit"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sprite Creation"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxPreview.ResumeLayout(False)
        Me.GroupBoxPreview.PerformLayout()
        CType(Me.pbPreview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbSprite, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxColour.ResumeLayout(False)
        Me.GroupBoxColour.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents LblDescription As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtSpriteNo As System.Windows.Forms.TextBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents chkInclude As System.Windows.Forms.CheckBox
    Friend WithEvents txtBuffer As System.Windows.Forms.TextBox
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents pbSprite As System.Windows.Forms.PictureBox
    Friend WithEvents btnFlipLR As System.Windows.Forms.Button
    Friend WithEvents btnFlipUD As System.Windows.Forms.Button
    Friend WithEvents btnCopy As System.Windows.Forms.Button
    Friend WithEvents btnShiftL As System.Windows.Forms.Button
    Friend WithEvents btnShiftR As System.Windows.Forms.Button
    Friend WithEvents btnShiftUp As System.Windows.Forms.Button
    Friend WithEvents btnShiftDown As System.Windows.Forms.Button
    Friend WithEvents btnPaste As System.Windows.Forms.Button
    Friend WithEvents chkMulti As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBoxColour As System.Windows.Forms.GroupBox
    Friend WithEvents optMC2 As System.Windows.Forms.RadioButton
    Friend WithEvents optMC1 As System.Windows.Forms.RadioButton
    Friend WithEvents optSprite As System.Windows.Forms.RadioButton
    Friend WithEvents optBackgrnd As System.Windows.Forms.RadioButton
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents pbPreview As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBoxPreview As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents LoadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LoadToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FromFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FromListingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FromMemoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToListingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToMemoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator

End Class
