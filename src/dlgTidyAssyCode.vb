' PENDING: placeholder, to be completed
Public Class dlgTidyAssyCode
    Inherits System.Windows.Forms.Form
    Public ColumnWidth As Integer
    Public RemoveBlankLines As Boolean
    Public CaseOpts As Integer
End Class
