' PENDING: placeholder, to be completed
Public Class dlgExportBin
    Inherits System.Windows.Forms.Form
    Public FileName As String
    Public UseStartLine As Boolean
    Public StartLine As Integer
    Public UseGetThisManyBytes As Boolean
    Public GetThisManyBytes As Integer
    Public LoadAddress As Integer
End Class
