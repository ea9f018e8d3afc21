Partial Public Class SIDSettings

    ''' <summary>The bits of a SID voice's control register.</summary>
    Public Enum VoiceWaveform As Byte
        Noise = &H80
        Pulse = &H40
        Sawtooth = &H20
        Triangle = &H10
        Test = &H8
        Ring = &H4
        Sync = &H2
        Gate = &H1
    End Enum

End Class
