<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgScreenCalc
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.nudRow = New System.Windows.Forms.NumericUpDown()
        Me.nudColumn = New System.Windows.Forms.NumericUpDown()
        Me.lblScreenAddr = New System.Windows.Forms.Label()
        Me.lblColourAddr = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        CType(Me.nudRow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudColumn, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Row (0-24)"
        '
        'nudRow
        '
        Me.nudRow.Location = New System.Drawing.Point(120, 12)
        Me.nudRow.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.nudRow.Name = "nudRow"
        Me.nudRow.Size = New System.Drawing.Size(60, 20)
        Me.nudRow.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Column (0-39)"
        '
        'nudColumn
        '
        Me.nudColumn.Location = New System.Drawing.Point(120, 38)
        Me.nudColumn.Maximum = New Decimal(New Integer() {39, 0, 0, 0})
        Me.nudColumn.Name = "nudColumn"
        Me.nudColumn.Size = New System.Drawing.Size(60, 20)
        Me.nudColumn.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Screen memory"
        '
        'lblScreenAddr
        '
        Me.lblScreenAddr.AutoSize = True
        Me.lblScreenAddr.Location = New System.Drawing.Point(120, 70)
        Me.lblScreenAddr.Name = "lblScreenAddr"
        Me.lblScreenAddr.Size = New System.Drawing.Size(80, 13)
        Me.lblScreenAddr.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 92)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Colour memory"
        '
        'lblColourAddr
        '
        Me.lblColourAddr.AutoSize = True
        Me.lblColourAddr.Location = New System.Drawing.Point(120, 92)
        Me.lblColourAddr.Name = "lblColourAddr"
        Me.lblColourAddr.Size = New System.Drawing.Size(80, 13)
        Me.lblColourAddr.TabIndex = 7
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(133, 118)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(67, 23)
        Me.btnClose.TabIndex = 8
        Me.btnClose.Text = "Close"
        '
        'dlgScreenCalc
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(212, 153)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.nudRow)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.nudColumn)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblScreenAddr)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblColourAddr)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgScreenCalc"
        Me.ShowInTaskbar = False
        Me.Text = "Screen Calculator"
        CType(Me.nudRow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudColumn, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents nudRow As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudColumn As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblScreenAddr As System.Windows.Forms.Label
    Friend WithEvents lblColourAddr As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button

End Class
