' PENDING: placeholder, to be completed
Public Class dlgNewD64Image
    Inherits System.Windows.Forms.Form

End Class
