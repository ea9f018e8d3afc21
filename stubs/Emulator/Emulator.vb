' Stand-in for the C64 emulator (VICE x64, CCS64) that Generate and Launch and Generate and Load
' start with cfgEmuPath and cfgEmuParams. It takes the arguments as the program passes them (the
' .prg last, e.g. "-autostart <temp dir>\auto.prg"), reads that .prg, prints its load address and
' length, appends the same to emulator.log beside the .prg, and exits.
Imports System
Imports System.IO

Module Emulator

    Function Main(ByVal szArgs() As String) As Integer
        ' The program joins the temp folder and the file name with "\"
        Dim szFile As String = If(szArgs.Length = 0, "", szArgs(szArgs.Length - 1).Replace("\"c, Path.DirectorySeparatorChar))
        If Not File.Exists(szFile) Then
            Console.Error.WriteLine("No .prg file: " & szFile)
            Return 1
        End If

        szFile = Path.GetFullPath(szFile)
        Dim byPrg() As Byte = File.ReadAllBytes(szFile)
        If byPrg.Length < 2 Then
            Console.Error.WriteLine(szFile & " is not a .prg file")
            Return 1
        End If

        Dim szReport As String = String.Format("{0}: load address ${1:X4}, length {2}",
                                               String.Join(" ", szArgs), byPrg(0) + byPrg(1) * 256, byPrg.Length - 2)
        Console.WriteLine(szReport)
        File.AppendAllText(Path.Combine(Path.GetDirectoryName(szFile), "emulator.log"), szReport & Environment.NewLine)
        Return 0
    End Function

End Module
