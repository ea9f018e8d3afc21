' PENDING: placeholder, to be completed
Public Class frmPzle
    Inherits System.Windows.Forms.Form

End Class
