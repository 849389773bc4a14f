''' <summary>
''' The continuous beam of caeEc110 (Construction): the statics of clsBeam_bas on a section given by
''' its dimensions (clsTvarsnittMatt, handed to clsMaterial by Data2For), with the program's own
''' loads (Load.ForceList: point loads, point moments, uniform and trapezoidal loads along the
''' beam), the snow pocket (Load.SnowLocal), the load types bro and travers, and the crane
''' positions (Travers).
''' </summary>
Public Class clsBeam
    Inherits clsBeam_bas

    Public Section As New clsTvarsnittMatt
    Public Travers As New clsTravers(Section)
    Public oTrnKrd As New clsTrnKrd
    ''' <summary>
    ''' The combinations and the load descriptions are the user's (dlgLastKomb, dlgLastKombText,
    ''' dlgLastnrText or the input file): they are kept while the load cases stay the same.
    ''' </summary>
    Public bEgnaKombinationer As Boolean
    Private m_bKombModifierad As Boolean
    Private m_eLasttyp As enumBeamLoadTypes

    Public Sub New(ByVal eSectionType As enumSectionType)
        MyBase.New(eSectionType)
        clsBeamLoad.Lasttyper = CType([Enum].GetValues(GetType(enumBeamLoadTypes)), enumBeamLoadTypes())
    End Sub

    ''' <summary>A new beam is calculated at once, so that the first drawing shows its loads.</summary>
    Public Overrides WriteOnly Property ElementTyp() As enumElement
        Set(ByVal value As enumElement)
            Initialize(value)
            CheckModifierad(True)
        End Set
    End Property

    ''' <summary>The drawing follows every check of the input.</summary>
    Public ReadOnly Property ReDrawGraphics() As Boolean
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property bUpplagsReaktioner() As Boolean
        Get
            Return StatikOk
        End Get
    End Property

    ''' <summary>The support reactions of every combination, tab-separated for the clipboard.</summary>
    Public ReadOnly Property UpplagsReaktioner() As String
        Get
            Dim sb As New Text.StringBuilder
            sb.AppendLine("Komb" & vbTab & "Knut" & vbTab & "x [m]" & vbTab & "Rz max [kN]" & vbTab & "Rz min [kN]")
            For iLkb As Integer = 1 To clsLoadCombFile.list.Count
                Dim Rmax(), Rmin() As Single
                Kombinera(iLkb, enumStorhet.eReaktion, Rmax, Rmin)
                For k As Integer = 0 To clsNodeFile.List.Count - 1
                    If clsNodeFile.List(k).Upplag Then
                        sb.AppendLine(iLkb & vbTab & (k + 1) & vbTab & clsNodeFile.List(k).x.ToString("0.00") & vbTab &
                                      Rmax(k).ToString("0.0") & vbTab & Rmin(k).ToString("0.0"))
                    End If
                Next
            Next
            Return sb.ToString()
        End Get
    End Property

    ''' <summary>Called by the dialogs that change combinations or load descriptions.</summary>
    Public Sub EgnaKombinationer()
        bEgnaKombinationer = True
        m_bKombModifierad = True
    End Sub

    Public Overrides Function Modifierad() As Boolean
        Dim b As Boolean = MyBase.Modifierad()
        b = Load.ForceList.Modifierad Or Load.SnowLocal.Modifierad() Or m_bKombModifierad Or b
        m_bKombModifierad = False
        ' Another load type has other load cases: its combinations are generated.
        If Load.BeamLoadTypes <> m_eLasttyp Then
            m_eLasttyp = Load.BeamLoadTypes
            bEgnaKombinationer = False
        End If
        Return b
    End Function

    Protected Overrides Sub Section_Data2For()
        Section.Data2For()
    End Sub

    Protected Overrides Function Section_Modifierad_SetIndataParam() As Boolean
        Return Section.Modifierad_SetIndataParam
    End Function

#Region "Laster"
    ''' <summary>
    ''' The load cases and combinations: those of clsBeam_bas for a roof or a floor (a snow pocket
    ''' adds its drift to the snow), for a bridge or a crane runway the self-weight and one variable
    ''' load; then the program's loads, each in the load case its LoadType.Typ names. Combinations
    ''' and descriptions the user gave are put back when the load cases are as many as before.
    ''' </summary>
    Protected Overrides Sub GenLaster()
        Dim gamlaFall As New List(Of clsLastfall)(Lastfall)
        Dim gamlaKomb As New List(Of clsLoadComb)(clsLoadCombFile.list)
        Select Case Load.BeamLoadTypes
            Case enumBeamLoadTypes.Bridge, enumBeamLoadTypes.Travers
                ' psi0 of crane loads 1.0 (SS-EN 1991-3 table A.1), of traffic (TS) 0.75 (SS-EN 1990 table A2.1).
                Dim psi0 As Single = If(Load.BeamLoadTypes = enumBeamLoadTypes.Travers, 1.0!, 0.75!)
                Lastfall.Clear()
                clsLoadCombFile.list.Clear()
                NyttLastfall("Egentyngd", False, 0, -1)
                NyttLastfall(If(Load.BeamLoadTypes = enumBeamLoadTypes.Travers, "Traverslast", "Trafiklast"), False, 0, -1)
                NyKombination(clsLoadComb.enumType.ULS, "Brott, ekv 6.10a", 1.35!, {1.5! * psi0})
                NyKombination(clsLoadComb.enumType.ULS, "Brott, ekv 6.10b", 1.2!, {1.5!})
                NyKombination(clsLoadComb.enumType.SLS, "Bruks, karakteristisk, ekv 6.14b", 1, {1})
                GenerateLoadComb = False
            Case Else
                MyBase.GenLaster()
                If Load.BeamLoadTypes = enumBeamLoadTypes.SnowLocal Then Snoficka(Lastfall(1))
        End Select
        For i As Integer = 0 To clsForceFile_bas.List.Count - 1
            Kraft(clsForceFile_bas.List(i), i)
        Next
        If bEgnaKombinationer Then
            If gamlaFall.Count = Lastfall.Count And gamlaKomb.Count = clsLoadCombFile.list.Count Then
                For i As Integer = 0 To Lastfall.Count - 1
                    Lastfall(i).Namn = gamlaFall(i).Namn
                    Lastfall(i).Fri = gamlaFall(i).Fri
                Next
                For r As Integer = 0 To gamlaKomb.Count - 1
                    clsLoadCombFile.list(r).desc = gamlaKomb(r).desc
                    clsLoadCombFile.list(r).LoadFaktors = gamlaKomb(r).LoadFaktors
                Next
            Else
                bEgnaKombinationer = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' One load of the list (place id) on the spans: a point load or moment at Start, a uniform
    ''' load over the whole beam, a trapezoidal load from Start over Utbredning (m along the beam).
    ''' </summary>
    Private Sub Kraft(ByVal force As clsForce, ByVal id As Integer)
        Dim lf As clsLastfall = Lastfall(Math.Max(0, Math.Min(CInt(force.LoadType.Typ), Lastfall.Count - 1)))
        Dim nod As List(Of clsNode) = clsNodeFile.List
        Dim xSlut As Single = nod(nod.Count - 1).x
        Select Case force.Typ
            Case clsForce_bas.enumForceType.Punktkraft, clsForce_bas.enumForceType.Punktmoment
                Dim x As Single = Math.Max(0, Math.Min(force.Start.num, xSlut))
                Dim f As Integer = 0
                For k As Integer = 1 To nod.Count - 2
                    If x >= nod(k).x Then f = k
                Next
                Dim eTyp As clsFaltLast.enumTyp = If(force.Typ = clsForce_bas.enumForceType.Punktkraft, clsFaltLast.enumTyp.ePunktkraft, clsFaltLast.enumTyp.ePunktmoment)
                lf.Laster.Add(New clsFaltLast(eTyp, f, x - nod(f).x, x - nod(f).x, force.Vanster.num, force.Vanster.num, id))
            Case clsForce_bas.enumForceType.Jamtutbredd
                LinjeLast(lf, 0, xSlut, force.Vanster.num, force.Vanster.num, id)
            Case clsForce_bas.enumForceType.Trapets
                LinjeLast(lf, force.Start.num, force.Start.num + force.Utbredning.num, force.Vanster.num, force.Hoger.num, id)
        End Select
    End Sub

    ''' <summary>A load from qa at x1 to qb at x2 (m along the beam), split on the spans it covers.</summary>
    Private Sub LinjeLast(ByVal lf As clsLastfall, ByVal x1 As Single, ByVal x2 As Single, ByVal qa As Single, ByVal qb As Single, ByVal id As Integer)
        Dim nod As List(Of clsNode) = clsNodeFile.List
        For f As Integer = 0 To nod.Count - 2
            Dim a As Single = Math.Max(x1, nod(f).x)
            Dim b As Single = Math.Min(x2, nod(f + 1).x)
            If b > a Then
                lf.Laster.Add(New clsFaltLast(clsFaltLast.enumTyp.eLinjelast, f, a - nod(f).x, b - nod(f).x,
                                              qa + (qb - qa) * (a - x1) / (x2 - x1), qa + (qb - qa) * (b - x1) / (x2 - x1), id))
            End If
        Next
    End Sub

    ''' <summary>
    ''' The snow pocket at an obstruction of height Hojd at Start (SS-EN 1991-1-3 6.2): above the
    ''' snow load µ1·sk the drift (µ2 - µ1)·Ce·sk, µ2 = γh/sk, falling to 0 over ls = 2h to the
    ''' right of it, and also to the left with Mothall; times the spacing of the beams.
    ''' </summary>
    Private Sub Snoficka(ByVal lf As clsLastfall)
        With Load.Roof.Snow
            Dim h As Single = Load.SnowLocal.Hojd.num
            Dim ls As Single = .ls(h)
            Dim q As Single = (.my_h(h) - .my1()) * .Ce.num * .Sk.num * Load.Roof.Delning.num
            Dim x As Single = Load.SnowLocal.Start.num
            LinjeLast(lf, x, x + ls, q, 0, -1)
            If Load.SnowLocal.Mothall.Value Then LinjeLast(lf, x - ls, x, 0, q, -1)
        End With
    End Sub
#End Region

#Region "Indata"
    Public Overrides Sub SetIndataParam()
        MyBase.SetIndataParam()
        Section.SetIndataParam()
        Travers.SetIndataParam()
        Load.ForceList.SetIndataParam()
        Load.SnowLocal.SetIndataParam()
        With cyraDex.InputParam
            .DeleteIndataParamItems(enumInPar.eLastkomb_rad_Text)
            .DeleteIndataParamItems(enumInPar.eLastkomb_rad_Kol_Fakt)
            .DeleteIndataParamItems(enumInPar.eLast_rad_Text)
            .DeleteIndataParamItems(enumInPar.eLast_rad_Bunden)
            ' Generated combinations follow the input; only the user's are stored.
            .SetIndataParamInteger(enumInPar.eLastkomb_Antal, If(bEgnaKombinationer, clsLoadCombFile.list.Count, 0), 0, 0)
            If Not bEgnaKombinationer Then Exit Sub
            For r As Integer = 0 To clsLoadCombFile.list.Count - 1
                .SetIndataParamText(enumInPar.eLastkomb_rad_Text, clsLoadCombFile.list(r).desc, r, 0)
                For Each fakt As KeyValuePair(Of clsLoadType.enumStandard, clsCombFakt) In clsLoadCombFile.list(r).LoadFaktors
                    .SetIndataParamSingle(enumInPar.eLastkomb_rad_Kol_Fakt, fakt.Value.num, r, fakt.Key)
                Next
            Next
            For i As Integer = 0 To Lastfall.Count - 1
                .SetIndataParamText(enumInPar.eLast_rad_Text, Lastfall(i).Namn, i, 0)
                .SetIndataParamText(enumInPar.eLast_rad_Bunden, If(Lastfall(i).Fri, "N", "J"), i, 0)
            Next
        End With
    End Sub

    Public Overrides Sub GetIndataParam()
        MyBase.GetIndataParam()
        Section.GetIndataParam()
        Travers.GetIndataParam()
        Load.ForceList.GetIndataParam()
        Load.SnowLocal.GetIndataParam()
        m_eLasttyp = Load.BeamLoadTypes
        bEgnaKombinationer = False
        With cyraDex.InputParam
            Dim n As Integer = .GetIndataParamInteger(enumInPar.eLastkomb_Antal, 0, 0)
            If n = 0 Then Exit Sub
            ' The user's combinations and descriptions; GenLaster puts them on the generated ones.
            clsLoadCombFile.list.Clear()
            For r As Integer = 0 To n - 1
                Dim komb As New clsLoadComb(clsLoadComb.enumType.ULS, .GetIndataParamText(enumInPar.eLastkomb_rad_Text, r, 0))
                For k As Integer = 0 To 49
                    If .GetOmIndataDefinierat(enumInPar.eLastkomb_rad_Kol_Fakt, r, k) Then komb.Add(CType(k, clsLoadType.enumStandard), .GetIndataParamSingle(enumInPar.eLastkomb_rad_Kol_Fakt, r, k))
                Next
                clsLoadCombFile.list.Add(komb)
            Next
            Lastfall.Clear()
            Do While .GetOmIndataDefinierat(enumInPar.eLast_rad_Text, Lastfall.Count, 0)
                Lastfall.Add(New clsLastfall With {.q = New Single() {}, .Namn = cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_rad_Text, Lastfall.Count, 0),
                                                   .Fri = cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_rad_Bunden, Lastfall.Count, 0) = "N"})
            Loop
            bEgnaKombinationer = True
        End With
    End Sub
#End Region
End Class

''' <summary>The loads of caeEc110 besides those of a roof or a floor.</summary>
Partial Public Class clsBeamLoad
    ''' <summary>The point, moment, uniform and trapezoidal loads of the toolbar and dlgKrafter.</summary>
    Public ForceList As New clsForceFile
    Public SnowLocal As New clsSnowLocal
End Class
