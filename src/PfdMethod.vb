''' <summary>How a library call hands its parameters to the library's code.</summary>
Public Enum PfdMethod
    ''' <summary>The parameters are POKEd into the library's var block before the SYS.</summary>
    PRG_VAR_BLOCK = 0
End Enum
