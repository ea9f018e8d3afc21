''' <summary>A NAME = value line of assembler text, as the editor's tooltip looks values up.</summary>
Public Class cAsmVar

    Private m_szVar As String
    Private m_szValue As String

    Public Sub New(ByVal szVar As String, ByVal szValue As String)
        m_szVar = szVar
        m_szValue = szValue
    End Sub

    Public ReadOnly Property GetVarname() As String
        Get
            Return m_szVar
        End Get
    End Property

    Public ReadOnly Property GetValue() As String
        Get
            Return m_szValue
        End Get
    End Property

End Class
