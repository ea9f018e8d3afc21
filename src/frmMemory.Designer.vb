<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMemory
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMemory))
        Me.txtMemory = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'txtMemory
        '
        Me.txtMemory.BackColor = System.Drawing.SystemColors.Window
        Me.txtMemory.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtMemory.Font = New System.Drawing.Font("Lucida Console", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemory.Location = New System.Drawing.Point(0, 0)
        Me.txtMemory.Multiline = True
        Me.txtMemory.Name = "txtMemory"
        Me.txtMemory.ReadOnly = True
        Me.txtMemory.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMemory.Size = New System.Drawing.Size(389, 266)
        Me.txtMemory.TabIndex = 0
        Me.txtMemory.WordWrap = False
        '
        'frmMemory
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 266)
        Me.Controls.Add(Me.txtMemory)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMemory"
        Me.Text = "Memory"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtMemory As System.Windows.Forms.TextBox
End Class
