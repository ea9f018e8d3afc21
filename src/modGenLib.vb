''' <summary>General helpers of the main window (FrmMain.3.vb imports it).</summary>
Public Module modGenLib
End Module
