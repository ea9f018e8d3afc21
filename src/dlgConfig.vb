' PENDING: placeholder, to be completed
Public Class dlgConfig
    Inherits System.Windows.Forms.Form

End Class
