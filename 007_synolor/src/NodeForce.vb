Public MustInherit Class clsLoadType_Base
    Public mTyp As clsLoadType.enumStandard = clsLoadType.enumStandard.eDeadweight
    ''' <summary>
    ''' InitLista runs from the base constructor, before any field initialisers of the derived
    ''' class, so an override may only touch shared state such as Lista.
    ''' </summary>
    Public Sub New()
        Call InitLista()
    End Sub
    Public MustOverride ReadOnly Property Farg As enumFarg
    Protected MustOverride Sub InitLista()

    ''' <summary>
    ''' Shared by every load type object, and each new instance clears and refills it through
    ''' InitLista. Any names read by GetIndataParam are therefore replaced by the defaults once
    ''' another load type object is constructed.
    ''' </summary>
    Public Shared Lista As New Generic.Dictionary(Of Integer, clsLoadTypeRow)
    Public Shared Function Count() As Integer
        Return Lista.Count
    End Function

    Public Property Typ() As clsLoadType.enumStandard
        Get
            Return mTyp
        End Get
        Set(ByVal Value As clsLoadType.enumStandard)
            ' Returns early on an unchanged value so that Modifierad is only raised by a real
            ' change.
            If mTyp = Value Then Exit Property
            Modifierad = True
            mTyp = Value
        End Set
    End Property
    Public ReadOnly Property Text() As String
        Get
            ' Typ is used directly as the dictionary key, so every enumStandard value needs a row
            ' in InitLista or this throws KeyNotFoundException.
            Return Lista(Typ).Desc
        End Get
    End Property
    ''' <summary>
    ''' One-based view of Typ for reports and for FRI_base_1 and LastHled; eDeadweight (0) reads as
    ''' 1.
    ''' </summary>
    Public Property Typ_base_1() As Integer
        Get
            Return Typ + 1
        End Get
        Set(ByVal Value As Integer)
            Typ = Value - 1
        End Set
    End Property
    Public ReadOnly Property bEgenTyngd() As Boolean
        Get
            Return Typ = clsLoadType.enumStandard.eDeadweight
        End Get
    End Property
    ''' <summary>
    ''' Dark text on the light backgrounds (white, sand), white text on all others.
    ''' </summary>
    Public ReadOnly Property TextFarg() As enumFarg
        Get
            Select Case Farg
                Case enumFarg.eWhite, enumFarg.eSand
                    Return enumFarg.eBlack
                Case Else
                    Return enumFarg.eWhite
            End Select
        End Get
    End Property
    Public Property Fri() As Boolean
        Get
            Return Lista(Typ).fri
        End Get
        Set(ByVal Value As Boolean)
            mModifierad = Lista(Typ).Modifierad(Value)
        End Set
    End Property
    Public ReadOnly Property Beskrivning() As String
        Get
            Return Lista(Typ).Beskrivning
        End Get
    End Property
    ''' <summary>
    ''' Walks keys 0 to Count - 1, so the keys must run contiguously from 0. The setter needs Value
    ''' to hold at least Lista.Count entries.
    ''' </summary>
    Shared Property Description() As Generic.List(Of String)
        Get
            Dim lLista As New Generic.List(Of String)
            For n As Integer = 0 To Lista.Count - 1
                lLista.Add(Lista(n).Desc)
            Next n
            Return lLista
        End Get
        Set(Value As Generic.List(Of String))
            For n As Integer = 0 To Lista.Count - 1
                Lista(n).Desc = Value(n)
            Next n
        End Set
    End Property
    Public Sub SetIndataParam()

        For n As Integer = 0 To Lista.Count - 1
            cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_rad_Text, Lista(n).Desc, n, 0)
            ' Bound types are stored as "J" and free types as "N", one row per load type index n.
            If Lista(n).Bunden Then
                cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_rad_Bunden, "J", n, 0)
            Else
                cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_rad_Bunden, "N", n, 0)
            End If
        Next n

    End Sub

    Public Sub GetIndataParam()

        Dim n As Integer = 0
        ' The table is cleared only when row 0 is defined; input without rows keeps the current
        ' table. Reading stops at the first undefined index, so rows after a gap are ignored.
        If cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eLast_rad_Text, n, 0) Then
            Lista.Clear()
            Do While cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eLast_rad_Text, n, 0)
                Lista.Add(n, New clsLoadTypeRow(cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_rad_Text, n, 0),
                                                cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_rad_Bunden, n, 0)))
                n += 1
            Loop
        End If

    End Sub

    Private mModifierad As Boolean = False
    ''' <summary>
    ''' Reading returns the flag and resets it, so a second read returns False until the next
    ''' change.
    ''' </summary>
    Public Property Modifierad() As Boolean
        Get
            If mModifierad Then
                mModifierad = False
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal Value As Boolean)
            mModifierad = Value
        End Set
    End Property
    Shared Function FRI_base_0(ByVal typ As Integer) As Boolean
        If typ < Lista.Count - 1 Then
            Return Lista(typ).fri
        End If
        Return False
    End Function
    ''' <summary>
    ''' typ is one-based: FRI_base_1(1) reads Lista(0).
    ''' </summary>
    Shared Function FRI_base_1(ByVal typ As Integer) As Boolean
        If typ < Lista.Count Then Return Lista(typ - 1).fri
        Return False
    End Function
    Shared Function Text_base_1(ByVal typ As Integer) As Boolean
        If typ < Lista.Count Then Return Lista(typ - 1).Desc
        Return vbNullString
    End Function
    Shared Sub Report(List As List(Of Integer))

        Dim szHead As String = "Definition av laster......................................@"
        Dim szHead1 As String = Nothing

        cyraDex.Doc.BeginTable(5)

        ' List holds zero-based type indices. The number printed is item + 1, and FRI_base_1(item
        ' + 1) looks up Lista(item) again.
        For Each item In List
            If cyraDex.Doc.PrintHeading(1) Then
                cyraDex.Doc.AddRows(2)
                cyraDex.Doc.AddText(szHead)
                cyraDex.Doc.AddRows(1)
            End If


            If FRI_base_1(item + 1) Then
                cyraDex.Doc.AddWrite({"I2", "2X", "A", "T35", "A"}, {item + 1, Lista(item).Desc, "fri"})
            Else
                cyraDex.Doc.AddWrite({"I2", "2X", "A", "T35", "A"}, {item + 1, Lista(item).Desc, "bunden"})
            End If
        Next

        cyraDex.Doc.EndTable()

    End Sub

End Class

Public Class clsLoadType
    Inherits clsLoadType_Base

    ''' <summary>
    ''' The keys are the enumStandard values, and this order sets the row index that SetIndataParam
    ''' saves. A new enum member needs a row here.
    ''' </summary>
    Protected Overrides Sub InitLista()

        clsLoadType_Base.Lista.Clear()
        clsLoadType_Base.Lista.Add(enumStandard.eDeadweight, New clsLoadTypeRow("Egentyngd", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eInstallations, New clsLoadTypeRow("Installationer", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eOverheadCrane, New clsLoadTypeRow("Travers", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eFloorLoad, New clsLoadTypeRow("Nyttig last", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eSnowLoadLeft, New clsLoadTypeRow("Snölast vänster", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eSnowLoadRight, New clsLoadTypeRow("Snölast höger", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eSnowLoadLocalTakTyp, New clsLoadTypeRow("Snöficka taktyp", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eSnowLoadLocal, New clsLoadTypeRow("Snöficka", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eWindLoadLeft, New clsLoadTypeRow("Vindlast vänster", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eWindLoadRight, New clsLoadTypeRow("Vindlast höger", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eWindLoadLift, New clsLoadTypeRow("Vindlast sug", "J"))
        clsLoadType_Base.Lista.Add(enumStandard.eCombineLoad, New clsLoadTypeRow("Kombinerad", "J"))

    End Sub

    ''' <summary>
    ''' Only the left and right cases count; the two local snow cases do not.
    ''' </summary>
    Public ReadOnly Property bSnowLoad() As Boolean
        Get
            Return Typ = enumStandard.eSnowLoadLeft Or Typ = enumStandard.eSnowLoadRight
        End Get
    End Property

    ''' <summary>
    ''' These values are the keys into Lista and the load number saved per node force, so reordering
    ''' them changes the meaning of saved input.
    ''' </summary>
    Public Enum enumStandard
        eDeadweight = 0
        eInstallations
        eOverheadCrane
        eFloorLoad
        eSnowLoadLeft
        eSnowLoadRight
        eSnowLoadLocalTakTyp
        eSnowLoadLocal
        eWindLoadLeft
        eWindLoadRight
        eWindLoadLift
        eCombineLoad
    End Enum


    ''' <summary>
    ''' A value outside the enum matches no case and returns the default of enumFarg.
    ''' </summary>
    Public Overrides ReadOnly Property Farg() As enumFarg
        Get
            Select Case Typ
                Case enumStandard.eDeadweight   ' Egentyngd
                    Return enumFarg.eBlack
                Case enumStandard.eInstallations    ' Installationer
                    Return enumFarg.eBrown
                Case enumStandard.eOverheadCrane     ' Travers
                    Return enumFarg.eRed
                Case enumStandard.eFloorLoad    ' Nyttig last
                    Return enumFarg.eGrey
                Case enumStandard.eSnowLoadLeft, enumStandard.eSnowLoadRight, enumStandard.eSnowLoadLocalTakTyp, enumStandard.eSnowLoadLocal ' Snölast
                    Return enumFarg.eWhite
                Case enumStandard.eWindLoadLeft, enumStandard.eWindLoadRight  ' Vindlast
                    Return enumFarg.eGreen
                Case enumStandard.eWindLoadLift ' Vindlast Sug 
                    Return enumFarg.eBlue
                Case enumStandard.eCombineLoad   ' Kombinationslast
                    Return enumFarg.eSand
            End Select
        End Get
    End Property

End Class
Public Class clsNodeForce
    ''' <summary>
    ''' Stored zero-based; reports and clsFrame.KnutLast get Knut.num + 1.
    ''' </summary>
    Public Knut As New clsHelTal(0, 99, 1)
    Public Typer As New clsAlternativLista(New String() {"Punkt kraft", "Punkt moment"}, 0)
    Public LoadType As New clsLoadType
    ''' <summary>
    ''' The order matches enumRiktn and the letters "EZX": 0 gravity is 'E', 1 is 'Z', 2 is 'X'.
    ''' </summary>
    Public Riktn As New clsAlternativLista(New String() {"Gravitation", "Z-riktning", "X-riktning"}, 0)
    Public Vanster As New clsFlyttal(-9999.9, 9999.9, "###0.00")
    Public Hoger As New clsFlyttal(-9999.9, 9999.9, "###0.00")
    Public id As Integer
    Public Enum enumRiktn
        deadweight = 0
        z
        x
    End Enum
    Public DrawHeight As Single ' Används vid ritning

    Public ReadOnly Property Antal() As Integer
        Get
            ' NodeForceFile.List is shared, so this is the count of all node forces, not of this
            ' row.
            Return NodeForceFile.count
        End Get
    End Property
    Public ReadOnly Property AntalRiktningar() As Integer
        Get
            Return m_Riktning.Length
        End Get
    End Property
    Public Property Typ() As clsForce_bas.enumForceType
        Get
            Return Typer.Index
        End Get
        Set(ByVal Value As clsForce_bas.enumForceType)
            Typer.Index = Value
        End Set
    End Property
    Public Property Typ_base_1() As Integer
        Get
            Return Typer.Index + 1
        End Get
        Set(ByVal Value As Integer)
            Typer.Index = Value - 1
        End Set
    End Property
    Public Property eRiktn() As enumRiktn
        Get
            Return Riktn.Index
        End Get
        Set(ByVal Value As enumRiktn)
            Riktn.Index = Value
        End Set
    End Property
    Private NodeForceFile As New clsNodeForceFile
    Dim m_Kraft As Integer = -1
    Dim m_Riktning As String = "EZX"
    Public Property Riktning() As String
        Get
            Return m_Riktning(Riktn.Index)
        End Get
        Set(ByVal Value As String)
            ' IndexOf is case-sensitive and gives -1 for a letter not in "EZX".
            Riktn.Index = m_Riktning.IndexOf(Value)
        End Set
    End Property
    Public Function PunktMoment() As clsForce_bas.enumForceType
        Return (Typer.Index = 1)
    End Function
    ''' <summary>
    ''' Any Typ other than point force or point moment returns Nothing.
    ''' </summary>
    Public Function Beskrivning() As String
        Select Case Typ
            Case clsForce_bas.enumForceType.Punktkraft
                Return LoadType.Text & " " & Vanster.txt & " kN"
            Case clsForce_bas.enumForceType.Punktmoment
                Return LoadType.Text & " " & Vanster.txt & " kNm"
        End Select
    End Function
    ''' <summary>
    ''' A new clsForce is built on every read. Knut and Hoger are not copied.
    ''' </summary>
    Public ReadOnly Property pForce() As clsForce
        Get
            Dim pF As New clsForce
            pF.Typ = Typ
            pF.Vanster.num = Vanster.num
            pF.Riktn.Index = Riktn.Index
            pF.LoadType.Typ = LoadType.Typ
            Return pF
        End Get
    End Property

    ''' <summary>
    ''' Or evaluates every operand, so each member's Modifierad is read on every call, including the
    ''' read-and-reset of LoadType.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Return Knut.Modifierad Or Typer.Modifierad Or LoadType.Modifierad Or Riktn.Modifierad _
        Or Vanster.Modifierad Or Hoger.Modifierad
    End Function
