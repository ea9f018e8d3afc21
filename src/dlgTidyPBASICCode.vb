' PENDING: placeholder, to be completed
Public Class dlgTidyPBASICCode
    Inherits System.Windows.Forms.Form
    Public IndentCode As Boolean
    Public ColumnWidth As Integer
    Public CaseOpts As Integer
End Class
