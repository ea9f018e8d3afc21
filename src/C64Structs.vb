''' <summary>
''' The value types of the program: BASIC keyword and screen code tables, SID voice registers and
''' named constants.
''' </summary>
Public Module C64Structs

    ''' <summary>A BASIC keyword, the placeholder it is hashed to and its token.</summary>
    Public Structure tToken
        Public sKeyword As String
        Public sHashToken As String
        Public nToken As Integer
    End Structure

    ''' <summary>A screen code name ({clear}, {down}...) and its code.</summary>
    Public Structure tScreenCode
        Public sScreenCode As String
        Public nCode As Integer
        Public nCount As Integer
    End Structure

    ''' <summary>A screen code found in a program line and how many times it repeats.</summary>
    Public Structure tPrgScreenCode
        Public nCode As Byte
        Public nCount As Integer
    End Structure

    ''' <summary>The registers and note of one SID voice.</summary>
    Public Structure tVoice
        Public byAD As Byte
        Public bySR As Byte
        Public byWaveform As Byte
        Public byPulseWidthHI As Byte
        Public byPulseWidthLO As Byte
        Public byFreqHi As Byte
        Public byFreqLo As Byte
        Public byOctave As Byte
        Public szNote As String
    End Structure

    ''' <summary>A named constant of the settings and its value.</summary>
    Public Structure tConstant
        Public sConstant As String
        Public sValue As String
    End Structure

End Module
