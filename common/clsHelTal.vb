''' <summary>
''' Ett heltal med gränser (inklusive), som clsFlyttal för flyttal. Ett värde utanför gränserna
''' eller en text som inte är ett tal tas inte emot: värdet står kvar och Validate avvisar texten.
''' </summary>
Public Class clsHelTal
    Private m_iTal As Integer
    Private m_iMinTal As Integer
    Private m_iMaxTal As Integer
    Private m_bValid As Boolean
    Private m_Modifierad As Boolean

    Public Sub New()
        m_iTal = 0
        m_iMinTal = -999
        m_iMaxTal = 999
        m_bValid = True
        m_Modifierad = False
    End Sub
    Public Sub New(ByVal minTal As Integer, ByVal maxTal As Integer, ByVal Tal As Integer)
        Me.New()
        m_iMinTal = minTal
        m_iMaxTal = maxTal
        m_iTal = Tal
    End Sub

    Public Property num() As Integer
        Get
            Return m_iTal
        End Get
        Set(ByVal Tal As Integer)
            settal(Tal)
        End Set
    End Property

    Public Property txt() As String
        Get
            Return m_iTal.ToString()
        End Get
        Set(ByVal value As String)
            If IsNumeric(value) Then
                settal(CDbl(value))
            ElseIf Len(RTrim(value)) = 0 Then
                settal(0)
            Else
                m_bValid = False
            End If
        End Set
    End Property

    Public Property MinTal() As Integer
        Get
            Return m_iMinTal
        End Get
        Set(ByVal value As Integer)
            m_iMinTal = value
        End Set
    End Property

    Public Property MaxTal() As Integer
        Get
            Return m_iMaxTal
        End Get
        Set(ByVal value As Integer)
            m_iMaxTal = value
        End Set
    End Property

    Private Sub settal(ByVal tal As Double)
        If tal >= m_iMinTal And tal <= m_iMaxTal Then
            If CInt(tal) <> m_iTal Then
                m_iTal = CInt(tal)
                m_Modifierad = True
            End If
            m_bValid = True
        Else
            m_bValid = False
        End If
    End Sub

    ''' <summary>
    ''' Läs och nollställ: True en gång efter att värdet har ändrats.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Modifierad = m_Modifierad
        m_Modifierad = False
    End Function

    ''' <summary>
    ''' Godtagen text ger talets text och Cancel False. Annars kommer texten tillbaka oförändrad,
    ''' Cancel blir True och, i ett Windows-program, visas gränserna i en MsgBox.
    ''' </summary>
    Public Function Validate(ByVal text As String, ByRef Cancel As Boolean) As String
        txt = text
        If m_bValid Then
            Cancel = False
            Return txt
        Else
            Cancel = True
            If clsfrm.bWindowsform Then
                If clsfrm.CurrentLanguage = enumLanguage.En Then
                    MsgBox("Number >" & m_iMinTal.ToString() & " and < " & m_iMaxTal.ToString(), MsgBoxStyle.OkOnly, "Wrong input")
                Else
                    MsgBox("Talet >" & m_iMinTal.ToString() & " och < " & m_iMaxTal.ToString(), MsgBoxStyle.OkOnly, "Indata fel")
                End If
            End If
            Return text
        End If
    End Function
End Class
