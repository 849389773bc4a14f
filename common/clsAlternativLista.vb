''' <summary>
''' A list of alternatives of which one is chosen (Index). Items are added one by one through
''' AddItem, up to MaxAntal, or given at once to New. text is the chosen item, num its value as a
''' number; setting num chooses the item with that value.
''' </summary>
Public Class clsAlternativLista
    Private m_Items As New List(Of String)
    Private m_MaxAntal As Integer
    Private m_Index As Integer
    Private m_Modifierad As Boolean

    Public Sub New()
    End Sub
    Public Sub New(ByVal items() As String)
        Me.New(items, 0)
    End Sub
    Public Sub New(ByVal items() As String, ByVal index As Integer)
        m_Items.AddRange(items)
        m_MaxAntal = items.Length
        m_Index = index
    End Sub

    Public Property MaxAntal() As Integer
        Get
            Return m_MaxAntal
        End Get
        Set(value As Integer)
            m_MaxAntal = value
            m_Items.Clear()
            m_Index = 0
        End Set
    End Property

    Public WriteOnly Property AddItem() As String
        Set(value As String)
            If m_Items.Count < m_MaxAntal Then m_Items.Add(value)
        End Set
    End Property

    Public ReadOnly Property Antal() As Integer
        Get
            Return m_Items.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal i As Integer) As String
        Get
            Return m_Items(i)
        End Get
    End Property

    Public Property Index() As Integer
        Get
            Return m_Index
        End Get
        Set(value As Integer)
            If value >= 0 And value < m_Items.Count And value <> m_Index Then
                m_Index = value
                m_Modifierad = True
            End If
        End Set
    End Property

    ''' <summary>The chosen item; setting it chooses the item with that text.</summary>
    Public Property text() As String
        Get
            If m_Index < m_Items.Count Then Return m_Items(m_Index)
            Return ""
        End Get
        Set(value As String)
            Dim i As Integer = m_Items.IndexOf(value)
            If i >= 0 Then Index = i
        End Set
    End Property

    Public Property num() As Single
        Get
            Return Val(Replace(text, ",", "."))
        End Get
        Set(value As Single)
            For i As Integer = 0 To m_Items.Count - 1
                If Val(Replace(m_Items(i), ",", ".")) = value Then
                    Index = i
                    Exit For
                End If
            Next
        End Set
    End Property

    ''' <summary>Read-and-reset: True once after the choice has changed.</summary>
    Public Function Modifierad() As Boolean
        Modifierad = m_Modifierad
        m_Modifierad = False
    End Function
End Class
