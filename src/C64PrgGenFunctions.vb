''' <summary>Functions shared by the editor windows.</summary>
Public Module C64PrgGenFunctions

    ''' <summary>The full path of the auto-run .prg in the temp folder, as CC64Prg.SaveBinary writes it.</summary>
    Public Function FormTempAutoDirectoryName(ByVal szTempDir As String, ByVal szFile As String) As String
        Return szTempDir & "\" & szFile
    End Function

End Module
