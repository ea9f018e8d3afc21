<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDisassembler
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
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lblStartAddr = New System.Windows.Forms.Label
        Me.txtStartAddr = New System.Windows.Forms.TextBox
        Me.lblEndAddr = New System.Windows.Forms.Label
        Me.txtEndAddr = New System.Windows.Forms.TextBox
        Me.btnDisassemble = New System.Windows.Forms.Button
        Me.txtDisassembly = New System.Windows.Forms.TextBox
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblStartAddr)
        Me.Panel1.Controls.Add(Me.txtStartAddr)
        Me.Panel1.Controls.Add(Me.lblEndAddr)
        Me.Panel1.Controls.Add(Me.txtEndAddr)
        Me.Panel1.Controls.Add(Me.btnDisassemble)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(480, 32)
        Me.Panel1.TabIndex = 0
        '
        'lblStartAddr
        '
        Me.lblStartAddr.AutoSize = True
        Me.lblStartAddr.Location = New System.Drawing.Point(8, 9)
        Me.lblStartAddr.Name = "lblStartAddr"
        Me.lblStartAddr.Text = "From"
        '
        'txtStartAddr
        '
        Me.txtStartAddr.Location = New System.Drawing.Point(48, 6)
        Me.txtStartAddr.Name = "txtStartAddr"
        Me.txtStartAddr.Size = New System.Drawing.Size(70, 20)
        Me.txtStartAddr.TabIndex = 0
        Me.txtStartAddr.Text = "$C000"
        '
        'lblEndAddr
        '
        Me.lblEndAddr.AutoSize = True
        Me.lblEndAddr.Location = New System.Drawing.Point(128, 9)
        Me.lblEndAddr.Name = "lblEndAddr"
        Me.lblEndAddr.Text = "To"
        '
        'txtEndAddr
        '
        Me.txtEndAddr.Location = New System.Drawing.Point(156, 6)
        Me.txtEndAddr.Name = "txtEndAddr"
        Me.txtEndAddr.Size = New System.Drawing.Size(70, 20)
        Me.txtEndAddr.TabIndex = 1
        Me.txtEndAddr.Text = "$C0FF"
        '
        'btnDisassemble
        '
        Me.btnDisassemble.Location = New System.Drawing.Point(236, 4)
        Me.btnDisassemble.Name = "btnDisassemble"
        Me.btnDisassemble.Size = New System.Drawing.Size(90, 23)
        Me.btnDisassemble.TabIndex = 2
        Me.btnDisassemble.Text = "Disassemble"
        '
        'txtDisassembly
        '
        Me.txtDisassembly.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtDisassembly.MaxLength = 0
        Me.txtDisassembly.Multiline = True
        Me.txtDisassembly.Name = "txtDisassembly"
        Me.txtDisassembly.ReadOnly = True
        Me.txtDisassembly.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDisassembly.TabIndex = 3
        Me.txtDisassembly.WordWrap = False
        '
        'frmDisassembler
        '
        Me.AcceptButton = Me.btnDisassemble
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 400)
        Me.Controls.Add(Me.txtDisassembly)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmDisassembler"
        Me.Text = "Disassembly"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblStartAddr As System.Windows.Forms.Label
    Friend WithEvents txtStartAddr As System.Windows.Forms.TextBox
    Friend WithEvents lblEndAddr As System.Windows.Forms.Label
    Friend WithEvents txtEndAddr As System.Windows.Forms.TextBox
    Friend WithEvents btnDisassemble As System.Windows.Forms.Button
    Friend WithEvents txtDisassembly As System.Windows.Forms.TextBox

End Class
