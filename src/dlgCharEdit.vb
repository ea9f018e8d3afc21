' PENDING: placeholder, to be completed
Public Class dlgCharEdit
    Inherits System.Windows.Forms.Form
    Public GenData As Boolean
    Public Sub New(ByVal oText As TextBox)
    End Sub
End Class
