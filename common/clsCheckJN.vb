''' <summary>
''' Ett ja/nej-val. I indatafilen och i utskrifter skrivs det "J" eller "N" (ValueJN, cValueJN),
''' i en kryssruta 1 eller 0 (lValue).
''' </summary>
Public Class clsCheckJN
    Private m_bValue As Boolean
    Private m_Modifierad As Boolean

    Public Sub New(Optional ByVal bValue As Boolean = False)
        m_bValue = bValue
        m_Modifierad = False
    End Sub

    Public Property Value() As Boolean
        Get
            Return m_bValue
        End Get
        Set(ByVal bValue As Boolean)
            If bValue <> m_bValue Then
                m_bValue = bValue
                m_Modifierad = True
            End If
        End Set
    End Property

    ''' <summary>"J" för ja, "N" för nej. Varje annan text ger nej.</summary>
    Public Property ValueJN() As String
        Get
            If m_bValue Then Return "J" Else Return "N"
        End Get
        Set(ByVal sz As String)
            Value = (sz = "J")
        End Set
    End Property

    Public ReadOnly Property cValueJN() As String
        Get
            Return ValueJN
        End Get
    End Property

    Public ReadOnly Property lValue() As Long
        Get
            If m_bValue Then Return 1 Else Return 0
        End Get
    End Property

    ''' <summary>
    ''' Läs och nollställ: True en gång efter att valet har ändrats.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Modifierad = m_Modifierad
        m_Modifierad = False
    End Function
End Class
