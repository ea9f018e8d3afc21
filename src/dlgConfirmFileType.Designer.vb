<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgConfirmFileType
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbBASIC = New System.Windows.Forms.RadioButton()
        Me.rbPBASIC = New System.Windows.Forms.RadioButton()
        Me.rbAssy = New System.Windows.Forms.RadioButton()
        Me.rbLib = New System.Windows.Forms.RadioButton()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(78, 133)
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(160, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Open this file as a"
        '
        'rbBASIC
        '
        Me.rbBASIC.AutoSize = True
        Me.rbBASIC.Checked = True
        Me.rbBASIC.Location = New System.Drawing.Point(24, 32)
        Me.rbBASIC.Name = "rbBASIC"
        Me.rbBASIC.Size = New System.Drawing.Size(100, 17)
        Me.rbBASIC.TabIndex = 2
        Me.rbBASIC.TabStop = True
        Me.rbBASIC.Text = "BASIC Program"
        '
        'rbPBASIC
        '
        Me.rbPBASIC.AutoSize = True
        Me.rbPBASIC.Location = New System.Drawing.Point(24, 55)
        Me.rbPBASIC.Name = "rbPBASIC"
        Me.rbPBASIC.Size = New System.Drawing.Size(100, 17)
        Me.rbPBASIC.TabIndex = 3
        Me.rbPBASIC.Text = "pBASIC Program"
        '
        'rbAssy
        '
        Me.rbAssy.AutoSize = True
        Me.rbAssy.Location = New System.Drawing.Point(24, 78)
        Me.rbAssy.Name = "rbAssy"
        Me.rbAssy.Size = New System.Drawing.Size(100, 17)
        Me.rbAssy.TabIndex = 4
        Me.rbAssy.Text = "Assembler Program"
        '
        'rbLib
        '
        Me.rbLib.AutoSize = True
        Me.rbLib.Location = New System.Drawing.Point(24, 101)
        Me.rbLib.Name = "rbLib"
        Me.rbLib.Size = New System.Drawing.Size(100, 17)
        Me.rbLib.TabIndex = 5
        Me.rbLib.Text = "Library"
        '
        'dlgConfirmFileType
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(236, 174)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.rbBASIC)
        Me.Controls.Add(Me.rbPBASIC)
        Me.Controls.Add(Me.rbAssy)
        Me.Controls.Add(Me.rbLib)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgConfirmFileType"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Confirm File Type"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbBASIC As System.Windows.Forms.RadioButton
    Friend WithEvents rbPBASIC As System.Windows.Forms.RadioButton
    Friend WithEvents rbAssy As System.Windows.Forms.RadioButton
    Friend WithEvents rbLib As System.Windows.Forms.RadioButton

End Class
