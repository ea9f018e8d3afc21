' PENDING: placeholder, to be completed
Public Class dlgPalette
    Inherits System.Windows.Forms.Form
    Public SpriteColour As Integer
End Class
