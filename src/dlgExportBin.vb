''' <summary>
''' The choices of the Export Binary job of the editor window (frmProgram's
''' ExportBinaryToolStripMenuItem_Click, which no menu item starts in this version).
''' </summary>
Public Class dlgExportBin
    Inherits System.Windows.Forms.Form
    Public FileName As String
    Public UseStartLine As Boolean
    Public StartLine As Integer
    Public UseGetThisManyBytes As Boolean
    Public GetThisManyBytes As Integer
    Public LoadAddress As Integer
End Class
