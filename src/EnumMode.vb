''' <summary>The kind of the active editor window, as FrmMain.ProgramMode holds it.</summary>
Public Enum EnumMode
    enumProgram = 1
End Enum
