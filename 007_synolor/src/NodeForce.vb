''' <summary>
''' Holds point loads applied at frame nodes and keeps them in one shared list. It moves them to and
''' from a parameter store and a printed table, and turns them into per-node force vectors for the
''' frame. Each clsNodeForce row keeps a node number, a load type, a force-or-moment kind, a
''' direction and a magnitude in Vanster. GenKnutLast walks the shared list, assigns each load type
''' a Hled number recorded in NodeForceHled, and saves X, Y and M components through
''' clsFrame.KnutLast. clsRoofLoad groups roof own-weight, snow and wind inputs, exchanges them with
''' the same parameter store and offers ten preset roof weights.
''' </summary>
Public Class clsNodeForce
    Public Knut As New clsHelTal(0, 99, 1)
    Public Typer As New clsAlternativLista(New String() {"Punkt kraft", "Punkt moment"}, 0)
    Public LoadType As New clsLoadType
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

    ''' <summary>
    ''' Counts rows in the shared clsNodeForceFile.List, so every instance returns the same total
    ''' whichever row it is.
    ''' </summary>
    Public ReadOnly Property Antal() As Integer
        Get
            Return NodeForceFile.count
        End Get
    End Property
    Public ReadOnly Property AntalRiktningar() As Integer
        Get
            Return m_Riktning.Length
        End Get
    End Property
    ''' <summary>
    ''' Typ and Typ_base_1 both read and write Typer.Index. Typ is zero-based and Typ_base_1 is
    ''' one-based, so Typer index 1 reads as Typ_base_1 = 2.
    ''' </summary>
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
    ''' <summary>
    ''' List is Shared, so this instance sees every row added through any clsNodeForceFile.
    ''' </summary>
    Private NodeForceFile As New clsNodeForceFile
    Dim m_Kraft As Integer = -1
    ''' <summary>
    ''' Each character is the letter for one Riktn index, in enumRiktn order: E for deadweight (0),
    ''' Z for z (1), X for x (2).
    ''' </summary>
    Dim m_Riktning As String = "EZX"
    ''' <summary>
    ''' Maps between a direction letter and Riktn.Index. Setting "X" gives IndexOf = 2, which
    ''' matches enumRiktn.x, and a letter not in "EZX" gives -1.
    ''' </summary>
    Public Property Riktning() As String
        Get
            Return m_Riktning(Riktn.Index)
        End Get
        Set(ByVal Value As String)
            Riktn.Index = m_Riktning.IndexOf(Value)
        End Set
    End Property
    Public Function PunktMoment() As clsForce_bas.enumForceType
        Return (Typer.Index = 1)
    End Function
    ''' <summary>
    ''' The unit follows the type: kN for a point force and kNm for a moment. Any other Typ falls
    ''' through both cases and returns Nothing.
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
    ''' Builds a fresh clsForce on each read from type, magnitude, direction and load type; Knut and
    ''' Hoger are not copied.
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
    ''' Or, not OrElse, is used, so every field's Modifierad is evaluated even after one reports
    ''' True.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Return Knut.Modifierad Or Typer.Modifierad Or LoadType.Modifierad Or Riktn.Modifierad _
        Or Vanster.Modifierad Or Hoger.Modifierad
    End Function
End Class
''' <summary>
''' Operates on the Shared List and NodeForceHled, so all instances of this class work on the same
''' rows and the same Hled pairs.
''' </summary>
Public Class clsNodeForceFile

    Public Shared List As New Generic.List(Of clsNodeForce)

    ''' <summary>
    ''' Orders rows by ascending LoadType.Typ and, within one load type, by descending Typ, so
    ''' moments come before forces. The returned True carries no information.
    ''' </summary>
    Function Sort() As Object
        List.Sort(Function(a, b) If(Compare(a, b), -1, If(Compare(b, a), 1, 0)))
        Return True
    End Function
    ''' <summary>
    ''' Appends each load type number used by any row to the caller's list, once only. Numbers
    ''' already present, including ones the caller put there, are skipped.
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
    ''' <summary>
    ''' Add and Delete set the file-level flag, so the next Modifierad read reports True even when
    ''' no row changed its own fields.
    ''' </summary>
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
    ''' Takes a one-based row and returns node, load type and type one-based, while Riktn and Q pass
    ''' through unchanged. The three increments run even when Fetch returns False, so the caller's
    ''' own values come back raised by one.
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
    ''' Dispatches on the exact, case-sensitive command text. Any other command returns False and
    ''' leaves the arguments untouched.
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
    ''' Copies row RowNo into the ByRef arguments. The direction comes back as the Riktn index
    ''' converted to text, so x gives "2", not the letter. A row at or past the end returns False
    ''' with the arguments unchanged.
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
    ''' Builds a new row instead of editing the old one, so fields not passed here, such as Hoger,
    ''' return to their defaults on overwrite. Any RowNo at or past the end appends: row 10 on a
    ''' 3-row list lands at index 3. Modifierad is not set here.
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
    ''' <summary>
    ''' Returns True when a should sort before b: the lower LoadType.Typ comes first, and for equal
    ''' load types the higher Typ comes first. Sort calls it both ways and treats the pair as equal
    ''' when neither call returns True.
    ''' </summary>
    Private Function Compare(ByVal a As clsNodeForce, ByVal b As clsNodeForce) As Boolean
        If a.LoadType.Typ = b.LoadType.Typ Then
            Return a.Typ > b.Typ
        End If
        Return a.LoadType.Typ < b.LoadType.Typ

    End Function
    ''' <summary>
    ''' Holds pairs of a one-based load type and its Hled number, built by GenKnutLast; one load
    ''' type may appear more than once.
    ''' </summary>
    Public Shared NodeForceHled As New Generic.List(Of NodeForceListGen)
    ''' <summary>
    ''' NHLED is the highest Hled number handed out so far and is raised in place for each new one.
    ''' Free load types (FRI_base_1 true) get a new number for every row. Other load types try the
    ''' first number in NodeForceHled, then clsFrame.ForceFile.GetStangLastHled, and only then take
    ''' a new one. Example: NHLED = 4 and two rows of non-free load type 2 with no number yet. The
    ''' first row gets 5 and is recorded, and the second finds 5 through LastHled and records
    ''' nothing.
    ''' </summary>
    Sub GenKnutLast(ByRef NHLED As Integer)

        Dim pNodeForceListGen As NodeForceListGen
        ' Elements 1 to 3 carry X, Y and M, and element 0 stays 0.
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
            ' Records a pair each time the number did not come from NodeForceHled; HledLista later
            ' collects these pairs.
            If SkapaHledListSnurra Then
                If Hled = -1 Then
                    NHLED += 1
                    Hled = NHLED


                End If

                pNodeForceListGen.LoadType_base_1 = item.LoadType.Typ_base_1
                pNodeForceListGen.Hled = Hled
                NodeForceHled.Add(pNodeForceListGen)

            End If

            ' Reset per row so that a force in X never keeps a Y or M from the previous row.
            X = 0
            Y = 0
            M = 0
            Select Case item.Typ
                Case clsForce_bas.enumForceType.Punktkraft
                    ' Deadweight and z both fill the Y slot, so in the saved vector they differ
                    ' only by letter.
                    Select Case item.eRiktn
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
            ' Node numbers are stored zero-based and passed one-based here.
            clsFrame.KnutLast(item.Knut.num + 1, Hled, NodeForce, "SAVE")
        Next

    End Sub

    ''' <summary>
    ''' Returns the first Hled recorded for the one-based load type, or -1 when there is none.
    ''' </summary>
    Function LastHled(ByRef Nr As Integer) As Integer
        For Each item In NodeForceHled
            If item.LoadType_base_1 = Nr Then Return item.Hled
        Next
        LastHled = -1
        Exit Function
    End Function


    ''' <summary>
    ''' Clears lHled, then fills it with every Hled recorded for Nr in insertion order. A free load
    ''' type can give several.
    ''' </summary>
    Sub HledLista(ByRef Nr As Integer, ByRef lHled As Generic.List(Of Integer))
        lHled.Clear()
        For Each item In NodeForceHled
            If item.LoadType_base_1 = Nr Then
                lHled.Add(item.Hled)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Writes the row count first, then each field of row n under index n. GetIndataparam reads the
    ''' same keys back.
    ''' </summary>
    Sub SetIndataparam()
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
    ''' <summary>
    ''' Replaces the whole shared list. Rows whose stored node is -1 are skipped, so the list can
    ''' end up shorter than the stored count. Riktning is set from the stored letter, so the
    ''' direction depends on that text matching "EZX".
    ''' </summary>
    Sub GetIndataparam()
        List.Clear()
        Dim I As Integer
        For I = 0 To cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLast_Knut_Kraft_Antal, 0, 0) - 1
            If cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLast_Knut_Kraft_rad_Knut, I, 0) = -1 Then Continue For

            Dim NodeForce As New clsNodeForce
            With NodeForce
                .Knut.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLast_Knut_Kraft_rad_Knut, I, 0)
                .LoadType.Typ = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLast_Knut_Kraft_rad_Lastnr, I, 0)
                .Riktning = cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_Knut_Kraft_rad_Riktn, I, 0)
                .Typ = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLast_Knut_Kraft_rad_Typ, I, 0)
                .Vanster.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Knut_Kraft_rad_Storlek, I, 0)
            End With
            NodeForce.Modifierad()
            List.Add(NodeForce)
        Next
    End Sub
    ''' <summary>
    ''' Prints one table row per load, with load type, node and type shifted to one-based and the
    ''' direction shown as its letter. The heading block is added whenever
    ''' cyraDex.Doc.PrintHeading(1) returns True, which may happen more than once.
    ''' </summary>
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
    ''' Reading folds every row's flag into mModifierad, returns the result and then clears it. Row
    ''' flags are read afresh each time, so a changed row keeps reporting True. A change from Add,
    ''' Delete or UpdateSetIndataParam is reported once only.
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
    ''' Writes the list to the parameter store only when Modifierad reports a change, and that read
    ''' clears the file-level flag.
    ''' </summary>
    Function Modifierad_SetIndataParam() As Boolean
        If Modifierad Then
            SetIndataparam()
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Writes to the store unconditionally, then marks the file changed so the next Modifierad read
    ''' returns True.
    ''' </summary>
    Sub UpdateSetIndataParam()
        SetIndataparam()
        mModifierad = True
    End Sub

End Class
''' <summary>
''' Keeps roof load inputs: own weight, beam spacing, beam weights and length, roof type, snow,
''' local snow and wind, each with its own change flag.
''' </summary>
Public Class clsRoofLoad

    Private Sub Class_Initialize_Renamed()
        AutoBeamweight.Value = True
        SkapaListaEgenvikter()
    End Sub
    ''' <summary>
    ''' Turns automatic beam weight on and fills the ten preset roof weights before any other member
    ''' is used.
    ''' </summary>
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
    ''' Ten entries, indices 0 to 9, filled by SkapaListaEgenvikter. AntalEgenvikter returns this
    ''' size as a constant, so the two must change together.
    ''' </summary>
    Private ListaEgenvikter(9) As typeEgenvikter

    Public ReadOnly Property AntalEgenvikter() As Short
        Get
            Return 10
        End Get
    End Property


    ''' <summary>
    ''' Joins the description and the weight with two decimals; index 4 gives its text followed by "
    ''' 0.25". An index outside 0 to 9 throws.
    ''' </summary>
    Public Function ListaEgenvikt(ByVal i As Short) As String
        Return ListaEgenvikter(i).text & " " & ListaEgenvikter(i).Vikt.ToString("0.00")
    End Function

    Public Function GetEgenvikt(ByVal i As Short) As Single
        Return ListaEgenvikter(i).Vikt
    End Function

    ''' <summary>
    ''' When snow is switched off, roof-type snow generation and local snow are switched off too.
    ''' When snow is on, nothing changes.
    ''' </summary>
    Sub UpdateSnowSettings()
        With Me
            If .Snow.Finns.Value = False Then
                .Snow.GenLastTakTyp.Value = False
                .SnowLocal.Finns.Value = False
            End If
        End With
    End Sub
    ''' <summary>
    ''' Uses the same keys as GetIndataParam, with the four sub-objects writing their own values.
    ''' </summary>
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
    ''' <summary>
    ''' Or, not OrElse, checks every member, so none is skipped once one reports True.
    ''' </summary>
    Function Modifierad() As Boolean
        With Me
            Return .Snow.Modifierad Or .SnowLocal.Modifierad Or .Wind.Modifierad Or .Type.Modifierad Or .Delning.Modifierad Or .Egentyngd.Modifierad Or .Beamweight.Modifierad Or .BeamLength.Modifierad Or .Beamweightsec.Modifierad Or .AutoBeamweight.Modifierad
        End With
    End Function

    ''' <summary>
    ''' Saves only when something changed and returns whether anything did.
    ''' </summary>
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
