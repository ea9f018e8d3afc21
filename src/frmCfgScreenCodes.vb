''' <summary>
''' Users cannot add, delete or sort rows; only the String column is editable.
''' </summary>
Public Class frmCfgScreenCodes

End Class
