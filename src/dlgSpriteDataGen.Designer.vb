<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSpriteDataGen
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtIncrement = New System.Windows.Forms.TextBox()
        Me.TxtStart = New System.Windows.Forms.TextBox()
        Me.chkGenData = New System.Windows.Forms.RadioButton()
        Me.txtDATA = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtON = New System.Windows.Forms.TextBox()
        Me.chkGenDataChar = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtOFF = New System.Windows.Forms.TextBox()
        Me.chkGenDataAll = New System.Windows.Forms.RadioButton()
        Me.chkGenDataInclude = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(271, 263)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Cancel"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Increment:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(113, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Start Line Numbers At:"
        '
        'TxtIncrement
        '
        Me.TxtIncrement.Location = New System.Drawing.Point(130, 45)
        Me.TxtIncrement.Name = "TxtIncrement"
        Me.TxtIncrement.Size = New System.Drawing.Size(52, 20)
        Me.TxtIncrement.TabIndex = 7
        '
        'TxtStart
        '
        Me.TxtStart.Location = New System.Drawing.Point(130, 19)
        Me.TxtStart.Name = "TxtStart"
        Me.TxtStart.Size = New System.Drawing.Size(100, 20)
        Me.TxtStart.TabIndex = 6
        '
        'chkGenData
        '
        Me.chkGenData.AutoSize = True
        Me.chkGenData.Location = New System.Drawing.Point(11, 19)
        Me.chkGenData.Name = "chkGenData"
        Me.chkGenData.Size = New System.Drawing.Size(124, 17)
        Me.chkGenData.TabIndex = 10
        Me.chkGenData.TabStop = True
        Me.chkGenData.Text = "Generate data using "
        Me.chkGenData.UseVisualStyleBackColor = True
        '
        'txtDATA
        '
        Me.txtDATA.Location = New System.Drawing.Point(140, 18)
        Me.txtDATA.Name = "txtDATA"
        Me.txtDATA.Size = New System.Drawing.Size(52, 20)
        Me.txtDATA.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtDATA, "Enter the number of DATA values per line" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "in the range 1" & _
                " to 20.")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(195, 21)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(75, 13)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "values per line"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(146, 46)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(114, 13)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "for 'ON' character and "
        '
        'txtON
        '
        Me.txtON.Location = New System.Drawing.Point(114, 42)
        Me.txtON.Name = "txtON"
        Me.txtON.Size = New System.Drawing.Size(21, 20)
        Me.txtON.TabIndex = 14
        '
        'chkGenDataChar
        '
        Me.chkGenDataChar.AutoSize = True
        Me.chkGenDataChar.Location = New System.Drawing.Point(11, 44)
        Me.chkGenDataChar.Name = "chkGenDataChar"
        Me.chkGenDataChar.Size = New System.Drawing.Size(97, 17)
        Me.chkGenDataChar.TabIndex = 13
        Me.chkGenDataChar.TabStop = True
        Me.chkGenDataChar.Text = "Generate using"
        Me.chkGenDataChar.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(298, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(94, 13)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "for 'OFF' character"
        '
        'txtOFF
        '
        Me.txtOFF.Location = New System.Drawing.Point(266, 42)
        Me.txtOFF.Name = "txtOFF"
        Me.txtOFF.Size = New System.Drawing.Size(21, 20)
        Me.txtOFF.TabIndex = 16
        '
        'chkGenDataAll
        '
        Me.chkGenDataAll.AutoSize = True
        Me.chkGenDataAll.Location = New System.Drawing.Point(11, 19)
        Me.chkGenDataAll.Name = "chkGenDataAll"
        Me.chkGenDataAll.Size = New System.Drawing.Size(156, 17)
        Me.chkGenDataAll.TabIndex = 18
        Me.chkGenDataAll.TabStop = True
        Me.chkGenDataAll.Text = "Generate data for all Sprites"
        Me.chkGenDataAll.UseVisualStyleBackColor = True
        '
        'chkGenDataInclude
        '
        Me.chkGenDataInclude.AutoSize = True
        Me.chkGenDataInclude.Location = New System.Drawing.Point(11, 42)
        Me.chkGenDataInclude.Name = "chkGenDataInclude"
        Me.chkGenDataInclude.Size = New System.Drawing.Size(172, 17)
        Me.chkGenDataInclude.TabIndex = 19
        Me.chkGenDataInclude.TabStop = True
        Me.chkGenDataInclude.Text = "Only Generate Included Sprites"
        Me.chkGenDataInclude.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtOFF)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtON)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.chkGenDataChar)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtDATA)
        Me.GroupBox1.Controls.Add(Me.chkGenData)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 97)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(406, 73)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Data"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkGenDataInclude)
        Me.GroupBox2.Controls.Add(Me.chkGenDataAll)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 176)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(406, 76)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Generation Control"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.TxtStart)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.TxtIncrement)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(406, 79)
        Me.GroupBox3.TabIndex = 22
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Line Numbering"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'dlgSpriteDataGen
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(429, 304)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSpriteDataGen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sprite Data Generation"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtIncrement As System.Windows.Forms.TextBox
    Friend WithEvents TxtStart As System.Windows.Forms.TextBox
    Friend WithEvents chkGenData As System.Windows.Forms.RadioButton
    Friend WithEvents txtDATA As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtON As System.Windows.Forms.TextBox
    Friend WithEvents chkGenDataChar As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtOFF As System.Windows.Forms.TextBox
    Friend WithEvents chkGenDataAll As System.Windows.Forms.RadioButton
    Friend WithEvents chkGenDataInclude As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
