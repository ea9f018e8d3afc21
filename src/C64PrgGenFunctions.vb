''' <summary>Functions shared by the editor windows.</summary>
Public Module C64PrgGenFunctions

    ''' <summary>
    ''' The full path of the auto-run .prg in the temp folder, the file CC64Prg.SaveBinary writes.
    ''' Path.Combine joins as the system does, so the path reaches the emulator whole where a "\"
    ''' in an argument would not be a separator.
    ''' </summary>
    Public Function FormTempAutoDirectoryName(ByVal szTempDir As String, ByVal szFile As String) As String
        Return System.IO.Path.Combine(szTempDir, szFile)
    End Function

End Module
