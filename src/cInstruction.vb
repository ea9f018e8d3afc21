''' <summary>
''' Holds one instruction-table entry, pairing a mnemonic with its opcode, addressing mode and
''' encoded byte length; all four are set by the constructor and exposed only through read-only
''' properties.
''' </summary>
Public Class cInstruction

    Private m_szMnemonic As String
    Private m_byAddrMode As Byte
    Private m_byOpCode As Byte
    Private m_byNumBytes As Byte

    Public ReadOnly Property GetMnemonic() As String
        Get
            Return m_szMnemonic
        End Get
    End Property

    Public ReadOnly Property GetAddrMode() As Byte
        Get
            Return m_byAddrMode
        End Get
    End Property

    Public ReadOnly Property GetOpCode() As Byte
        Get
            Return m_byOpCode
        End Get
    End Property

    Public ReadOnly Property GetNumBytes() As Byte
        Get
            Return m_byNumBytes
        End Get
    End Property

    Public Sub New(ByVal szInst As String, ByVal byOpCode As Byte, ByVal byNumBytes As Byte, ByVal nAddrMode As Integer)
        m_szMnemonic = szInst
        ' CByte throws OverflowException for a mode outside 0 to 255, so no truncated mode is
        ' stored.
        m_byAddrMode = CByte(nAddrMode)
        m_byOpCode = byOpCode
        m_byNumBytes = byNumBytes
    End Sub


End Class
