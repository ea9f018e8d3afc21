' PENDING: placeholder, to be completed
Public Class dlgNewSnippet
    Inherits System.Windows.Forms.Form
    Public m_oSnippet As CSnippet
End Class
