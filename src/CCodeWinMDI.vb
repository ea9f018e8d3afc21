''' <summary>Helpers of the code windows (FrmMain.vb imports it).</summary>
Public Module CCodeWinMDI
End Module