End Class
Public Class clsNodeForceFile

    ''' <summary>
    ''' Shared, so every clsNodeForceFile instance works on the same list.
    ''' </summary>
    Public Shared List As New Generic.List(Of clsNodeForce)

    Function Sort() As Object
        List.Sort(AddressOf Compare)
        Return True
    End Function
    ''' <summary>
    ''' Appends each load type not already present, in list order. The caller's list is not cleared
    ''' first.
    ''' </summary>
    Sub LoadTypes(ByVal LoadTypeList As Generic.List(Of Integer))
        For Each item As clsNodeForce In List
            If LoadTypeList.Contains(item.LoadType.Typ) Then Continue For
            LoadTypeList.Add(item.LoadType.Typ)
        Next
    End Sub
    Function Init() As Object
        List.Clear()
        Return True
    End Function
    Sub Add(ByVal row As clsNodeForce)
        List.Add(row)
        Modifierad = True
    End Sub
    Sub Delete(ByVal row As Integer)
        List.RemoveAt(row)
        Modifierad = True
    End Sub
    Function count() As Integer
        Return List.Count
    End Function

    ''' <summary>
    ''' Converts to one-based form: Row 1 reads List(0), and a stored node 0 comes back as 1.
    ''' </summary>
    Function Load_base_1(ByRef Row As Integer, ByRef Node As Integer, ByRef Nr As Integer, _
    ByRef Typ As Integer, ByRef Riktn As String, ByRef Q As Single) As Boolean
        Dim bLoad As Boolean = Me.Fetch(Row - 1, Node, Nr, Typ, Riktn, Q)
        Node += 1
        Nr += 1
        Typ += 1
        Return bLoad
    End Function
    ''' <summary>
    ''' Any command other than "LOAD" or "SAVE" returns False.
    ''' </summary>
    Function DataAccess(ByRef Row As Integer, ByRef Node As Integer, ByRef Nr As Integer, _
    ByRef Type As Integer, ByRef Riktn As String, ByRef Q As Single, ByRef szComnd As String) As Boolean
        If szComnd = "LOAD" Then
            DataAccess = Fetch(Row, Node, Nr, Type, Riktn, Q)
        ElseIf szComnd = "SAVE" Then
            DataAccess = Save(Row, Node, Nr, Type, Riktn, Q)
        End If
        Exit Function
    End Function

    ''' <summary>
    ''' A RowNo past the end returns False and leaves the ByRef arguments as they were. Riktn
    ''' receives the direction index as digits such as "1", not the letter from Riktning.
    ''' </summary>
    Private Function Fetch(ByRef RowNo As Integer, ByRef Node As Integer, ByRef Nr As clsLoadType.enumStandard, _
    ByRef Type As clsForce_bas.enumForceType, ByRef Riktn As String, ByRef Q As Single) As Boolean
        If RowNo < List.Count Then
            With List(RowNo)
                Node = .Knut.num
                Nr = .LoadType.Typ
                Type = .Typ
                Riktn = .Riktn.Index
                Q = .Vanster.num
            End With
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Riktn is expected in the digit form that Fetch produces. A RowNo at or past the end appends
    ''' at the end rather than at that position.
    ''' </summary>
    Private Function Save(ByRef RowNo As Integer, ByRef Node As Integer, ByRef Nr As clsLoadType.enumStandard, _
    ByRef Type As clsForce_bas.enumForceType, ByRef Riktn As String, ByRef Q As Single) As Boolean
        Dim lLoad As New clsNodeForce
        With lLoad
            .Knut.num = Node
            .LoadType.Typ = Nr
            .Typ = Type
            .Riktn.Index = Riktn
            .Vanster.num = Q
        End With
        If RowNo < List.Count Then
            List(RowNo) = lLoad
        Else
            List.Add(lLoad)
        End If
        Return True
    End Function
    Private Function Compare(ByVal a As clsNodeForce, ByVal b As clsNodeForce) As Boolean
        If a.LoadType.Typ = b.LoadType.Typ Then
            Return a.Typ > b.Typ
        End If
        Return a.LoadType.Typ < b.LoadType.Typ

    End Function
    ''' <summary>
    ''' Pairs of one-based load type and load case number. GenKnutLast only appends to this list.
    ''' </summary>
    Public Shared NodeForceHled As New Generic.List(Of NodeForceListGen)
    ''' <summary>
    ''' NHLED is the running number of load cases and comes back raised by every case allocated
    ''' here. Each force of a free type gets a new case. A bound type reuses its first recorded
    ''' case, or else the bar load case from clsFrame.ForceFile, or else a new one. Example: with
    ''' NHLED = 3, two free forces and two forces of one bound type without bar loads get cases 4,
    ''' 5, 6, 6, and NHLED ends at 6.
    ''' </summary>
    Sub GenKnutLast(ByRef NHLED As Integer)

        Dim pNodeForceListGen As NodeForceListGen
        ' Index 0 is unused; 1 to 3 hold X, Y and M.
        Dim NodeForce(3) As Single
        Dim X As Single
        Dim Y As Single
        Dim M As Single
        Dim Hled As Integer
        Dim szComand = Nothing

        For Each item As clsNodeForce In List
            Dim SkapaHledListSnurra = False
            If clsLoadType_Base.FRI_base_1(item.LoadType.Typ_base_1) Then
                Hled = -1
                SkapaHledListSnurra = True
            Else
                Hled = LastHled(item.LoadType.Typ_base_1)
                If Hled = -1 Then
                    Hled = clsFrame.ForceFile.GetStangLastHled(item.LoadType.Typ_base_1)
                    SkapaHledListSnurra = True
                End If
            End If
            If SkapaHledListSnurra Then
                If Hled = -1 Then
                    NHLED += 1
                    Hled = NHLED


                End If

                pNodeForceListGen.LoadType_base_1 = item.LoadType.Typ_base_1
                pNodeForceListGen.Hled = Hled
                NodeForceHled.Add(pNodeForceListGen)

            End If

            X = 0
            Y = 0
            M = 0
            Select Case item.Typ
                Case clsForce_bas.enumForceType.Punktkraft
                    Select Case item.eRiktn
                        ' Gravity and Z both go into the Y slot, with the sign as entered.
                        Case clsNodeForce.enumRiktn.deadweight, clsNodeForce.enumRiktn.z
                            Y = item.Vanster.num
                        Case clsNodeForce.enumRiktn.x
                            X = item.Vanster.num
                    End Select
                Case clsForce_bas.enumForceType.Punktmoment
                    M = item.Vanster.num
            End Select

            NodeForce(1) = X
            NodeForce(2) = Y
            NodeForce(3) = M
            clsFrame.KnutLast(item.Knut.num + 1, Hled, NodeForce, "SAVE")
        Next

    End Sub

    ''' <summary>
    ''' Returns the first case recorded for the one-based type, or -1 when there is none.
    ''' </summary>
    Function LastHled(ByRef Nr As Integer) As Integer
        For Each item In NodeForceHled
            If item.LoadType_base_1 = Nr Then Return item.Hled
        Next
        LastHled = -1
        Exit Function
    End Function


    ''' <summary>
    ''' Free types can own several cases, so this collects all of them.
    ''' </summary>
    Sub HledLista(ByRef Nr As Integer, ByRef lHled As Generic.List(Of Integer))
        lHled.Clear()
        For Each item In NodeForceHled
            If item.LoadType_base_1 = Nr Then
                lHled.Add(item.Hled)
            End If
        Next
    End Sub
    Sub SetIndataparam()
        ' The count is written first; rows follow in list order, with the direction saved as its
        ' letter.
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eLast_Knut_Kraft_Antal, List.Count, 0, 0)
        Dim n As Integer = 0
        For Each item In List
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.eLast_Knut_Kraft_rad_Knut, item.Knut.num, n, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Knut_Kraft_rad_Storlek, item.Vanster.num, n, 0)
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.eLast_Knut_Kraft_rad_Lastnr, item.LoadType.Typ, n, 0)
            cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_Knut_Kraft_rad_Riktn, item.Riktning, n, 0)
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.eLast_Knut_Kraft_rad_Typ, item.Typ, n, 0)
            n += 1
        Next
    End Sub
    Sub GetIndataparam()
        List.Clear()
        Dim I As Integer
        For I = 0 To cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLast_Knut_Kraft_Antal, 0, 0) - 1
            ' Rows with node -1 are skipped, so the list can end up shorter than the saved count.
            If cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLast_Knut_Kraft_rad_Knut, I, 0) = -1 Then Continue For

            Dim NodeForce As New clsNodeForce
            With NodeForce
                .Knut.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLast_Knut_Kraft_rad_Knut, I, 0)
                .LoadType.Typ = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLast_Knut_Kraft_rad_Lastnr, I, 0)
                .Riktning = cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_Knut_Kraft_rad_Riktn, I, 0)
                .Typ = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLast_Knut_Kraft_rad_Typ, I, 0)
                .Vanster.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Knut_Kraft_rad_Storlek, I, 0)
            End With
            ' The result is discarded. The call consumes change flags raised by the assignments
            ' above, so a freshly loaded row does not count as modified.
            NodeForce.Modifierad()
            List.Add(NodeForce)
        Next
    End Sub
    Sub Report()

        Dim szHead() As String = {"Knut krafter..................................................@",
        "Punktkraft ( kN ).............1 Punktmoment ( kNm ) ..........2",
        "Last  Knut  Kraft......   Ordinata                             ",
        " nr    nr   typ  rikt                                         "}
        cyraDex.Doc.BeginTable(5)

        For Each NodeForce In List
            If cyraDex.Doc.PrintHeading(1) Then
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(szHead(0))
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(szHead(1))
                cyraDex.Doc.AddText(szHead(2))
                cyraDex.Doc.AddText(szHead(3))
            End If
            cyraDex.Doc.AddWrite({"I3", "I6", "I5", "4X", "A", "F15.2"},
            {NodeForce.LoadType.Typ_base_1, NodeForce.Knut.num + 1, NodeForce.Typ_base_1, NodeForce.Riktning, NodeForce.Vanster.num})
        Next

        cyraDex.Doc.EndTable()

    End Sub
    Private mModifierad As Boolean = False
    ''' <summary>
    ''' Every row is polled without an early exit, so all row flags are consumed. The combined flag
    ''' is then returned and reset.
    ''' </summary>
    Public Property Modifierad() As Boolean
        Get
            For Each item In List
                mModifierad = item.Modifierad Or mModifierad
            Next
            If mModifierad Then
                mModifierad = False
                Return True
            Else
                Return False
            End If
        End Get
        Set(ByVal Value As Boolean)
            mModifierad = Value
        End Set
    End Property

    ''' <summary>
    ''' Reading Modifierad consumes the flag, so a True result leads to exactly one write.
    ''' </summary>
    Function Modifierad_SetIndataParam() As Boolean
        If Modifierad Then
            SetIndataparam()
            Return True
        End If
        Return False
    End Function
    Sub UpdateSetIndataParam()
        SetIndataparam()
        ' Raised after writing so that the next read of Modifierad reports True.
        mModifierad = True
    End Sub

