''' <summary>
''' What the frame program reads of the load combinations besides 008's file: their descriptions,
''' whether a combination holds a free load type, and the ULS and SLS combination the diagrams show.
''' </summary>
Partial Public Class clsLoadCombFile
    Private Shared m_ULS_base_1 As Integer = 0
    Private Shared m_SLS_base_1 As Integer = 0

    ''' <summary>The description of every combination, in list order.</summary>
    Public Shared ReadOnly Property Desc() As List(Of String)
        Get
            Return list.ConvertAll(Function(L) L.desc)
        End Get
    End Property

    ''' <summary>True when combination iLKB_base_1 takes a free load type with a factor other than 0.</summary>
    Public Shared Function OMLKBFRI(ByVal iLKB_base_1 As Integer) As Boolean
        If iLKB_base_1 < 1 Or iLKB_base_1 > list.Count Then Return False
        For Each e As KeyValuePair(Of clsLoadType.enumStandard, clsCombFakt) In list(iLKB_base_1 - 1).LoadFaktors
            If clsLoadComb.NonZero(e.Value.num) AndAlso clsLoadType_Base.FRI_base_1(e.Key + 1) Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' The combination (one-based) the moment and shear diagrams show; the first ULS combination
    ''' until another ULS combination is chosen.
    ''' </summary>
    Public Shared Property ULS_base_1() As Integer
        Get
            If m_ULS_base_1 < 1 Or m_ULS_base_1 > list.Count Then m_ULS_base_1 = Forsta(True)
            Return m_ULS_base_1
        End Get
        Set(ByVal value As Integer)
            m_ULS_base_1 = value
        End Set
    End Property
    ''' <summary>The combination (one-based) the deflection diagram shows; the first SLS combination by default.</summary>
    Public Shared Property SLS_base_1() As Integer
        Get
            If m_SLS_base_1 < 1 Or m_SLS_base_1 > list.Count Then m_SLS_base_1 = Forsta(False)
            Return m_SLS_base_1
        End Get
        Set(ByVal value As Integer)
            m_SLS_base_1 = value
        End Set
    End Property
    Private Shared Function Forsta(ByVal bULS As Boolean) As Integer
        For i As Integer = 0 To list.Count - 1
            If If(bULS, list(i).ULS, list(i).SLS) Then Return i + 1
        Next
        Return Math.Min(1, list.Count)
    End Function

    ''' <summary>"nr desc" of the ULS combination shown, or "" when there is none.</summary>
    Public Shared Function ULS_Text() As String
        Return Text_base_1(ULS_base_1)
    End Function
    Public Shared Function SLS_Text() As String
        Return Text_base_1(SLS_base_1)
    End Function
    Friend Shared Function Text_base_1(ByVal i As Integer) As String
        If i < 1 Or i > list.Count Then Return ""
        Return i.ToString & " " & list(i - 1).desc
    End Function

    ''' <summary>The numbered list of the combinations that have any factor, with their descriptions.</summary>
    Public Shared Sub ReportDesc()
        With basCyraDex.cyraDex.Doc
            .AddRows(2)
            .BeginTable(5)
            .AddText("Lastkombinationer beskrivning.............................@")
            .AddRows(1)
            For i As Integer = 1 To list.Count
                If OMLKB(i) Then .AddWrite({"I4", "2X", "A"}, {i, list(i - 1).desc})
            Next
            .EndTable()
        End With
    End Sub
End Class
