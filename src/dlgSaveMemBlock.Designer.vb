<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgSaveMemBlock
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
        Me.optRange = New System.Windows.Forms.RadioButton
        Me.lblStartAddr = New System.Windows.Forms.Label
        Me.txtStartAddr = New System.Windows.Forms.TextBox
        Me.lblEndAddr = New System.Windows.Forms.Label
        Me.txtEndAddr = New System.Windows.Forms.TextBox
        Me.chkIncludeAddress = New System.Windows.Forms.CheckBox
        Me.optBASIC = New System.Windows.Forms.RadioButton
        Me.TableLayoutPanel1.SuspendLayout()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(68, 146)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 5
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
        'optRange
        '
        Me.optRange.AutoSize = True
        Me.optRange.Location = New System.Drawing.Point(12, 12)
        Me.optRange.Name = "optRange"
        Me.optRange.Checked = True
        Me.optRange.TabIndex = 0
        Me.optRange.Text = "Save a range"
        '
        'lblStartAddr
        '
        Me.lblStartAddr.AutoSize = True
        Me.lblStartAddr.Location = New System.Drawing.Point(10, 41)
        Me.lblStartAddr.Name = "lblStartAddr"
        Me.lblStartAddr.Text = "Start Address"
        '
        'txtStartAddr
        '
        Me.txtStartAddr.Location = New System.Drawing.Point(134, 38)
        Me.txtStartAddr.Name = "txtStartAddr"
        Me.txtStartAddr.Size = New System.Drawing.Size(80, 20)
        Me.txtStartAddr.TabIndex = 1
        '
        'lblEndAddr
        '
        Me.lblEndAddr.AutoSize = True
        Me.lblEndAddr.Location = New System.Drawing.Point(10, 67)
        Me.lblEndAddr.Name = "lblEndAddr"
        Me.lblEndAddr.Text = "End Address"
        '
        'txtEndAddr
        '
        Me.txtEndAddr.Location = New System.Drawing.Point(134, 64)
        Me.txtEndAddr.Name = "txtEndAddr"
        Me.txtEndAddr.Size = New System.Drawing.Size(80, 20)
        Me.txtEndAddr.TabIndex = 2
        '
        'chkIncludeAddress
        '
        Me.chkIncludeAddress.AutoSize = True
        Me.chkIncludeAddress.Location = New System.Drawing.Point(12, 90)
        Me.chkIncludeAddress.Name = "chkIncludeAddress"
        Me.chkIncludeAddress.Checked = True
        Me.chkIncludeAddress.TabIndex = 3
        Me.chkIncludeAddress.Text = "Put the start address in front"
        '
        'optBASIC
        '
        Me.optBASIC.AutoSize = True
        Me.optBASIC.Location = New System.Drawing.Point(12, 116)
        Me.optBASIC.Name = "optBASIC"
        Me.optBASIC.TabIndex = 4
        Me.optBASIC.Text = "Save the BASIC block ($0800-$7FFF)"
        '
        'dlgSaveMemBlock
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(226, 185)
        Me.Controls.Add(Me.optRange)
        Me.Controls.Add(Me.lblStartAddr)
        Me.Controls.Add(Me.txtStartAddr)
        Me.Controls.Add(Me.lblEndAddr)
        Me.Controls.Add(Me.txtEndAddr)
        Me.Controls.Add(Me.chkIncludeAddress)
        Me.Controls.Add(Me.optBASIC)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgSaveMemBlock"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Save Memory"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents optRange As System.Windows.Forms.RadioButton
    Friend WithEvents lblStartAddr As System.Windows.Forms.Label
    Friend WithEvents txtStartAddr As System.Windows.Forms.TextBox
    Friend WithEvents lblEndAddr As System.Windows.Forms.Label
    Friend WithEvents txtEndAddr As System.Windows.Forms.TextBox
    Friend WithEvents chkIncludeAddress As System.Windows.Forms.CheckBox
    Friend WithEvents optBASIC As System.Windows.Forms.RadioButton

End Class
