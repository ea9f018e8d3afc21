' PENDING: placeholder, to be completed
Public Class dlgGetSpriteData
    Inherits System.Windows.Forms.Form
    Public UseStartLine As Boolean
    Public StartLine As Integer
    Public UseStartSprite As Boolean
    Public StartSprite As Integer
    Public UseGetThisManySprites As Boolean
    Public GetThisManySprites As Integer
End Class