End Class
Public Class clsRoofLoad

    Private Sub Class_Initialize_Renamed()
        AutoBeamweight.Value = True
        SkapaListaEgenvikter()
    End Sub
    Sub New()
        Class_Initialize_Renamed()
    End Sub

    Public Snow As New clsSnowLoad
    Public SnowLocal As New clsSnowLocal
    Public Wind As New clsWindLoad
    Public Delning As New clsFlyttal(0, 99.9, "#0.00", 5)
    Public Egentyngd As New clsFlyttal(0, 99.9, "#0.00", 0.4)
    Public Beamweight As New clsFlyttal(0, 9.9, "#0.00", 0.4)
    Public BeamLength As New clsFlyttal(0, 99.9, "#0.0", 25)
    Public Beamweightsec As New clsFlyttal(0, 9.9, "#0.00", 0.6)
    Public AutoBeamweight As New clsCheckJN
    Public Type As New clsRoofType

    Structure typeEgenvikter
        Dim Vikt As Single
        Dim text As String
    End Structure
    ''' <summary>
    ''' Fixed at ten entries, 0 to 9, matching AntalEgenvikter. Any other index throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private ListaEgenvikter(9) As typeEgenvikter

    Public ReadOnly Property AntalEgenvikter() As Short
        Get
            Return 10
        End Get
    End Property


    Public Function ListaEgenvikt(ByVal i As Short) As String
        ' "0.00" uses the current culture, so under a Swedish culture entry 4 ends in "0,25".
        Return ListaEgenvikter(i).text & " " & ListaEgenvikter(i).Vikt.ToString("0.00")
    End Function

    Public Function GetEgenvikt(ByVal i As Short) As Single
        Return ListaEgenvikter(i).Vikt
    End Function

    ''' <summary>
    ''' Switching snow off also clears roof-type snow generation and local snow. Switching it on
    ''' again restores neither.
    ''' </summary>
    Sub UpdateSnowSettings()
        With Me
            If .Snow.Finns.Value = False Then
                .Snow.GenLastTakTyp.Value = False
                .SnowLocal.Finns.Value = False
            End If
        End With
    End Sub
    Sub SetIndataParam()
        With Me
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Egenvikt_Vikt_Tak, .Egentyngd.num, 0, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBalk_Delning_Tak, .Delning.num, 0, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Egenvikt_Balk, .Beamweight.num, 0, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBalk_lengd, .BeamLength.num, 0, 0)
            cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_Egenvikt_Balk_Auto, .AutoBeamweight.ValueJN, 0, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Egenvikt_Balk_sec, .Beamweightsec.num, 0, 0)
            .Type.SetIndataParam()
            .Snow.SetIndataParam()
            .SnowLocal.SetIndataParam()
            .Wind.SetIndataParam()
        End With
    End Sub
    Sub GetIndataParam()
        With Me
            .Egentyngd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Egenvikt_Vikt_Tak, 0, 0)
            .Delning.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eBalk_Delning_Tak, 0, 0)
            .Beamweight.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Egenvikt_Balk, 0, 0)
            .BeamLength.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eBalk_lengd, 0, 0)
            .AutoBeamweight.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_Egenvikt_Balk_Auto, 0, 0)
            .Beamweightsec.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Egenvikt_Balk_sec, 0, 0)
            .Type.GetIndataParam()
            .Snow.GetIndataParam()
            .SnowLocal.GetIndataParam()
            .Wind.GetIndataParam()
        End With
    End Sub
    Function Modifierad() As Boolean
        With Me
            Return .Snow.Modifierad Or .SnowLocal.Modifierad Or .Wind.Modifierad Or .Type.Modifierad Or .Delning.Modifierad Or .Egentyngd.Modifierad Or .Beamweight.Modifierad Or .AutoBeamweight.Modifierad
        End With
    End Function

    Function Modifierad_SetIndataParam() As Boolean
        Dim bModifierad As Boolean
        bModifierad = Modifierad()
        If bModifierad Then SetIndataParam()
        Return bModifierad
    End Function
    Public Function ListaEgenviktToolTipText() As String
        Return "Lista över egenvikter"
    End Function
    Public Function ListaOrterToolTipText() As String
        Return "Snözoner för Sveriges kommuner"
    End Function


    Private Sub SkapaListaEgenvikter()
        ListaEgenvikter(0).Vikt = 0.9
        ListaEgenvikter(0).text = "Tak med betongtakpannor med isolering och invändig beklädnad"
        ListaEgenvikter(1).Vikt = 0.85
        ListaEgenvikter(1).text = "Tak med träullsplattor"
        ListaEgenvikter(2).Vikt = 0.6
        ListaEgenvikter(2).text = "Tak med betongtakpannor utan isolering"
        ListaEgenvikter(3).Vikt = 0.5
        ListaEgenvikter(3).text = "Tak med takpannor av plåt med isolering och invändig beklädnad"
        ListaEgenvikter(4).Vikt = 0.25
        ListaEgenvikter(4).text = "Tak med takpannor av plåt utan isolering"
        ListaEgenvikter(5).Vikt = 0.45
        ListaEgenvikter(5).text = "Plåttak med isolering och papp"
        ListaEgenvikter(6).Vikt = 0.15
        ListaEgenvikter(6).text = "Plåttak utan isolering"
        ListaEgenvikter(7).Vikt = 0.5
        ListaEgenvikter(7).text = "Papptak med isolering och invändig beklädnad"
        ListaEgenvikter(8).Vikt = 0.25
        ListaEgenvikter(8).text = "Papptak utan isolering"
        ListaEgenvikter(9).Vikt = 0.15
        ListaEgenvikter(9).text = "Plasttak"
    End Sub
End Class
