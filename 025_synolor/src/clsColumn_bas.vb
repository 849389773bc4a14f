''' <summary>
''' One column of the hall (Pelare.Lista): its name id, its length (m), its distance (m) from the
''' windward gable (x = 0) and whether it stands at a bracing cross of its wall (Kryss). x and y
''' (m) place it in the plan.
''' </summary>
Public Structure typeColumn
    Dim id As String
    Dim Length As Single
    Dim distance As Single
    Dim Kryss As Boolean
    Dim x As Single
    Dim y As Single
End Structure

''' <summary>The roof slope of the hall: a choice of whole degrees 0 to 45 (Lista.num).</summary>
Public Class clsTaklutning
    Public Lista As New clsAlternativLista

    Public Sub New()
        Lista.MaxAntal = 46
        For i As Integer = 0 To 45
            Lista.AddItem = i.ToString
        Next
    End Sub
End Class

''' <summary>
''' The columns of a timber hall. The plan is Load.Stagn_Tak_bx (long sides, along x) by
''' Load.Stagn_Tak_by (gables, along y), in metres. The long sides have columns at the spacing
''' Delning_x, the gables at Delning_y (a shorter last bay where the spacing does not divide the
''' side). Langd_Langsida is the length of the columns of the long side; the gable columns reach
''' up to the roof: hall type A has a pitched roof with its ridge along the middle, B a mono-pitch
''' roof rising from y = 0 to y = by, D a pitched roof with inner columns at every second spacing
''' both ways. Langd is the length of the column checked, Euler its buckling case.
''' </summary>
Public Class clsColumn_bas
    ''' <summary>Buckling case: Lcr = 1.0, 0.8 or 2.1 times Langd (SetLcr).</summary>
    Public Euler As New clsAlternativLista(New String() {"Pendel", "Konsol stagad", "Konsol"}, 0)
    Public Langd As New clsFlyttal(0, 99.9, "#0.00")
    Public Langd_Langsida As New clsFlyttal(0, 99.9, "#0.00")
    Public Delning_x As New clsFlyttal(0.1, 99.9, "#0.00")
    Public Delning_y As New clsFlyttal(0.1, 99.9, "#0.00")
    Public Halltyp As New clsAlternativ
    Public Taklutning As New clsTaklutning
    Public bCornerColumn As Boolean
    Public Lista As New List(Of typeColumn)
    Public Load As New clsPelarLast

    Public Sub New()
        Halltyp.TillatnaTecken = "ABD"
        Halltyp.Value = "A"
    End Sub

    ''' <summary>The buckling lengths of the section from Euler and Langd (the program's own rule).</summary>
    Public Overridable Sub SetLcr()
    End Sub

    ''' <summary>Read-and-reset of the inputs that give the columns (True when one changed).</summary>
    Public Function MattModifierad() As Boolean
        Return Delning_x.Modifierad Or Delning_y.Modifierad Or Langd_Langsida.Modifierad Or Halltyp.Modifierad Or
               Taklutning.Lista.Modifierad Or Load.Stagn_Tak_bx.Modifierad Or Load.Stagn_Tak_by.Modifierad
    End Function

    ''' <summary>A new buckling case or column length gives new buckling lengths (SetLcr).</summary>
    Public Sub IndataModifierad()
        If Euler.Modifierad Or Langd.Modifierad Then SetLcr()
    End Sub

    ''' <summary>The positions 0, d, 2d, ... along a side of length l, l itself last.</summary>
    Private Shared Function Positioner(ByVal l As Single, ByVal d As Single) As List(Of Single)
        Dim p As New List(Of Single)
        Dim k As Integer = 0
        Do While k * d < l - 0.001
            p.Add(k * d)
            k += 1
        Loop
        p.Add(l)
        Return p
    End Function

    ''' <summary>The length of a column at y: the long side's length plus the rise of the roof.</summary>
    Private Function Hojd(ByVal y As Single) As Single
        Dim by As Single = Load.Stagn_Tak_by.num
        Dim tanA As Double = Math.Tan(Taklutning.Lista.num * Math.PI / 180)
        If Halltyp.Value = "B" Then Return CSng(Langd_Langsida.num + y * tanA)
        Return CSng(Langd_Langsida.num + Math.Min(y, by - y) * tanA)
    End Function

    Private Sub AddColumn(ByVal id As String, ByVal x As Single, ByVal y As Single, ByVal bKryss As Boolean)
        Dim c As typeColumn
        c.id = id
        c.x = x
        c.y = y
        c.Length = Hojd(y)
        c.distance = x
        c.Kryss = bKryss
        Lista.Add(c)
    End Sub

    ''' <summary>
    ''' The columns of the hall: long side y = 0 (L1...), long side y = by, the gables x = 0 and
    ''' x = bx between the corners (G1...), for hall type D the inner columns (I1...). A column
    ''' bounding the first or last bay of its wall stands at the wall's bracing cross. The
    ''' geometry is taken in (its change flags reset) and no column is chosen any more.
    ''' </summary>
    Public Sub GenColumns()
        Dim bx As Single = Load.Stagn_Tak_bx.num
        Dim by As Single = Load.Stagn_Tak_by.num
        Dim px As List(Of Single) = Positioner(bx, Delning_x.num)
        Dim py As List(Of Single) = Positioner(by, Delning_y.num)
        Dim n As Integer = 0

        MattModifierad()
        Lista.Clear()
        For Each y As Single In {0, by}
            For i As Integer = 0 To px.Count - 1
                n += 1
                AddColumn("L" & n, px(i), y, i <= 1 Or i >= px.Count - 2)
            Next
        Next
        n = 0
        For Each x As Single In {0, bx}
            For j As Integer = 1 To py.Count - 2
                n += 1
                AddColumn("G" & n, x, py(j), j = 1 Or j = py.Count - 2)
            Next
        Next
        If Halltyp.Value = "D" Then
            n = 0
            For Each x As Single In Positioner(bx, 2 * Delning_x.num)
                For Each y As Single In Positioner(by, 2 * Delning_y.num)
                    If x > 0 And x < bx And y > 0 And y < by Then
                        n += 1
                        AddColumn("I" & n, x, y, False)
                    End If
                Next
            Next
        End If
        cyraDex.Construction.PelarId = -1
    End Sub

    Public Overridable Sub SetIndataParam()
        With cyraDex.InputParam
            .SetIndataParamInteger(enumInPar.ePelare_euler, Euler.Index, 0, 0)
            .SetIndataParamSingle(enumInPar.ePelare_Langd, Langd.num, 0, 0)
            .SetIndataParamSingle(enumInPar.ePelare_Langd_Langsida, Langd_Langsida.num, 0, 0)
            .SetIndataParamSingle(enumInPar.ePelare_Delning_x, Delning_x.num, 0, 0)
            .SetIndataParamSingle(enumInPar.ePelare_Delning_y, Delning_y.num, 0, 0)
            .SetIndataParamText(enumInPar.ePelare_Halltyp, Halltyp.Value, 0, 0)
            .SetIndataParamInteger(enumInPar.ePelare_Taklutning, Taklutning.Lista.Index, 0, 0)
            .SetIndataParamSingle(enumInPar.ePelare_Stagn_Tak_bx, Load.Stagn_Tak_bx.num, 0, 0)
            .SetIndataParamSingle(enumInPar.ePelare_Stagn_Tak_by, Load.Stagn_Tak_by.num, 0, 0)
            .SetIndataParamText(enumInPar.ePelare_Bjalklagslaster, Load.Bjalklagslaster.ValueJN, 0, 0)
        End With
    End Sub

    Public Overridable Sub GetIndataParam()
        With cyraDex.InputParam
            Euler.Index = .GetIndataParamInteger(enumInPar.ePelare_euler, 0, 0)
            Langd.num = .GetIndataParamSingle(enumInPar.ePelare_Langd, 0, 0)
            Langd_Langsida.num = .GetIndataParamSingle(enumInPar.ePelare_Langd_Langsida, 0, 0)
            Delning_x.num = .GetIndataParamSingle(enumInPar.ePelare_Delning_x, 0, 0)
            Delning_y.num = .GetIndataParamSingle(enumInPar.ePelare_Delning_y, 0, 0)
            Halltyp.Value = .GetIndataParamText(enumInPar.ePelare_Halltyp, 0, 0)
            Taklutning.Lista.Index = .GetIndataParamInteger(enumInPar.ePelare_Taklutning, 0, 0)
            Load.Stagn_Tak_bx.num = .GetIndataParamSingle(enumInPar.ePelare_Stagn_Tak_bx, 0, 0)
            Load.Stagn_Tak_by.num = .GetIndataParamSingle(enumInPar.ePelare_Stagn_Tak_by, 0, 0)
            Load.Bjalklagslaster.ValueJN = .GetIndataParamText(enumInPar.ePelare_Bjalklagslaster, 0, 0)
        End With
    End Sub

    ''' <summary>
    ''' The section forces (load combinations) the column is checked for, with the utilisation in
    ''' compression and bending and in shear of each from the check (Section.Log).
    ''' </summary>
    Public Sub ReportComb()
        Dim NEd, NRd, kMy, MyEd, MyRd, kMz, MzEd, MzRd, UtnM, VEd, VRd, UtnV As Single
        Dim szFormel As String = Nothing
        With cyraDex.Doc
            .BeginTable(6)
            For i As Integer = 1 To cyraDex.Construction.SectionForce.Antal
                If .PrintHeading(1) Then
                    .AddRows(2)
                    .AddText("Lastkombinationer..........................................@")
                    .AddRows(1)
                    .AddText("  nr     NEd    MyEd    MzEd     VEd  Utngrd N/M  Utngrd V")
                    .AddText("          kN     kNm     kNm      kN")
                End If
                With cyraDex.Construction.SectionForce.items(i - 1)
                    cyraDex.Construction.Section.Log.Ec_Log_M(i, NEd, NRd, kMy, MyEd, MyRd, kMz, MzEd, MzRd, UtnM, szFormel, "LOAD")
                    cyraDex.Construction.Section.Log.Ec_Log_V(i, VEd, VRd, UtnV, szFormel, "LOAD")
                    cyraDex.Doc.AddWrite({"I4", "F8.1", "F8.1", "F8.1", "F8.1", "F12.2", "F10.2"},
                                         i, .NEd.num, .MyEd.num, .MzEd.num, .VEd.num, UtnM, UtnV)
                End With
            Next
            .EndTable()
        End With
    End Sub

    ''' <summary>
    ''' The columns of the hall for the wind: length, distance from the windward gable and whether
    ''' the column stands at a bracing cross; then the wind bracing of the wall.
    ''' </summary>
    Public Sub ReportWindLoads()
        With cyraDex.Doc
            .BeginTable(6)
            For Each c As typeColumn In Lista
                If .PrintHeading(1) Then
                    .AddRows(2)
                    .AddText("Pelare och vindstagning....................................@")
                    .AddRows(1)
                    .AddText("Pelare   Längd  Avstånd lovart  Vid kryss")
                    .AddText("            m          m")
                End If
                .AddWrite({"A", "T7", "F8.2", "F13.2", "T38", "A"}, c.id, c.Length, c.distance, If(c.Kryss, "J", "N"))
            Next
            .EndTable()
            .AddRows(1)
            .AddWrite({"A", "T56", "F6.2"}, "Stagningens höjd/bredd h/b............................ ", Load.Stagn_Vind_hb.num)
            .AddWrite({"A", "T56", "F6.2", "A"}, "Stagningens längd..................................... ", Load.Stagn_Vind_bxby.num, " m")
            .AddWrite({"A", "T56", "F6.2", "A"}, "Stagningens höjd...................................... ", Load.Stagn_Vind_bz.num, " m")
        End With
    End Sub
End Class
