''' <summary>
''' Describes one strip position by its type, chosen from five list entries, and its Krd value. The
''' type can be read or set three ways: as a list index through Typ, as a one-letter code through
''' Id, or as an enumStrimla value through eId. All three share Typ.Index, so a change through one
''' shows in the others.
''' </summary>
Public Class clsStrimla
    Public Typ As New clsAlternativLista({"Inspänd", "Stöd", "Friände", "Pelare", "Vägg"})
    Public Krd As New clsFlyttal(0, 999.9, "##0.0")
    Property eStdPelare As enumStdPelare = enumStdPelare.eStdInnerpelare
    Property eInspanning As enumInspanning = enumInspanning.eLedadNertil
    Private Const m_AntalTyp As Int16 = 5
    ''' <summary>
    ''' Letter codes in the same order as the Typ entries, so code n pairs with entry n. Id and
    ''' Upplag depend on that order.
    ''' </summary>
    Private m_Typ() As String = New String(m_AntalTyp - 1) {"I", "S", "F", "P", "V"}

    '******************************************************************************
    '******************************************************************************
    Sub New()
        Modifierad()
    End Sub

    Property Id As String
        Get
            Return m_Typ(Typ.Index)
        End Get
        Set(value As String)
            ' Searches the five codes in order. For example, "P" sets index 3, while an unknown
            ' code such as "X" leaves Typ.Index unchanged.
            Dim index As Int16
            For index = 0 To m_AntalTyp - 1
                If m_Typ(index) = value Then
                    Typ.Index = index
                    Exit For
                End If
            Next
        End Set
    End Property
    Property eId As enumStrimla
        Get
            ' Casts the list position straight to enumStrimla, so the enum values must follow the
            ' order of the five entries.
            Return CType(Typ.Index, enumStrimla)
        End Get
        Set(value As enumStrimla)
            Typ.Index = value
        End Set
    End Property

    '******************************************************************************
    '******************************************************************************
    Function Upplag() As Boolean
        ' Only code "F" gives False. The other four types count as supports.
        Select Case m_Typ(Typ.Index)
            Case "F"
                Upplag = False
            Case Else
                Upplag = True
        End Select
    End Function

    '******************************************************************************
    '******************************************************************************
    Function Modifierad() As Boolean
        ' Or, not OrElse, so Modifierad is called on both members every time.
        Modifierad = Typ.Modifierad() Or Krd.Modifierad()
    End Function

    '******************************************************************************
    '******************************************************************************
    Shared Function Riktning(ByVal e As enumStrimleRiktning) As String
        If e = enumStrimleRiktning.Xriktning Then
            Return "X"
        Else
            Return "Y"
        End If
    End Function

End Class
