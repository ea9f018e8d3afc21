' Groups a validity flag, a count and a byte buffer.
Option Compare Text

Public Class chardata
    Public bValid As Boolean
    Public nCount As Byte
    ''' <summary>
    ''' Visual Basic bounds give 257 elements, indexes 0 through 256.
    ''' </summary>
    Public byData(256) As Byte
End Class
