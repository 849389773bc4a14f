''' <summary>
''' A node (brytpunkt) of the continuous beam: its place x along the beam (m) and its support.
''' </summary>
Public Class clsNode
    ''' <summary>The supports a node can have, as the dialogs list them, and their enumNodeType.</summary>
    Public Shared ReadOnly UpplagTexter() As String = {"Stöd", "Fast inspänd", "Fri ände"}
    Public Shared ReadOnly UpplagTyper() As enumNodeType = {enumNodeType.eStod, enumNodeType.eFastinspänd, enumNodeType.eFriande}

    Public x As Single
    Private m_Typ As enumNodeType
    Private m_Modifierad As Boolean

    Public Sub New(ByVal x As Single, ByVal Typ As enumNodeType)
        Me.x = x
        m_Typ = Typ
    End Sub

    ''' <summary>
    ''' caeEc231's node: New(), then its place xkrd (m), its support as eTyp or cTyp, and the
    ''' stiffness of a rotational spring (eRotationsfjäder, kNm/rad); clsNodeFile.UpdateLists
    ''' takes x from xkrd.
    ''' </summary>
    Public xkrd As New clsFlyttal
    Public Styvhet As New clsFlyttal(0, 1.0E+12, "0")
    Public Sub New()
        m_Typ = enumNodeType.eStod
    End Sub
    Public Property eTyp() As enumNodeType
        Get
            Return Typ
        End Get
        Set(ByVal value As enumNodeType)
            Typ = value
        End Set
    End Property
    ''' <summary>The support as a letter: "I" fixed, "F" free end, "S" (any other) a support.</summary>
    Public Property cTyp() As String
        Get
            Return If(m_Typ = enumNodeType.eFastinspänd, "I", If(m_Typ = enumNodeType.eFriande, "F", "S"))
        End Get
        Set(ByVal value As String)
            Typ = If(value = "I", enumNodeType.eFastinspänd, If(value = "F", enumNodeType.eFriande, enumNodeType.eStod))
        End Set
    End Property

    Public Property Typ() As enumNodeType
        Get
            Return m_Typ
        End Get
        Set(ByVal value As enumNodeType)
            If value <> m_Typ Then
                m_Typ = value
                m_Modifierad = True
            End If
        End Set
    End Property

    ''' <summary>The place of Typ in UpplagTexter (0, Stöd, for a type not listed).</summary>
    Public Property UpplagIndex() As Integer
        Get
            Return Math.Max(0, Array.IndexOf(UpplagTyper, m_Typ))
        End Get
        Set(ByVal value As Integer)
            Typ = UpplagTyper(value)
        End Set
    End Property

    Public ReadOnly Property UpplagText() As String
        Get
            Return UpplagTexter(UpplagIndex)
        End Get
    End Property

    ''' <summary>Read-and-reset: True once after the support has changed.</summary>
    Public Property Modifierad() As Boolean
        Get
            Modifierad = m_Modifierad
            m_Modifierad = False
        End Get
        Set(ByVal value As Boolean)
            m_Modifierad = value
        End Set
    End Property

    ''' <summary>The deflection is held (every support but a free end).</summary>
    Public ReadOnly Property LasVertikalt() As Boolean
        Get
            Return m_Typ <> enumNodeType.eFriande
        End Get
    End Property
    ''' <summary>The node has a support (every type but a free end).</summary>
    Public ReadOnly Property Upplag() As Boolean
        Get
            Return LasVertikalt
        End Get
    End Property
    ''' <summary>The rotation is held (fixed end).</summary>
    Public ReadOnly Property LasRotation() As Boolean
        Get
            Return m_Typ = enumNodeType.eFastinspänd
        End Get
    End Property
End Class

''' <summary>
''' The nodes of the continuous beam from left to right (List, shared as the dialogs reach a node
''' by its number): the supports and, between them, the spans (fält).
''' </summary>
Public Class clsNodeFile
    Public Shared List As New List(Of clsNode)
    Private m_Modifierad As Boolean

    ''' <summary>Empties the list (caeEc231 builds it anew for each strip).</summary>
    Public Sub Init()
        List.Clear()
    End Sub

    ''' <summary>Orders caeEc231's nodes by xkrd and sets x from it.</summary>
    Public Sub UpdateLists()
        List.Sort(Function(a, b) a.xkrd.num.CompareTo(b.xkrd.num))
        For Each n As clsNode In List
            n.x = n.xkrd.num
        Next
    End Sub

    ''' <summary>A beam of one span of 4 m on two supports when there is none.</summary>
    Public Sub Initialize()
        If List.Count < 2 Then
            List.Clear()
            List.Add(New clsNode(0, enumNodeType.eStod))
            List.Add(New clsNode(4, enumNodeType.eStod))
            m_Modifierad = True
        End If
    End Sub

    ''' <summary>The number of spans.</summary>
    Public Function NoOfElement() As Integer
        Return Math.Max(0, List.Count - 1)
    End Function

    ''' <summary>The span lengths (m), from left to right.</summary>
    Public ReadOnly Property FaltLengder() As List(Of Single)
        Get
            Dim lengder As New List(Of Single)
            For i As Integer = 1 To List.Count - 1
                lengder.Add(List(i).x - List(i - 1).x)
            Next
            Return lengder
        End Get
    End Property

    ''' <summary>
    ''' New span lengths: the nodes are placed anew from x = 0; the supports of the nodes that
    ''' remain are kept, a new node at the end gets a support.
    ''' </summary>
    Public Sub SetFaltLengder(ByVal lengder As List(Of Single))
        Dim x As Single = 0
        For i As Integer = 0 To lengder.Count
            If i > 0 Then x += lengder(i - 1)
            If i < List.Count Then
                If List(i).x <> x Then m_Modifierad = True
                List(i).x = x
            Else
                List.Add(New clsNode(x, enumNodeType.eStod))
                m_Modifierad = True
            End If
        Next
        Do While List.Count > lengder.Count + 1
            List.RemoveAt(List.Count - 1)
            m_Modifierad = True
        Loop
    End Sub

    ''' <summary>Read-and-reset of the nodes' changes; set by the dialog that changed a node.</summary>
    Public Property Modifierad() As Boolean
        Get
            Dim b As Boolean = m_Modifierad
            For Each n As clsNode In List
                b = n.Modifierad Or b
            Next
            m_Modifierad = False
            Return b
        End Get
        Set(ByVal value As Boolean)
            m_Modifierad = value Or m_Modifierad
        End Set
    End Property

    Public Sub SetIndataParam()
        cyraDex.InputParam.DeleteIndataParamItems(enumInPar.eBalk_Brytpunkt_Idx_xKrd)
        cyraDex.InputParam.DeleteIndataParamItems(enumInPar.eBalk_Brytpunkt_Idx_typ)
        For i As Integer = 0 To List.Count - 1
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBalk_Brytpunkt_Idx_xKrd, List(i).x, i, 0)
            cyraDex.InputParam.SetIndataParamText(enumInPar.eBalk_Brytpunkt_Idx_typ, CInt(List(i).Typ).ToString(), i, 0)
        Next
    End Sub

    ''' <summary>The nodes of the input file, if it has two or more.</summary>
    Public Sub GetIndataParam()
        Dim nodes As New List(Of clsNode)
        Do While cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eBalk_Brytpunkt_Idx_xKrd, nodes.Count, 0)
            nodes.Add(New clsNode(cyraDex.InputParam.GetIndataParamSingle(enumInPar.eBalk_Brytpunkt_Idx_xKrd, nodes.Count, 0),
                                  CType(cyraDex.InputParam.GetIndataParamInteger(enumInPar.eBalk_Brytpunkt_Idx_typ, nodes.Count, 0), enumNodeType)))
        Loop
        If nodes.Count >= 2 Then
            List.Clear()
            List.AddRange(nodes)
            m_Modifierad = True
        End If
    End Sub
End Class
