' PENDING: placeholder, to be completed
Public Class CCharSet

End Class
