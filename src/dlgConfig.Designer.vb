<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgConfig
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
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tpSettings = New System.Windows.Forms.TabPage()
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid()
        Me.tpConstants = New System.Windows.Forms.TabPage()
        Me.dgConstants = New System.Windows.Forms.DataGridView()
        Me.clmName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tpTools = New System.Windows.Forms.TabPage()
        Me.tpScreenCodes = New System.Windows.Forms.TabPage()
        Me.tpPBasic = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tpSettings.SuspendLayout()
        Me.tpConstants.SuspendLayout()
        CType(Me.dgConstants, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(318, 400)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 1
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
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpSettings)
        Me.TabControl1.Controls.Add(Me.tpConstants)
        Me.TabControl1.Controls.Add(Me.tpTools)
        Me.TabControl1.Controls.Add(Me.tpScreenCodes)
        Me.TabControl1.Controls.Add(Me.tpPBasic)
        Me.TabControl1.Location = New System.Drawing.Point(8, 8)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(456, 386)
        Me.TabControl1.TabIndex = 0
        '
        'tpSettings
        '
        Me.tpSettings.Controls.Add(Me.PropertyGrid1)
        Me.tpSettings.Name = "tpSettings"
        Me.tpSettings.Padding = New System.Windows.Forms.Padding(3)
        Me.tpSettings.TabIndex = 0
        Me.tpSettings.Text = "Settings"
        '
        'PropertyGrid1
        '
        Me.PropertyGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.TabIndex = 0
        Me.PropertyGrid1.ToolbarVisible = False
        '
        'tpConstants
        '
        Me.tpConstants.Controls.Add(Me.dgConstants)
        Me.tpConstants.Name = "tpConstants"
        Me.tpConstants.Padding = New System.Windows.Forms.Padding(3)
        Me.tpConstants.TabIndex = 1
        Me.tpConstants.Text = "Constants"
        '
        'dgConstants
        '
        Me.dgConstants.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmName, Me.clmValue})
        Me.dgConstants.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgConstants.Name = "dgConstants"
        Me.dgConstants.RowHeadersWidth = 24
        Me.dgConstants.TabIndex = 0
        '
        'clmName
        '
        Me.clmName.HeaderText = "Constant"
        Me.clmName.Name = "clmName"
        Me.clmName.Width = 200
        '
        'clmValue
        '
        Me.clmValue.HeaderText = "Value"
        Me.clmValue.Name = "clmValue"
        Me.clmValue.Width = 180
        '
        'tpTools
        '
        Me.tpTools.Name = "tpTools"
        Me.tpTools.TabIndex = 2
        Me.tpTools.Text = "User Tools"
        '
        'tpScreenCodes
        '
        Me.tpScreenCodes.Name = "tpScreenCodes"
        Me.tpScreenCodes.TabIndex = 3
        Me.tpScreenCodes.Text = "Screen Codes"
        '
        'tpPBasic
        '
        Me.tpPBasic.Name = "tpPBasic"
        Me.tpPBasic.TabIndex = 4
        Me.tpPBasic.Text = "pBASIC"
        '
        'dlgConfig
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(472, 438)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgConfig"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tpSettings.ResumeLayout(False)
        Me.tpConstants.ResumeLayout(False)
        CType(Me.dgConstants, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpSettings As System.Windows.Forms.TabPage
    Friend WithEvents PropertyGrid1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents tpConstants As System.Windows.Forms.TabPage
    Friend WithEvents dgConstants As System.Windows.Forms.DataGridView
    Friend WithEvents clmName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents tpTools As System.Windows.Forms.TabPage
    Friend WithEvents tpScreenCodes As System.Windows.Forms.TabPage
    Friend WithEvents tpPBasic As System.Windows.Forms.TabPage

End Class
