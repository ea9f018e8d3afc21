<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCfgScreenCodes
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
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.optMultRight = New System.Windows.Forms.RadioButton()
        Me.optMultLeft = New System.Windows.Forms.RadioButton()
        Me.GridCodes = New System.Windows.Forms.DataGridView()
        Me.clmCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmString = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.GridCodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.GridCodes)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(415, 324)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Screen Codes"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.optMultRight)
        Me.GroupBox2.Controls.Add(Me.optMultLeft)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 248)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(265, 70)
        Me.GroupBox2.TabIndex = 155
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Formatting"
        '
        'optMultRight
        '
        Me.optMultRight.AutoSize = True
        Me.optMultRight.Location = New System.Drawing.Point(10, 42)
        Me.optMultRight.Name = "optMultRight"
        Me.optMultRight.Size = New System.Drawing.Size(226, 17)
        Me.optMultRight.TabIndex = 1
        Me.optMultRight.TabStop = True
        Me.optMultRight.Text = "Multiplier after the Screen Code ({down*3})"
        Me.optMultRight.UseVisualStyleBackColor = True
        '
        'optMultLeft
        '
        Me.optMultLeft.AutoSize = True
        Me.optMultLeft.Location = New System.Drawing.Point(10, 19)
        Me.optMultLeft.Name = "optMultLeft"
        Me.optMultLeft.Size = New System.Drawing.Size(235, 17)
        Me.optMultLeft.TabIndex = 0
        Me.optMultLeft.TabStop = True
        Me.optMultLeft.Text = "Multiplier before the Screen Code ({3*down})"
        Me.optMultLeft.UseVisualStyleBackColor = True
        '
        'GridCodes
        '
        Me.GridCodes.AllowUserToAddRows = False
        Me.GridCodes.AllowUserToDeleteRows = False
        Me.GridCodes.AllowUserToResizeColumns = False
        Me.GridCodes.AllowUserToResizeRows = False
        Me.GridCodes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.GridCodes.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmCode, Me.clmString})
        Me.GridCodes.Location = New System.Drawing.Point(16, 19)
        Me.GridCodes.MultiSelect = False
        Me.GridCodes.Name = "GridCodes"
        Me.GridCodes.RowHeadersVisible = False
        Me.GridCodes.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.GridCodes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.GridCodes.Size = New System.Drawing.Size(265, 223)
        Me.GridCodes.TabIndex = 154
        '
        'clmCode
        '
        Me.clmCode.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmCode.HeaderText = "Screen Code"
        Me.clmCode.Name = "clmCode"
        Me.clmCode.ReadOnly = True
        Me.clmCode.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmCode.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'clmString
        '
        Me.clmString.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.clmString.HeaderText = "String"
        Me.clmString.Name = "clmString"
        Me.clmString.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.clmString.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'frmCfgScreenCodes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 346)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmCfgScreenCodes"
        Me.Text = "frmCfgScreenCodes"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.GridCodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents optMultRight As System.Windows.Forms.RadioButton
    Friend WithEvents optMultLeft As System.Windows.Forms.RadioButton
    Friend WithEvents GridCodes As System.Windows.Forms.DataGridView
    Friend WithEvents clmCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmString As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
