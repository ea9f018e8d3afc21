' PENDING: placeholder, to be completed
Public Class dlgTidyCode
    Inherits System.Windows.Forms.Form
    Public RemoveBlankLines As Boolean
    Public InsertSpace As Boolean
    Public CaseOpts As Integer
End Class
