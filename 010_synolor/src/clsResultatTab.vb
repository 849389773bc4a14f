''' <summary>
''' Stores, per section-force kind and load index, the factors and Pz used in a combination,
''' addressed through a cursor. Snittkraftstyp and LastNr select the current cell; Pz, Fakt,
''' FaktSLSQP, Last and Text read or write that cell, while pzLager and PzM2Ordningen use the kind
''' alone. Antal must be set before any per-load access to allocate the arrays.
''' </summary>
Public Class clsResultatTab

    Private m_Fakt(,) As Single
    Private m_FaktSLSQP(,) As Single

    Private m_Pz(,) As Single
    Private m_Snittkraftstyp As enumSnittkraftTyp
    Private m_LastNr As Int16
    Private m_eLast(,) As clsLoadType.enumStandard
    ''' <summary>
    ''' Per-kind values with four slots, allocated here and not affected by Antal.
    ''' </summary>
    Private m_PzLager(3) As Single
    Private m_PzM2Ordningen(3) As Single

    ''' <summary>
    ''' Allocates kinds 0 to 3 and loads 0 to Value, so Value 10 gives 11 load slots; setting it
    ''' again discards every stored per-load value.
    ''' </summary>
    Public WriteOnly Property Antal() As Int16
        Set(ByVal Value As Int16)
            ReDim m_Fakt(3, Value), m_FaktSLSQP(3, Value)
            ReDim m_Pz(3, Value), m_eLast(3, Value)
        End Set
    End Property

    Public WriteOnly Property LastNr() As Int16
        Set(ByVal Value As Int16)
            m_LastNr = Value
        End Set
    End Property

    Public WriteOnly Property Last As clsLoadType.enumStandard
        Set(value As clsLoadType.enumStandard)
            m_eLast(m_Snittkraftstyp, m_LastNr) = value
        End Set
    End Property


    Public WriteOnly Property Snittkraftstyp() As enumSnittkraftTyp
        Set(ByVal Value As enumSnittkraftTyp)
            m_Snittkraftstyp = Value
        End Set
    End Property

    Public Property Pz() As Single
        Get
            Pz = m_Pz(m_Snittkraftstyp, m_LastNr)
        End Get
        Set(ByVal Value As Single)
            m_Pz(m_Snittkraftstyp, m_LastNr) = Value
        End Set
    End Property

    ''' <summary>
    ''' Looks up the description of the load type stored in the current cell through Last; a cell
    ''' never given a Last holds the enum's default value.
    ''' </summary>
    Public ReadOnly Property Text() As String
        Get
            Text = clsLoadType_Base.Lista(m_eLast(m_Snittkraftstyp, m_LastNr)).Desc
        End Get
    End Property

    Public Property Fakt() As Single
        Get
            Fakt = CSng(m_Fakt(m_Snittkraftstyp, m_LastNr))
        End Get
        Set(ByVal Value As Single)
            m_Fakt(m_Snittkraftstyp, m_LastNr) = Value
        End Set
    End Property

    Public Property FaktSLSQP() As Single
        Get
            FaktSLSQP = CSng(m_FaktSLSQP(m_Snittkraftstyp, m_LastNr))
        End Get
        Set(ByVal Value As Single)
            m_FaktSLSQP(m_Snittkraftstyp, m_LastNr) = Value
        End Set
    End Property

    Public Property pzLager() As Single
        Get
            pzLager = m_PzLager(m_Snittkraftstyp)
        End Get
        Set(ByVal Value As Single)
            m_PzLager(m_Snittkraftstyp) = Value
        End Set
    End Property

    Public Property PzM2Ordningen() As Single
        Get
            PzM2Ordningen = m_PzM2Ordningen(m_Snittkraftstyp)
        End Get
        Set(ByVal Value As Single)
            m_PzM2Ordningen(m_Snittkraftstyp) = Value
        End Set
    End Property

End Class
