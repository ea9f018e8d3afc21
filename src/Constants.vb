''' <summary>
''' Shared constants of the program. The user32 members that the editor and memory windows call
''' live in a second part of this module (stubs/User32.vb).
''' </summary>
Partial Public Module Constants

    ''' <summary>The code snippet categories, in the order of dlgCodeSnippet's tree nodes.</summary>
    Public Enum SnippetTypes
        snpSprites = 0
        snpCharacters = 1
        snpHiRes = 2
        snpSound = 3
        snpMisc = 4
        snpMachineCode = 5
        snpTerm = 6
    End Enum

    ''' <summary>Win32 message that sets the tab stops of an edit control.</summary>
    Public Const EM_SETTABSTOPS As Integer = &HCB

End Module
