' PENDING: placeholder, to be completed
Public Class dlgGetSpriteDataFromAssy
    Inherits System.Windows.Forms.Form
    Public UseStartLabel As Boolean
    Public StartLabel As String
    Public UseStartSprite As Boolean
    Public StartSprite As Integer
    Public UseGetThisManySprites As Boolean
    Public GetThisManySprites As Integer
End Class
