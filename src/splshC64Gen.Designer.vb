<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class splshC64Gen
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblIe = New System.Windows.Forms.Label
        Me.lblProds = New System.Windows.Forms.Label
        Me.lblCreateInst = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblYears = New System.Windows.Forms.Label
        Me.lblUser = New System.Windows.Forms.Label
        Me.lblComment = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblIe
        '
        Me.lblIe.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold)
        Me.lblIe.Location = New System.Drawing.Point(12, 12)
        Me.lblIe.Size = New System.Drawing.Size(376, 36)
        Me.lblIe.Text = "C64 Program Generator"
        '
        'lblProds
        '
        Me.lblProds.Location = New System.Drawing.Point(12, 56)
        Me.lblProds.Size = New System.Drawing.Size(376, 20)
        Me.lblProds.Text = "BASIC, pBASIC, 6502 assembler and libraries for the Commodore 64"
        '
        'lblCreateInst
        '
        Me.lblCreateInst.Location = New System.Drawing.Point(12, 80)
        Me.lblCreateInst.Size = New System.Drawing.Size(376, 20)
        Me.lblCreateInst.Text = "Creates .prg, .p00 and .d64 files"
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(12, 110)
        Me.lblVersion.Size = New System.Drawing.Size(376, 20)
        '
        'lblYears
        '
        Me.lblYears.Location = New System.Drawing.Point(12, 134)
        Me.lblYears.Size = New System.Drawing.Size(376, 20)
        '
        'lblUser
        '
        Me.lblUser.Location = New System.Drawing.Point(12, 158)
        Me.lblUser.Size = New System.Drawing.Size(376, 20)
        '
        'lblComment
        '
        Me.lblComment.Location = New System.Drawing.Point(12, 182)
        Me.lblComment.Size = New System.Drawing.Size(376, 20)
        '
        'splshC64Gen
        '
        Me.ClientSize = New System.Drawing.Size(400, 214)
        Me.Controls.Add(Me.lblIe)
        Me.Controls.Add(Me.lblProds)
        Me.Controls.Add(Me.lblCreateInst)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.lblYears)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.lblComment)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "splshC64Gen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblIe As System.Windows.Forms.Label
    Friend WithEvents lblProds As System.Windows.Forms.Label
    Friend WithEvents lblCreateInst As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblYears As System.Windows.Forms.Label
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents lblComment As System.Windows.Forms.Label
End Class
