' Holds 51 code-line slots, a description, line count and type (default 4).
Option Explicit On

Public Class CSnippet
    Public sCodeLine(50) As String
    Public sDescription As String = ""
    Public nLines As Integer = 0
    Public eType As Integer = 4
End Class
