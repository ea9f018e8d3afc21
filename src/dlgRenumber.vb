' PENDING: placeholder, to be completed
Public Class dlgRenumber
    Inherits System.Windows.Forms.Form
    Public StartLine As Integer
    Public LineInc As Integer
End Class
