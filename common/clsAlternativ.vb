''' <summary>
''' Ett val av en bokstav bland de tillåtna (TillatnaTecken, t.ex. "GSD"). Ett värde som inte är
''' ett av de tillåtna tecknen tas inte emot; det förra valet står kvar.
''' </summary>
Public Class clsAlternativ
    Private m_szValue As String = ""
    Private m_szTillatnaTecken As String = ""
    Private m_Modifierad As Boolean

    Public Property TillatnaTecken() As String
        Get
            Return m_szTillatnaTecken
        End Get
        Set(ByVal sz As String)
            m_szTillatnaTecken = sz
        End Set
    End Property

    Public Property Value() As String
        Get
            Return m_szValue
        End Get
        Set(ByVal sz As String)
            If Len(sz) = 1 AndAlso InStr(m_szTillatnaTecken, sz, CompareMethod.Binary) > 0 AndAlso sz <> m_szValue Then
                m_szValue = sz
                m_Modifierad = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' Läs och nollställ: True en gång efter att valet har ändrats.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Modifierad = m_Modifierad
        m_Modifierad = False
    End Function
End Class
