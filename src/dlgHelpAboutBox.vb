' PENDING: placeholder, to be completed
Public Class dlgHelpAboutBox
    Inherits System.Windows.Forms.Form

End Class
