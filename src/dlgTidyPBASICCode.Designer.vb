<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTidyPBASICCode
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.chkIndentCode = New System.Windows.Forms.CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.nudColumnWidth = New System.Windows.Forms.NumericUpDown
        Me.grpCase = New System.Windows.Forms.GroupBox
        Me.radNoChange = New System.Windows.Forms.RadioButton
        Me.radUpperCase = New System.Windows.Forms.RadioButton
        Me.radLowerCase = New System.Windows.Forms.RadioButton
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpCase.SuspendLayout()
        CType(Me.nudColumnWidth, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(68, 170)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 9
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
        'chkIndentCode
        '
        Me.chkIndentCode.Location = New System.Drawing.Point(10, 12)
        Me.chkIndentCode.Name = "chkIndentCode"
        Me.chkIndentCode.Size = New System.Drawing.Size(200, 17)
        Me.chkIndentCode.TabIndex = 0
        Me.chkIndentCode.AutoSize = True
        Me.chkIndentCode.Checked = True
        Me.chkIndentCode.Text = "Indent code"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.AutoSize = True
        Me.Label1.Text = "Indent width"
        '
        'nudColumnWidth
        '
        Me.nudColumnWidth.Location = New System.Drawing.Point(137, 38)
        Me.nudColumnWidth.Name = "nudColumnWidth"
        Me.nudColumnWidth.Size = New System.Drawing.Size(73, 20)
        Me.nudColumnWidth.TabIndex = 2
        Me.nudColumnWidth.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudColumnWidth.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nudColumnWidth.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'grpCase
        '
        Me.grpCase.Location = New System.Drawing.Point(10, 66)
        Me.grpCase.Name = "grpCase"
        Me.grpCase.Size = New System.Drawing.Size(200, 92)
        Me.grpCase.TabIndex = 3
        Me.grpCase.Controls.Add(Me.radNoChange)
        Me.grpCase.Controls.Add(Me.radUpperCase)
        Me.grpCase.Controls.Add(Me.radLowerCase)
        Me.grpCase.Text = "Case"
        '
        'radNoChange
        '
        Me.radNoChange.Location = New System.Drawing.Point(10, 19)
        Me.radNoChange.Name = "radNoChange"
        Me.radNoChange.Size = New System.Drawing.Size(150, 17)
        Me.radNoChange.TabIndex = 4
        Me.radNoChange.AutoSize = True
        Me.radNoChange.Checked = True
        Me.radNoChange.Text = "No change"
        '
        'radUpperCase
        '
        Me.radUpperCase.Location = New System.Drawing.Point(10, 42)
        Me.radUpperCase.Name = "radUpperCase"
        Me.radUpperCase.Size = New System.Drawing.Size(150, 17)
        Me.radUpperCase.TabIndex = 5
        Me.radUpperCase.AutoSize = True
        Me.radUpperCase.Text = "Upper case"
        '
        'radLowerCase
        '
        Me.radLowerCase.Location = New System.Drawing.Point(10, 65)
        Me.radLowerCase.Name = "radLowerCase"
        Me.radLowerCase.Size = New System.Drawing.Size(150, 17)
        Me.radLowerCase.TabIndex = 6
        Me.radLowerCase.AutoSize = True
        Me.radLowerCase.Text = "Lower case"
        '
        'dlgTidyPBASICCode
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(226, 206)
        Me.Controls.Add(Me.chkIndentCode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudColumnWidth)
        Me.Controls.Add(Me.grpCase)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgTidyPBASICCode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reformat pBASIC Code"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpCase.ResumeLayout(False)
        CType(Me.nudColumnWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents chkIndentCode As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents nudColumnWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents grpCase As System.Windows.Forms.GroupBox
    Friend WithEvents radNoChange As System.Windows.Forms.RadioButton
    Friend WithEvents radUpperCase As System.Windows.Forms.RadioButton
    Friend WithEvents radLowerCase As System.Windows.Forms.RadioButton

End Class
