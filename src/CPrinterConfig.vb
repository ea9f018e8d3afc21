' Holds a public flag for showing the filename, plus field n.
Option Explicit On

Public Class CPrinterConfig
    Public bShowFilename As Boolean
    Public n
End Class
