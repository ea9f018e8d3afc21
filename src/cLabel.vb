''' <summary>
''' Pairs a label name with an address and a resolved flag; the name and address are fixed at
''' construction, while the flag can be changed afterwards.
''' </summary>
Public Class cLabel

    Private m_szLabel As String
    Private m_nAddress As Integer
    Private m_bResolved As Boolean

    Public Property Resolved() As Boolean
        Get
            Return m_bResolved
        End Get
        Set(ByVal bResolved As Boolean)
            m_bResolved = bResolved
        End Set
    End Property

    Public ReadOnly Property GetLabel() As String
        Get
            Return m_szLabel
        End Get
    End Property

    Public ReadOnly Property GetAddress() As Integer
        Get
            Return m_nAddress
        End Get
    End Property

    Public Sub New(ByVal szLabel As String, ByVal nAddress As Integer)
        m_szLabel = szLabel
        m_nAddress = nAddress
        ' Every new label starts unresolved; only the Resolved setter can change that.
        m_bResolved = False
    End Sub

End Class
