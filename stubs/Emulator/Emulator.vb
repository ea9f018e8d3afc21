' Stand-in for the C64 emulator (VICE x64, CCS64) that Generate and Launch and Generate and Load
' start with cfgEmuPath and cfgEmuParams. It takes the arguments as the program passes them (the
' .prg last, e.g. "-autostart <temp dir>\auto.prg"), reads that .prg, prints its load address and
' length, appends the same to emulator.log beside the .prg, and exits.
Imports System
Imports System.IO

Module Emulator

    Function Main(ByVal szArgs() As String) As Integer
        If szArgs.Length = 0 OrElse Not File.Exists(szArgs(szArgs.Length - 1)) Then
            Console.Error.WriteLine("No .prg file given")
            Return 1
        End If

        Dim szFile As String = Path.GetFullPath(szArgs(szArgs.Length - 1))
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
