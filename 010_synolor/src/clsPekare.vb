''' <summary>
''' Holds two Int16 values, PekarePos and PekareNeg, and a Single Bas, each behind a plain get/set
''' property with no checks.
''' </summary>
Public Class clsPekare

    ''' <summary>
    ''' The backing fields stay zero until their properties are set.
    ''' </summary>
    Private m_PekarePos As Int16
    Private m_PekareNeg As Int16
    Private m_Bas As Single

    Public Property PekarePos() As Int16
        Get
            PekarePos = m_PekarePos
        End Get
        Set(ByVal Value As Int16)
            m_PekarePos = Value
        End Set
    End Property

    Public Property PekareNeg() As Int16
        Get
            PekareNeg = m_PekareNeg
        End Get
        Set(ByVal Value As Int16)
            m_PekareNeg = Value
        End Set
    End Property

    Public Property Bas() As Single
        Get
            Bas = m_Bas
        End Get
        Set(ByVal Value As Single)
            m_Bas = Value
        End Set
    End Property

End Class
