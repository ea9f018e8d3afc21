' PENDING: placeholder, to be completed
Public Class dlgScreenCalc
    Inherits System.Windows.Forms.Form

End Class
