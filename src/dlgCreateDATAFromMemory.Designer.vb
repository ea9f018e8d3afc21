<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgCreateDATAFromMemory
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
        Me.lblStartAddr = New System.Windows.Forms.Label
        Me.txtStartAddr = New System.Windows.Forms.TextBox
        Me.lblEndAddr = New System.Windows.Forms.Label
        Me.txtEndAddr = New System.Windows.Forms.TextBox
        Me.lblStartLine = New System.Windows.Forms.Label
        Me.txtStartLine = New System.Windows.Forms.TextBox
        Me.lblIncrement = New System.Windows.Forms.Label
        Me.txtIncrement = New System.Windows.Forms.TextBox
        Me.lblValsPerLine = New System.Windows.Forms.Label
        Me.txtValsPerLine = New System.Windows.Forms.TextBox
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
        'lblStartAddr
        '
        Me.lblStartAddr.AutoSize = True
        Me.lblStartAddr.Location = New System.Drawing.Point(10, 15)
        Me.lblStartAddr.Name = "lblStartAddr"
        Me.lblStartAddr.Text = "Start Address"
        '
        'txtStartAddr
        '
        Me.txtStartAddr.Location = New System.Drawing.Point(134, 12)
        Me.txtStartAddr.Name = "txtStartAddr"
        Me.txtStartAddr.Size = New System.Drawing.Size(80, 20)
        Me.txtStartAddr.TabIndex = 0
        '
        'lblEndAddr
        '
        Me.lblEndAddr.AutoSize = True
        Me.lblEndAddr.Location = New System.Drawing.Point(10, 41)
        Me.lblEndAddr.Name = "lblEndAddr"
        Me.lblEndAddr.Text = "End Address"
        '
        'txtEndAddr
        '
        Me.txtEndAddr.Location = New System.Drawing.Point(134, 38)
        Me.txtEndAddr.Name = "txtEndAddr"
        Me.txtEndAddr.Size = New System.Drawing.Size(80, 20)
        Me.txtEndAddr.TabIndex = 1
        '
        'lblStartLine
        '
        Me.lblStartLine.AutoSize = True
        Me.lblStartLine.Location = New System.Drawing.Point(10, 67)
        Me.lblStartLine.Name = "lblStartLine"
        Me.lblStartLine.Text = "Start Line Number"
        '
        'txtStartLine
        '
        Me.txtStartLine.Location = New System.Drawing.Point(134, 64)
        Me.txtStartLine.Name = "txtStartLine"
        Me.txtStartLine.Size = New System.Drawing.Size(80, 20)
        Me.txtStartLine.TabIndex = 2
        '
        'lblIncrement
        '
        Me.lblIncrement.AutoSize = True
        Me.lblIncrement.Location = New System.Drawing.Point(10, 93)
        Me.lblIncrement.Name = "lblIncrement"
        Me.lblIncrement.Text = "Line Increment"
        '
        'txtIncrement
        '
        Me.txtIncrement.Location = New System.Drawing.Point(134, 90)
        Me.txtIncrement.Name = "txtIncrement"
        Me.txtIncrement.Size = New System.Drawing.Size(80, 20)
        Me.txtIncrement.TabIndex = 3
        '
        'lblValsPerLine
        '
        Me.lblValsPerLine.AutoSize = True
        Me.lblValsPerLine.Location = New System.Drawing.Point(10, 119)
        Me.lblValsPerLine.Name = "lblValsPerLine"
        Me.lblValsPerLine.Text = "Values per Line"
        '
        'txtValsPerLine
        '
        Me.txtValsPerLine.Location = New System.Drawing.Point(134, 116)
        Me.txtValsPerLine.Name = "txtValsPerLine"
        Me.txtValsPerLine.Size = New System.Drawing.Size(80, 20)
        Me.txtValsPerLine.TabIndex = 4
        '
        'dlgCreateDATAFromMemory
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(226, 185)
        Me.Controls.Add(Me.lblStartAddr)
        Me.Controls.Add(Me.txtStartAddr)
        Me.Controls.Add(Me.lblEndAddr)
        Me.Controls.Add(Me.txtEndAddr)
        Me.Controls.Add(Me.lblStartLine)
        Me.Controls.Add(Me.txtStartLine)
        Me.Controls.Add(Me.lblIncrement)
        Me.Controls.Add(Me.txtIncrement)
        Me.Controls.Add(Me.lblValsPerLine)
        Me.Controls.Add(Me.txtValsPerLine)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgCreateDATAFromMemory"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create DATA From Memory"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents lblStartAddr As System.Windows.Forms.Label
    Friend WithEvents txtStartAddr As System.Windows.Forms.TextBox
    Friend WithEvents lblEndAddr As System.Windows.Forms.Label
    Friend WithEvents txtEndAddr As System.Windows.Forms.TextBox
    Friend WithEvents lblStartLine As System.Windows.Forms.Label
    Friend WithEvents txtStartLine As System.Windows.Forms.TextBox
    Friend WithEvents lblIncrement As System.Windows.Forms.Label
    Friend WithEvents txtIncrement As System.Windows.Forms.TextBox
    Friend WithEvents lblValsPerLine As System.Windows.Forms.Label
    Friend WithEvents txtValsPerLine As System.Windows.Forms.TextBox

End Class
