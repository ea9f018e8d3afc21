<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTools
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
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Button11 = New System.Windows.Forms.Button
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button13 = New System.Windows.Forms.Button
        Me.Button14 = New System.Windows.Forms.Button
        Me.Button15 = New System.Windows.Forms.Button
        Me.Button16 = New System.Windows.Forms.Button
        Me.Button17 = New System.Windows.Forms.Button
        Me.Button18 = New System.Windows.Forms.Button
        Me.Button19 = New System.Windows.Forms.Button
        Me.Button20 = New System.Windows.Forms.Button
        Me.Button21 = New System.Windows.Forms.Button
        Me.Button22 = New System.Windows.Forms.Button
        Me.Button23 = New System.Windows.Forms.Button
        Me.txtControlString = New System.Windows.Forms.TextBox
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button26 = New System.Windows.Forms.Button
        Me.Button27 = New System.Windows.Forms.Button
        Me.Button28 = New System.Windows.Forms.Button
        Me.Button29 = New System.Windows.Forms.Button
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.Button30 = New System.Windows.Forms.Button
        Me.Button31 = New System.Windows.Forms.Button
        Me.Button32 = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.dgScreenCodes = New System.Windows.Forms.DataGridView
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        CType(Me.dgScreenCodes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(12, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(51, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "home"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(12, 39)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(51, 23)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Red" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(12, 213)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(51, 23)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Yellow"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(12, 97)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(51, 23)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Blue"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(12, 126)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(51, 23)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "Black"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(12, 155)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(51, 23)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "White"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(128, 97)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(51, 23)
        Me.Button8.TabIndex = 7
        Me.Button8.Text = "Up"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.Location = New System.Drawing.Point(128, 126)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(51, 23)
        Me.Button9.TabIndex = 8
        Me.Button9.Text = "Down"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.Location = New System.Drawing.Point(128, 155)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(51, 23)
        Me.Button10.TabIndex = 9
        Me.Button10.Text = "Left"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.Location = New System.Drawing.Point(128, 184)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(51, 23)
        Me.Button11.TabIndex = 10
        Me.Button11.Text = "Right"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.Location = New System.Drawing.Point(12, 68)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(51, 23)
        Me.Button12.TabIndex = 11
        Me.Button12.Text = "Green"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.Location = New System.Drawing.Point(12, 184)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(51, 23)
        Me.Button13.TabIndex = 12
        Me.Button13.Text = "Orange"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.Location = New System.Drawing.Point(69, 213)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(51, 23)
        Me.Button14.TabIndex = 13
        Me.Button14.Text = "Brown"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.Location = New System.Drawing.Point(69, 39)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(51, 23)
        Me.Button15.TabIndex = 14
        Me.Button15.Text = "lt Red"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.Location = New System.Drawing.Point(69, 68)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(51, 23)
        Me.Button16.TabIndex = 15
        Me.Button16.Text = "lt Grn"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.Location = New System.Drawing.Point(69, 126)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(51, 23)
        Me.Button17.TabIndex = 16
        Me.Button17.Text = "Grey 1"
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.Location = New System.Drawing.Point(69, 155)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(51, 23)
        Me.Button18.TabIndex = 17
        Me.Button18.Text = "Grey 2"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(69, 184)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(51, 23)
        Me.Button19.TabIndex = 18
        Me.Button19.Text = "Grey 3"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(69, 242)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(51, 23)
        Me.Button20.TabIndex = 19
        Me.Button20.Text = "Purple"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(12, 242)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(51, 23)
        Me.Button21.TabIndex = 20
        Me.Button21.Text = "Cyan"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.Location = New System.Drawing.Point(128, 39)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(51, 23)
        Me.Button22.TabIndex = 21
        Me.Button22.Text = "Rvs On"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(128, 68)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(51, 23)
        Me.Button23.TabIndex = 22
        Me.Button23.Text = "Rvs Off"
        Me.Button23.UseVisualStyleBackColor = True
        '
        'txtControlString
        '
        Me.txtControlString.BackColor = System.Drawing.SystemColors.Window
        Me.txtControlString.Location = New System.Drawing.Point(6, 19)
        Me.txtControlString.Name = "txtControlString"
        Me.txtControlString.ReadOnly = True
        Me.txtControlString.Size = New System.Drawing.Size(274, 20)
        Me.txtControlString.TabIndex = 27
        '
        'Button7
        '
        Me.Button7.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button7.Location = New System.Drawing.Point(142, 356)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(75, 23)
        Me.Button7.TabIndex = 28
        Me.Button7.Text = "OK"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button26.Location = New System.Drawing.Point(223, 356)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(75, 23)
        Me.Button26.TabIndex = 29
        Me.Button26.Text = "Cancel"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.Location = New System.Drawing.Point(128, 242)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(51, 23)
        Me.Button27.TabIndex = 30
        Me.Button27.Text = "LCase"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.Location = New System.Drawing.Point(128, 213)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(51, 23)
        Me.Button28.TabIndex = 31
        Me.Button28.Text = "UCase"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.Location = New System.Drawing.Point(286, 17)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(75, 23)
        Me.Button29.TabIndex = 32
        Me.Button29.Text = "Delete last"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "C64PrgGen.chm")
        '
        'Button30
        '
        Me.Button30.Location = New System.Drawing.Point(69, 271)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(51, 23)
        Me.Button30.TabIndex = 33
        Me.Button30.Text = "Space"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.Location = New System.Drawing.Point(69, 97)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(51, 23)
        Me.Button31.TabIndex = 34
        Me.Button31.Text = "lt Blue"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.Location = New System.Drawing.Point(69, 12)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(110, 23)
        Me.Button32.TabIndex = 35
        Me.Button32.Text = "Clr/Home"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnHelp.Location = New System.Drawing.Point(304, 356)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(75, 23)
        Me.btnHelp.TabIndex = 36
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'dgScreenCodes
        '
        Me.dgScreenCodes.AllowUserToAddRows = False
        Me.dgScreenCodes.AllowUserToDeleteRows = False
        Me.dgScreenCodes.AllowUserToResizeColumns = False
        Me.dgScreenCodes.AllowUserToResizeRows = False
        Me.dgScreenCodes.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgScreenCodes.Location = New System.Drawing.Point(185, 12)
        Me.dgScreenCodes.Name = "dgScreenCodes"
        Me.dgScreenCodes.ReadOnly = True
        Me.dgScreenCodes.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgScreenCodes.Size = New System.Drawing.Size(194, 282)
        Me.dgScreenCodes.TabIndex = 37
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Button29)
        Me.GroupBox1.Controls.Add(Me.txtControlString)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 300)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(367, 50)
        Me.GroupBox1.TabIndex = 38
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Control String"
        '
        'frmTools
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(391, 386)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.dgScreenCodes)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.Button32)
        Me.Controls.Add(Me.Button31)
        Me.Controls.Add(Me.Button30)
        Me.Controls.Add(Me.Button28)
        Me.Controls.Add(Me.Button27)
        Me.Controls.Add(Me.Button26)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button23)
        Me.Controls.Add(Me.Button22)
        Me.Controls.Add(Me.Button21)
        Me.Controls.Add(Me.Button20)
        Me.Controls.Add(Me.Button19)
        Me.Controls.Add(Me.Button18)
        Me.Controls.Add(Me.Button17)
        Me.Controls.Add(Me.Button16)
        Me.Controls.Add(Me.Button15)
        Me.Controls.Add(Me.Button14)
        Me.Controls.Add(Me.Button13)
        Me.Controls.Add(Me.Button12)
        Me.Controls.Add(Me.Button11)
        Me.Controls.Add(Me.Button10)
        Me.Controls.Add(Me.Button9)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpProvider1.SetHelpKeyword(Me, "Screen Code Builder")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.KeywordIndex)
        Me.MaximizeBox = False
        Me.Name = "frmTools"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.Text = "Screen Codes"
        CType(Me.dgScreenCodes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button9 As System.Windows.Forms.Button
    Friend WithEvents Button10 As System.Windows.Forms.Button
    Friend WithEvents Button11 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button13 As System.Windows.Forms.Button
    Friend WithEvents Button14 As System.Windows.Forms.Button
    Friend WithEvents Button15 As System.Windows.Forms.Button
    Friend WithEvents Button16 As System.Windows.Forms.Button
    Friend WithEvents Button17 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
    Friend WithEvents Button22 As System.Windows.Forms.Button
    Friend WithEvents Button23 As System.Windows.Forms.Button
    Friend WithEvents txtControlString As System.Windows.Forms.TextBox
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button26 As System.Windows.Forms.Button
    Friend WithEvents Button27 As System.Windows.Forms.Button
    Friend WithEvents Button28 As System.Windows.Forms.Button
    Friend WithEvents Button29 As System.Windows.Forms.Button
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents Button30 As System.Windows.Forms.Button
    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button32 As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents dgScreenCodes As System.Windows.Forms.DataGridView
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
