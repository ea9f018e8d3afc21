<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgTidyCode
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
        Me.chkRemoveBlankLines = New System.Windows.Forms.CheckBox
        Me.chkInsertSpace = New System.Windows.Forms.CheckBox
        Me.grpCase = New System.Windows.Forms.GroupBox
        Me.radNoChange = New System.Windows.Forms.RadioButton
        Me.radUpperCase = New System.Windows.Forms.RadioButton
        Me.radLowerCase = New System.Windows.Forms.RadioButton
        Me.TableLayoutPanel1.SuspendLayout()
        Me.grpCase.SuspendLayout()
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
        'chkRemoveBlankLines
        '
        Me.chkRemoveBlankLines.Location = New System.Drawing.Point(10, 12)
        Me.chkRemoveBlankLines.Name = "chkRemoveBlankLines"
        Me.chkRemoveBlankLines.Size = New System.Drawing.Size(200, 17)
        Me.chkRemoveBlankLines.TabIndex = 0
        Me.chkRemoveBlankLines.AutoSize = True
        Me.chkRemoveBlankLines.Checked = True
        Me.chkRemoveBlankLines.Text = "Remove blank lines"
        '
        'chkInsertSpace
        '
        Me.chkInsertSpace.Location = New System.Drawing.Point(10, 38)
        Me.chkInsertSpace.Name = "chkInsertSpace"
        Me.chkInsertSpace.Size = New System.Drawing.Size(200, 17)
        Me.chkInsertSpace.TabIndex = 1
        Me.chkInsertSpace.AutoSize = True
        Me.chkInsertSpace.Checked = True
        Me.chkInsertSpace.Text = "Insert space after line number"
        '
        'grpCase
        '
        Me.grpCase.Location = New System.Drawing.Point(10, 66)
        Me.grpCase.Name = "grpCase"
        Me.grpCase.Size = New System.Drawing.Size(200, 92)
        Me.grpCase.TabIndex = 2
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
        Me.radNoChange.TabIndex = 3
        Me.radNoChange.AutoSize = True
        Me.radNoChange.Checked = True
        Me.radNoChange.Text = "No change"
        '
        'radUpperCase
        '
        Me.radUpperCase.Location = New System.Drawing.Point(10, 42)
        Me.radUpperCase.Name = "radUpperCase"
        Me.radUpperCase.Size = New System.Drawing.Size(150, 17)
        Me.radUpperCase.TabIndex = 4
        Me.radUpperCase.AutoSize = True
        Me.radUpperCase.Text = "Upper case"
        '
        'radLowerCase
        '
        Me.radLowerCase.Location = New System.Drawing.Point(10, 65)
        Me.radLowerCase.Name = "radLowerCase"
        Me.radLowerCase.Size = New System.Drawing.Size(150, 17)
        Me.radLowerCase.TabIndex = 5
        Me.radLowerCase.AutoSize = True
        Me.radLowerCase.Text = "Lower case"
        '
        'dlgTidyCode
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(226, 206)
        Me.Controls.Add(Me.chkRemoveBlankLines)
        Me.Controls.Add(Me.chkInsertSpace)
        Me.Controls.Add(Me.grpCase)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgTidyCode"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Reformat Code"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.grpCase.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents chkRemoveBlankLines As System.Windows.Forms.CheckBox
    Friend WithEvents chkInsertSpace As System.Windows.Forms.CheckBox
    Friend WithEvents grpCase As System.Windows.Forms.GroupBox
    Friend WithEvents radNoChange As System.Windows.Forms.RadioButton
    Friend WithEvents radUpperCase As System.Windows.Forms.RadioButton
    Friend WithEvents radLowerCase As System.Windows.Forms.RadioButton

End Class
