<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCfgProcBasic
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtStartAddress = New System.Windows.Forms.TextBox()
        Me.lblStartAddress = New System.Windows.Forms.Label()
        Me.chkAssembly = New System.Windows.Forms.RadioButton()
        Me.chkBASIC = New System.Windows.Forms.RadioButton()
        Me.chkDeleteTempFile = New System.Windows.Forms.CheckBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkDeleteTempFile)
        Me.GroupBox1.Controls.Add(Me.txtStartAddress)
        Me.GroupBox1.Controls.Add(Me.lblStartAddress)
        Me.GroupBox1.Controls.Add(Me.chkAssembly)
        Me.GroupBox1.Controls.Add(Me.chkBASIC)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(415, 324)
        Me.GroupBox1.TabIndex = 7
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Procedural BASIC"
        '
        'txtStartAddress
        '
        Me.txtStartAddress.Location = New System.Drawing.Point(137, 100)
        Me.txtStartAddress.Name = "txtStartAddress"
        Me.txtStartAddress.Size = New System.Drawing.Size(100, 20)
        Me.txtStartAddress.TabIndex = 3
        '
        'lblStartAddress
        '
        Me.lblStartAddress.AutoSize = True
        Me.lblStartAddress.Location = New System.Drawing.Point(56, 103)
        Me.lblStartAddress.Name = "lblStartAddress"
        Me.lblStartAddress.Size = New System.Drawing.Size(75, 13)
        Me.lblStartAddress.TabIndex = 2
        Me.lblStartAddress.Text = "Start address: "
        '
        'chkAssembly
        '
        Me.chkAssembly.AutoSize = True
        Me.chkAssembly.Location = New System.Drawing.Point(21, 67)
        Me.chkAssembly.Name = "chkAssembly"
        Me.chkAssembly.Size = New System.Drawing.Size(171, 17)
        Me.chkAssembly.TabIndex = 1
        Me.chkAssembly.TabStop = True
        Me.chkAssembly.Text = "Generate as Assembly program"
        Me.chkAssembly.UseVisualStyleBackColor = True
        '
        'chkBASIC
        '
        Me.chkBASIC.AutoSize = True
        Me.chkBASIC.Location = New System.Drawing.Point(21, 32)
        Me.chkBASIC.Name = "chkBASIC"
        Me.chkBASIC.Size = New System.Drawing.Size(158, 17)
        Me.chkBASIC.TabIndex = 0
        Me.chkBASIC.TabStop = True
        Me.chkBASIC.Text = "Generate as BASIC program"
        Me.chkBASIC.UseVisualStyleBackColor = True
        '
        'chkDeleteTempFile
        '
        Me.chkDeleteTempFile.AutoSize = True
        Me.chkDeleteTempFile.Location = New System.Drawing.Point(21, 138)
        Me.chkDeleteTempFile.Name = "chkDeleteTempFile"
        Me.chkDeleteTempFile.Size = New System.Drawing.Size(135, 17)
        Me.chkDeleteTempFile.TabIndex = 4
        Me.chkDeleteTempFile.Text = "Delete Temporary File?"
        Me.chkDeleteTempFile.UseVisualStyleBackColor = True
        '
        'frmCfgProcBasic
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(443, 350)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmCfgProcBasic"
        Me.Text = "frmProcBasic"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAssembly As System.Windows.Forms.RadioButton
    Friend WithEvents chkBASIC As System.Windows.Forms.RadioButton
    Friend WithEvents txtStartAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblStartAddress As System.Windows.Forms.Label
    Friend WithEvents chkDeleteTempFile As System.Windows.Forms.CheckBox
End Class
