''' <summary>The owner of the file dialogs that CC64Prg shows.</summary>
Public Class frmTrace
    Inherits System.Windows.Forms.Form
End Class
