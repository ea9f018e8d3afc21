' PENDING: placeholder, to be completed
Public Class frmDisassembler
    Inherits System.Windows.Forms.Form
    Friend WithEvents txtDisassembly As New TextBox
End Class
