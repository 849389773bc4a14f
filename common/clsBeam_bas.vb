''' <summary>
''' Base of a beam program's Construction (clsBeam): the continuous beam with its spans and
''' supports (NodeList) and loads (Load), the load cases and combinations generated from them
''' (clsLoadCombFile), and the statics: the displacement method with one beam element per span,
''' giving moment, shear and deflection in 11 sections per span and the support reactions of each
''' load case. The section's E and I are those of section 1 of clsMaterial, which the program's
''' Section_Data2For writes there. Units kN, m; loads downward and sagging moments positive.
''' </summary>
Public Class clsBeam_bas
    Public Const AntalSnittPerFalt As Integer = 11

    Public Load As New clsBeamLoad
    Public NodeList As New clsNodeFile
    Public Calculate As New clsCalc
    Public Graphics As New clsGraphicsBeam
    Public SnittKrafter As clsSnittKrafter
    ''' <summary>The load cases and combinations are generated anew at the next Statik.</summary>
    Public GenerateLoadComb As Boolean = True

    Private m_ToolTipMsg As String = ""
    Private m_bStatikOk As Boolean

    ''' <summary>A load case: a load q (kN/m) on each span; a free one acts only where it is unfavourable.</summary>
    Public Class clsLastfall
        Public Namn As String
        Public Fri As Boolean
        Public q() As Single
        ''' <summary>Results in the sections (see SnittX) and at the nodes.</summary>
        Public M(), V(), w(), R(), MR() As Single
        ''' <summary>Loads on parts of the spans besides q (a program's point and partial loads).</summary>
        Public Laster As New List(Of clsFaltLast)
    End Class

    ''' <summary>
    ''' A load on a part of span Falt: a point force P = q1 (kN) or a point moment C = q1 (kNm,
    ''' clockwise) at a, or a load varying linearly from q1 at a to q2 at b (kN/m); a and b in m
    ''' from the span's left node, forces downward. Id is the load's place in the program's force
    ''' list (drawing, right click), -1 for a generated load.
    ''' </summary>
    Public Class clsFaltLast
        Public Enum enumTyp
            ePunktkraft
            ePunktmoment
            eLinjelast
        End Enum
        Public Typ As enumTyp
        Public Falt As Integer
        Public a, b, q1, q2 As Single
        Public Id As Integer = -1

        Public Sub New(ByVal Typ As enumTyp, ByVal Falt As Integer, ByVal a As Single, ByVal b As Single, ByVal q1 As Single, ByVal q2 As Single, Optional ByVal Id As Integer = -1)
            Me.Typ = Typ
            Me.Falt = Falt
            Me.a = a
            Me.b = b
            Me.q1 = q1
            Me.q2 = q2
            Me.Id = Id
        End Sub

        ''' <summary>
        ''' The part of the load at or left of x, by Macaulay's method from x = 0: k = 0 the shear, 1 the
        ''' moment (sagging positive), 2 and 3 EI times the rotation and the deflection (upward) of a
        ''' beam clamped at x = 0.
        ''' </summary>
        Public Function Bidrag(ByVal x As Double, ByVal k As Integer) As Double
            Select Case Typ
                Case enumTyp.ePunktkraft
                    Return -q1 * T(a, x, k)
                Case enumTyp.ePunktmoment
                    Return If(k = 0, 0, q1 * T(a, x, k - 1))
                Case Else
                    Dim s As Double = If(b > a, (q2 - q1) / (b - a), 0)
                    Return -(q1 * T(a, x, k + 1) + s * T(a, x, k + 2) - q2 * T(b, x, k + 1) - s * T(b, x, k + 2))
            End Select
        End Function

        ''' <summary>The Macaulay bracket over n factorial, &lt;x - c&gt;^n / n!.</summary>
        Private Shared Function T(ByVal c As Double, ByVal x As Double, ByVal n As Integer) As Double
            If x < c Then Return 0
            Dim fak As Double = 1
            For i As Integer = 2 To n
                fak *= i
            Next
            Return (x - c) ^ n / fak
        End Function

        ''' <summary>"P=.. kN x=.. m", "M=.. kNm x=.. m" or "q=../.. kN/m x=..-.. m", x along the beam from x0.</summary>
        Public Function Text(ByVal x0 As Single) As String
            Select Case Typ
                Case enumTyp.ePunktkraft : Return "P=" & q1.ToString("0.00") & " kN x=" & (x0 + a).ToString("0.00") & " m"
                Case enumTyp.ePunktmoment : Return "M=" & q1.ToString("0.00") & " kNm x=" & (x0 + a).ToString("0.00") & " m"
                Case Else : Return "q=" & q1.ToString("0.00") & "/" & q2.ToString("0.00") & " kN/m x=" & (x0 + a).ToString("0.00") & "-" & (x0 + b).ToString("0.00") & " m"
            End Select
        End Function
    End Class

    ''' <summary>
    ''' The end reactions {Vj, Mj, Vk, Mk} (up, counter-clockwise) of a span of length L clamped at
    ''' both ends under the loads laster, from EI v'(L) = 0 and EI v(L) = 0.
    ''' </summary>
    Private Shared Function Inspanning(ByVal laster As IEnumerable(Of clsFaltLast), ByVal L As Double) As Double()
        Dim Lv1, Lv2, Lm, Ls As Double
        For Each fl As clsFaltLast In laster
            Ls += fl.Bidrag(L, 0) : Lm += fl.Bidrag(L, 1) : Lv1 += fl.Bidrag(L, 2) : Lv2 += fl.Bidrag(L, 3)
        Next
        Dim Vj As Double = (12 * Lv2 - 6 * L * Lv1) / L ^ 3
        Dim Mj As Double = Vj * L / 2 + Lv1 / L
        Return {Vj, Mj, -(Vj + Ls), -Mj + Vj * L + Lm}
    End Function
    Public Lastfall As New List(Of clsLastfall)

    ''' <summary>
    ''' The sections x (m) and the moment M and shear V of the ULS combination and the deflection w
    ''' of the SLS combination that the diagrams show (clsLoadCombFile.ULS_base_1, SLS_base_1): the
    ''' largest values, and the smallest (Mmin, Vmin, wmin) where free loads make them differ.
    ''' </summary>
    Public Class clsSnittKrafter
        Private m_Beam As clsBeam_bas
        Public x(), M(), V(), w(), Mmin(), Vmin(), wmin() As Single
        Public Sub New(ByVal beam As clsBeam_bas)
            m_Beam = beam
            Update()
        End Sub
        ''' <summary>After the statics or after another combination is chosen.</summary>
        Public Sub Update()
            x = m_Beam.SnittX()
            m_Beam.Kombinera(clsLoadCombFile.ULS_base_1, enumStorhet.eMoment, M, Mmin)
            m_Beam.Kombinera(clsLoadCombFile.ULS_base_1, enumStorhet.eTvarkraft, V, Vmin)
            m_Beam.Kombinera(clsLoadCombFile.SLS_base_1, enumStorhet.eNedbojning, w, wmin)
        End Sub
    End Class

    Public Enum enumStorhet
        eMoment
        eTvarkraft
        eNedbojning
        eReaktion
    End Enum

    Public Sub New(ByVal eSectionType As enumSectionType)
        SnittKrafter = New clsSnittKrafter(Me)
    End Sub

#Region "Egenskaper"
    Public Overridable WriteOnly Property ElementTyp() As enumElement
        Set(ByVal value As enumElement)
            Initialize(value)
        End Set
    End Property

    Public Overridable ReadOnly Property BalkFargLiv() As enumFarg
        Get
            Return enumFarg.eGrey
        End Get
    End Property
    Public Overridable ReadOnly Property BalkFargFlans() As enumFarg
        Get
            Return enumFarg.eGrey
        End Get
    End Property
    Public Overridable ReadOnly Property Limtra() As Boolean
        Get
            Return False
        End Get
    End Property

    ''' <summary>The hint of the object under the mouse (MouseMove), for a status text.</summary>
    Public ReadOnly Property ToolTipMsg() As String
        Get
            Return m_ToolTipMsg
        End Get
    End Property

    ''' <summary>The statics has a result (the beam is not a mechanism).</summary>
    Public ReadOnly Property StatikOk() As Boolean
        Get
            Return m_bStatikOk
        End Get
    End Property
#End Region

#Region "Indata"
    ''' <summary>A beam of one span when none is given; the loads are generated at the next calculation.</summary>
    Public Sub Initialize(ByVal eElement As enumElement)
        NodeList.Initialize()
        GenerateLoadComb = True
    End Sub

    Public Overridable Function Modifierad() As Boolean
        Return Load.Modifierad() Or NodeList.Modifierad
    End Function

    Protected Overridable Sub Section_Data2For()
    End Sub

    Protected Overridable Function Section_Modifierad_SetIndataParam() As Boolean
        Return False
    End Function

    Public Overridable Sub SetIndataParam()
        Load.SetIndataParam()
        NodeList.SetIndataParam()
    End Sub

    Public Overridable Sub GetIndataParam()
        Load.GetIndataParam()
        NodeList.GetIndataParam()
        GenerateLoadComb = True
    End Sub

    ''' <summary>
    ''' When the input has changed (or bCalc): the section to clsMaterial, the statics and the
    ''' program's calculation (Calculate.Calc). True when it calculated.
    ''' </summary>
    Public Function CheckModifierad(ByVal bCalc As Boolean) As Boolean
        Dim bModifierad As Boolean = Modifierad()
        bModifierad = Section_Modifierad_SetIndataParam() Or bModifierad
        If Not (bModifierad Or bCalc) Then Return False
        Section_Data2For()
        If Statik() Then Calculate.Calc()
        Return True
    End Function
#End Region

#Region "Laster och lastkombinationer"
    ''' <summary>
    ''' The load cases of the beam type: self-weight on every span, for a roof snow and wind
    ''' suction, for a floor the bound imposed load on every span and the free part one case per
    ''' span; and the combinations of EKS (SS-EN 1990 eq 6.10a/b, 6.14b) with the final deflection
    ''' of SS-EN 1995-1-1 2.2.3 (G(1 + kdef) + Q(1 + psi2 kdef)). Safety class 3 (gamma d = 1.0).
    ''' </summary>
    Protected Overridable Sub GenLaster()
        Dim n As Integer = NodeList.NoOfElement()
        Lastfall.Clear()
        clsLoadCombFile.list.Clear()
        If Load.BeamLoadTypes = enumBeamLoadTypes.FloorBeam Then
            With Load.Floor
                NyttLastfall("Egentyngd", False, .Egentyngd.num * .Delning.num + .Beamweight.num, -1)
                NyttLastfall("Nyttig last, bunden", False, .NyttigBunden.num * .Delning.num, -1)
                For i As Integer = 0 To n - 1
                    NyttLastfall("Nyttig last, fri, fack " & (i + 1), True, .Nyttig.num * .Delning.num, i)
                Next
                Dim fQ = Function(f As Single) Enumerable.Repeat(f, Lastfall.Count - 1).ToArray()
                NyKombination(clsLoadComb.enumType.SLS_def, "Bruks, slutlig nedböjning", 1 + Load.kdef, fQ(1 + .psi2() * Load.kdef))
                NyKombination(clsLoadComb.enumType.SLS, "Bruks, karakteristisk, ekv 6.14b", 1, fQ(1))
                NyKombination(clsLoadComb.enumType.ULS, "Brott, ekv 6.10a", 1.35!, fQ(1.5! * .psi0()))
                NyKombination(clsLoadComb.enumType.ULS, "Brott, nyttig last huvudlast, ekv 6.10b", 1.2!, fQ(1.5!))
            End With
        Else
            With Load.Roof
                NyttLastfall("Egentyngd", False, .Egentyngd.num * .Delning.num + .Beamweight.num, -1)
                NyttLastfall("Snölast", False, If(.Snow.Finns.Value, .Snow.q() * .Delning.num, 0), -1)
                If .Wind.Finns.Value Then NyttLastfall("Vindlast, sug", False, .CpeSug() * .Wind.qp() * .Delning.num, -1)
                NyKombination(clsLoadComb.enumType.SLS_def, "Bruks, slutlig nedböjning", 1 + Load.kdef, {1 + .Snow.psi2() * Load.kdef})
                NyKombination(clsLoadComb.enumType.SLS, "Bruks, karakteristisk, ekv 6.14b", 1, {1})
                NyKombination(clsLoadComb.enumType.ULS, "Brott, ekv 6.10a", 1.35!, {1.5! * .Snow.psi0()})
                NyKombination(clsLoadComb.enumType.ULS, "Brott, snölast huvudlast, ekv 6.10b", 1.2!, {1.5!})
                ' Wind suction lifts the beam: the self-weight is favourable (gamma G,inf = 1.0).
                If .Wind.Finns.Value Then NyKombination(clsLoadComb.enumType.ULS, "Brott, vindlast huvudlast, ekv 6.10b", 1, {0, 1.5!})
            End With
        End If
        GenerateLoadComb = False
    End Sub

    ''' <summary>A load case of q (kN/m) on every span, or on span iFalt only (0-based).</summary>
    Protected Sub NyttLastfall(ByVal sNamn As String, ByVal bFri As Boolean, ByVal q As Single, ByVal iFalt As Integer)
        Dim lf As New clsLastfall With {.Namn = sNamn, .Fri = bFri}
        ReDim lf.q(NodeList.NoOfElement() - 1)
        For i As Integer = 0 To lf.q.Length - 1
            If iFalt < 0 Or i = iFalt Then lf.q(i) = q
        Next
        Lastfall.Add(lf)
    End Sub

    ''' <summary>A combination: fG times load case 0, fQ(i) times load case i + 1.</summary>
    Protected Sub NyKombination(ByVal e As clsLoadComb.enumType, ByVal sDesc As String, ByVal fG As Single, ByVal fQ() As Single)
        Dim comb As New clsLoadComb(e, sDesc)
        comb.Add(0, fG)
        For i As Integer = 0 To Math.Min(fQ.Length, Lastfall.Count - 1) - 1
            comb.Add(CType(i + 1, clsLoadType.enumStandard), fQ(i))
        Next
        clsLoadCombFile.list.Add(comb)
    End Sub

    ''' <summary>The factor of load case iLastfall in combination iLkb_base_1.</summary>
    Public Function Faktor(ByVal iLkb_base_1 As Integer, ByVal iLastfall As Integer) As Single
        Dim fakt As clsCombFakt = Nothing
        If clsLoadCombFile.list(iLkb_base_1 - 1).LoadFaktors.TryGetValue(CType(iLastfall, clsLoadType.enumStandard), fakt) Then Return fakt.num
        Return 0
    End Function
#End Region

#Region "Statik"
    ''' <summary>
    ''' The statics of every load case. False (and a message) when the supports do not hold the
    ''' beam, or the section has no stiffness.
    ''' </summary>
    Public Function Statik() As Boolean
        Dim Em, Gm, Iy, Ar As Single
        m_bStatikOk = False
        ' The loads and combinations follow every change (of the loads, the spans, kdef, psi).
        GenLaster()
        SnittKrafter.Update()
        If Not clsMaterial.CalcIyArea(1, Em, Gm, Iy, Ar) OrElse Em * Iy <= 0 Then Return Felmeddelande("Tvärsnittet saknar styvhet.")
        Dim EI As Double = CDbl(Em) * Iy
        Dim nod As List(Of clsNode) = clsNodeFile.List
        Dim nF As Integer = nod.Count - 1
        Dim nDof As Integer = 2 * nod.Count
        ' The free degrees of freedom (deflection and rotation of each node) and their equation numbers.
        Dim ekv(nDof - 1) As Integer
        Dim nFri As Integer = 0
        For k As Integer = 0 To nod.Count - 1
            ekv(2 * k) = If(nod(k).LasVertikalt, -1, PlusEtt(nFri))
            ekv(2 * k + 1) = If(nod(k).LasRotation, -1, PlusEtt(nFri))
        Next
        Dim Kg(nFri - 1, nFri - 1) As Double
        For f As Integer = 0 To nF - 1
            Dim ke(,) As Double = Elementstyvhet(EI, nod(f + 1).x - nod(f).x)
            For a As Integer = 0 To 3
                For b As Integer = 0 To 3
                    If ekv(2 * f + a) >= 0 And ekv(2 * f + b) >= 0 Then Kg(ekv(2 * f + a), ekv(2 * f + b)) += ke(a, b)
                Next
            Next
        Next
        Dim Kfakt(,) As Double = CType(Kg.Clone(), Double(,))
        Dim perm(nFri - 1) As Integer
        If Not LUFaktorisera(Kfakt, perm) Then Return Felmeddelande("Balken är inte stabil: upplagen håller den inte (ändra upplagen med höger musknapp).")

        Dim nS As Integer = nF * AntalSnittPerFalt
        For Each lf As clsLastfall In Lastfall
            ' Equivalent node loads of q (downward), then the node displacements d.
            Dim Flast(nFri - 1) As Double
            For f As Integer = 0 To nF - 1
                Dim feq() As Double = Nodlast(lf.q(f), nod(f + 1).x - nod(f).x)
                Dim Rf() As Double = Inspanning(lf.Laster.Where(Function(fl) fl.Falt = f), nod(f + 1).x - nod(f).x)
                For a As Integer = 0 To 3
                    If ekv(2 * f + a) >= 0 Then Flast(ekv(2 * f + a)) += feq(a) - Rf(a)
                Next
            Next
            Dim dFri() As Double = LULos(Kfakt, perm, Flast)
            Dim d(nDof - 1) As Double
            For j As Integer = 0 To nDof - 1
                If ekv(j) >= 0 Then d(j) = dFri(ekv(j))
            Next
            ReDim lf.M(nS - 1), lf.V(nS - 1), lf.w(nS - 1), lf.R(nod.Count - 1), lf.MR(nod.Count - 1)
            For f As Integer = 0 To nF - 1
                Dim L As Double = nod(f + 1).x - nod(f).x
                Dim q As Double = lf.q(f)
                Dim de() As Double = {d(2 * f), d(2 * f + 1), d(2 * f + 2), d(2 * f + 3)}
                ' End forces on the element: k·d minus the equivalent node loads (V up, M counter-clockwise).
                Dim ke(,) As Double = Elementstyvhet(EI, L)
                Dim feq() As Double = Nodlast(q, L)
                Dim laster As List(Of clsFaltLast) = lf.Laster.FindAll(Function(fl) fl.Falt = f)
                Dim Rf() As Double = Inspanning(laster, L)
                Dim fe(3) As Double
                For a As Integer = 0 To 3
                    For b As Integer = 0 To 3
                        fe(a) += ke(a, b) * de(b)
                    Next
                    fe(a) -= feq(a) - Rf(a)
                Next
                lf.R(f) += CSng(fe(0)) : lf.MR(f) += CSng(fe(1))
                lf.R(f + 1) += CSng(fe(2)) : lf.MR(f + 1) += CSng(fe(3))
                For s As Integer = 0 To AntalSnittPerFalt - 1
                    Dim x As Double = L * s / (AntalSnittPerFalt - 1)
                    Dim xi As Double = x / L
                    Dim idx As Integer = f * AntalSnittPerFalt + s
                    lf.M(idx) = CSng(-fe(1) + fe(0) * x - q * x * x / 2)
                    lf.V(idx) = CSng(fe(0) - q * x)
                    ' Hermite shape functions of the end displacements and the deflection of q
                    ' between fixed ends, q x²(L - x)²/24EI; deflection downward positive.
                    Dim v As Double = (1 - 3 * xi ^ 2 + 2 * xi ^ 3) * de(0) + L * (xi - 2 * xi ^ 2 + xi ^ 3) * de(1) +
                                      (3 * xi ^ 2 - 2 * xi ^ 3) * de(2) + L * (-xi ^ 2 + xi ^ 3) * de(3)
                    lf.w(idx) = CSng(-v + q * x * x * (L - x) ^ 2 / (24 * EI))
                    ' The part loads: their moment and shear, and their deflection between clamped ends.
                    Dim vFast As Double = -Rf(1) * x * x / 2 + Rf(0) * x ^ 3 / 6
                    For Each fl As clsFaltLast In laster
                        lf.M(idx) += CSng(fl.Bidrag(x, 1))
                        lf.V(idx) += CSng(fl.Bidrag(x, 0))
                        vFast += fl.Bidrag(x, 3)
                    Next
                    lf.w(idx) -= CSng(vFast / EI)
                Next
            Next
        Next
        m_bStatikOk = True
        SnittKrafter.Update()
        Return True
    End Function

    Private Shared Function PlusEtt(ByRef n As Integer) As Integer
        n += 1
        Return n - 1
    End Function

    Private Function Felmeddelande(ByVal sText As String) As Boolean
        If clsfrm.bWindowsform Then MsgBox(sText, MsgBoxStyle.Exclamation, "Statik")
        Return False
    End Function

    ''' <summary>Stiffness of a beam element (v up, rotation counter-clockwise at each end).</summary>
    Private Shared Function Elementstyvhet(ByVal EI As Double, ByVal L As Double) As Double(,)
        Dim k As Double = EI / L ^ 3
        Return {{12 * k, 6 * L * k, -12 * k, 6 * L * k},
                {6 * L * k, 4 * L * L * k, -6 * L * k, 2 * L * L * k},
                {-12 * k, -6 * L * k, 12 * k, -6 * L * k},
                {6 * L * k, 2 * L * L * k, -6 * L * k, 4 * L * L * k}}
    End Function

    ''' <summary>The node loads equivalent to q (kN/m, downward) on an element of length L.</summary>
    Private Shared Function Nodlast(ByVal q As Double, ByVal L As Double) As Double()
        Return {-q * L / 2, -q * L * L / 12, -q * L / 2, q * L * L / 12}
    End Function

    ''' <summary>LU factorisation with partial pivoting in place; False when the matrix is singular.</summary>
    Private Shared Function LUFaktorisera(ByVal A(,) As Double, ByVal perm() As Integer) As Boolean
        Dim n As Integer = perm.Length
        Dim diagMax As Double = 0
        For i As Integer = 0 To n - 1
            perm(i) = i
            diagMax = Math.Max(diagMax, Math.Abs(A(i, i)))
        Next
        For c As Integer = 0 To n - 1
            Dim p As Integer = c
            For r As Integer = c + 1 To n - 1
                If Math.Abs(A(r, c)) > Math.Abs(A(p, c)) Then p = r
            Next
            If Math.Abs(A(p, c)) <= diagMax * 0.000000001 Then Return False
            If p <> c Then
                For j As Integer = 0 To n - 1
                    Dim t As Double = A(c, j) : A(c, j) = A(p, j) : A(p, j) = t
                Next
                Dim tp As Integer = perm(c) : perm(c) = perm(p) : perm(p) = tp
            End If
            For r As Integer = c + 1 To n - 1
                A(r, c) /= A(c, c)
                For j As Integer = c + 1 To n - 1
                    A(r, j) -= A(r, c) * A(c, j)
                Next
            Next
        Next
        Return True
    End Function

    Private Shared Function LULos(ByVal LU(,) As Double, ByVal perm() As Integer, ByVal b() As Double) As Double()
        Dim n As Integer = perm.Length
        Dim x(n - 1) As Double
        For i As Integer = 0 To n - 1
            x(i) = b(perm(i))
            For j As Integer = 0 To i - 1
                x(i) -= LU(i, j) * x(j)
            Next
        Next
        For i As Integer = n - 1 To 0 Step -1
            For j As Integer = i + 1 To n - 1
                x(i) -= LU(i, j) * x(j)
            Next
            x(i) /= LU(i, i)
        Next
        Return x
    End Function
#End Region

#Region "Resultat"
    ''' <summary>x (m) of each section: AntalSnittPerFalt per span, both span ends included.</summary>
    Public Function SnittX() As Single()
        Dim nod As List(Of clsNode) = clsNodeFile.List
        Dim x(Math.Max(0, nod.Count - 1) * AntalSnittPerFalt - 1) As Single
        For f As Integer = 0 To nod.Count - 2
            For s As Integer = 0 To AntalSnittPerFalt - 1
                x(f * AntalSnittPerFalt + s) = nod(f).x + (nod(f + 1).x - nod(f).x) * s / (AntalSnittPerFalt - 1)
            Next
        Next
        Return x
    End Function

    ''' <summary>The moment M and shear V of load case lf at x (m) from the left node of span iFalt.</summary>
    Public Sub Snitt(ByVal lf As clsLastfall, ByVal iFalt As Integer, ByVal x As Double, ByRef M As Single, ByRef V As Single)
        Dim s0 As Integer = iFalt * AntalSnittPerFalt
        Dim q As Double = lf.q(iFalt)
        ' The end forces of the span: the section at x = 0 less the part loads that act there.
        Dim Mj As Double = lf.M(s0), Vj As Double = lf.V(s0)
        Dim dM As Double = -q * x * x / 2, dV As Double = -q * x
        For Each fl As clsFaltLast In lf.Laster
            If fl.Falt = iFalt Then
                Mj -= fl.Bidrag(0, 1) : Vj -= fl.Bidrag(0, 0)
                dM += fl.Bidrag(x, 1) : dV += fl.Bidrag(x, 0)
            End If
        Next
        M = CSng(Mj + Vj * x + dM)
        V = CSng(Vj + dV)
    End Sub

    ''' <summary>
    ''' The combination iLkb_base_1 of a result in each section (or node, eReaktion): the bound load
    ''' cases times their factors plus each free load case where it makes the value larger (vMax)
    ''' or smaller (vMin).
    ''' </summary>
    Public Sub Kombinera(ByVal iLkb_base_1 As Integer, ByVal e As enumStorhet, ByRef vMax() As Single, ByRef vMin() As Single)
        Dim n As Integer = 0
        If Lastfall.Count > 0 AndAlso Lastfall(0).M IsNot Nothing Then n = Storhet(Lastfall(0), e).Length
        ReDim vMax(n - 1), vMin(n - 1)
        If n = 0 Or iLkb_base_1 < 1 Or iLkb_base_1 > clsLoadCombFile.list.Count Then Exit Sub
        For iLf As Integer = 0 To Lastfall.Count - 1
            Dim f As Single = Faktor(iLkb_base_1, iLf)
            If f = 0 Then Continue For
            Dim v() As Single = Storhet(Lastfall(iLf), e)
            For s As Integer = 0 To n - 1
                Dim fv As Single = f * v(s)
                If Lastfall(iLf).Fri Then
                    vMax(s) += Math.Max(0, fv)
                    vMin(s) += Math.Min(0, fv)
                Else
                    vMax(s) += fv
                    vMin(s) += fv
                End If
            Next
        Next
    End Sub

    ''' <summary>The combined value of larger magnitude in each section (max or min of Kombinera).</summary>
    Public Function Kombination(ByVal iLkb_base_1 As Integer, ByVal e As enumStorhet) As Single()
        Dim vMax(), vMin() As Single
        Kombinera(iLkb_base_1, e, vMax, vMin)
        For s As Integer = 0 To vMax.Length - 1
            If Math.Abs(vMin(s)) > Math.Abs(vMax(s)) Then vMax(s) = vMin(s)
        Next
        Return vMax
    End Function

    Private Shared Function Storhet(ByVal lf As clsLastfall, ByVal e As enumStorhet) As Single()
        Select Case e
            Case enumStorhet.eMoment : Return lf.M
            Case enumStorhet.eTvarkraft : Return lf.V
            Case enumStorhet.eNedbojning : Return lf.w
            Case Else : Return lf.R
        End Select
    End Function

    ''' <summary>
    ''' The governing moment and shear (largest magnitude, with sign) of span iFalt (0-based) in the
    ''' combinations iFran_base_1 to iTill_base_1.
    ''' </summary>
    Public Sub MaxSnittkraft(ByVal iFalt As Integer, ByVal iFran_base_1 As Integer, ByVal iTill_base_1 As Integer, ByRef MEd As Single, ByRef VEd As Single)
        MEd = 0 : VEd = 0
        If Not m_bStatikOk Then Exit Sub
        For iLkb As Integer = iFran_base_1 To iTill_base_1
            For Each e As enumStorhet In {enumStorhet.eMoment, enumStorhet.eTvarkraft}
                Dim vMax(), vMin() As Single
                Kombinera(iLkb, e, vMax, vMin)
                For s As Integer = iFalt * AntalSnittPerFalt To (iFalt + 1) * AntalSnittPerFalt - 1
                    For Each v As Single In {vMax(s), vMin(s)}
                        If e = enumStorhet.eMoment Then
                            If Math.Abs(v) > Math.Abs(MEd) Then MEd = v
                        ElseIf Math.Abs(v) > Math.Abs(VEd) Then
                            VEd = v
                        End If
                    Next
                Next
            Next
        Next
    End Sub

    ''' <summary>
    ''' The deflection (m) of combination iLkb_base_1 in the span where it is largest relative to
    ''' the span, and that relation L/w.
    ''' </summary>
    Public Sub MaxNedbojning(ByVal iLkb_base_1 As Integer, ByRef wMax As Single, ByRef LdivW As Single)
        wMax = 0 : LdivW = 0
        If Not m_bStatikOk Then Exit Sub
        Dim w() As Single = Kombination(iLkb_base_1, enumStorhet.eNedbojning)
        Dim lengder As List(Of Single) = NodeList.FaltLengder
        For f As Integer = 0 To lengder.Count - 1
            For s As Integer = f * AntalSnittPerFalt To (f + 1) * AntalSnittPerFalt - 1
                If Math.Abs(w(s)) > 0 AndAlso (LdivW = 0 OrElse lengder(f) / Math.Abs(w(s)) < LdivW) Then
                    LdivW = lengder(f) / Math.Abs(w(s))
                    wMax = Math.Abs(w(s))
                End If
            Next
        Next
    End Sub
#End Region

#Region "Rapport"
    ''' <summary>The report of the print preview: the program's Calculate.Report by its ReportType.</summary>
    Public Sub Report()
        Calculate.Report()
    End Sub

    ''' <summary>
    ''' The statics in the report: beam and supports, section, load cases and combinations, per
    ''' combination the largest moments, shear and deflection of each span and the support
    ''' reactions; bSnitt adds the values of every section.
    ''' </summary>
    Public Sub StatikUtskrift(ByVal bSnitt As Boolean)
        Dim nod As List(Of clsNode) = clsNodeFile.List
        Dim lengder As List(Of Single) = NodeList.FaltLengder
        With cyraDex.Doc
            .AddRub("Kontinuerlig balk, statik")
            .AddRows(1)
            .AddText(If(Load.BeamLoadTypes = enumBeamLoadTypes.FloorBeam, "Bjälklagsbalk", "Takbalk"))
            .BeginTable(4)
            For k As Integer = 0 To nod.Count - 1
                If .PrintHeading(1) Then
                    .AddRows(2) : .AddText("Balk och upplag..........................................@")
                    .AddRows(1) : .AddText("Knut     x   Upplag            Fack  Längd") : .AddText("  nr     m                       nr      m")
                End If
                If k < lengder.Count Then
                    .AddWrite({"I4", "F6.2", "3X", "A", "T31", "I4", "F7.2"}, k + 1, nod(k).x, nod(k).UpplagText, k + 1, lengder(k))
                Else
                    .AddWrite({"I4", "F6.2", "3X", "A"}, k + 1, nod(k).x, nod(k).UpplagText)
                End If
            Next
            .EndTable()
            clsMaterial.MaterialReport()

            .BeginTable(4)
            For i As Integer = 0 To Lastfall.Count - 1
                If .PrintHeading(1) Then
                    .AddRows(2) : .AddText("Laster...................................................@")
                    .AddRows(1) : .AddText("Last                                  q") : .AddText("  nr                               kN/m")
                End If
                .AddWrite({"I4", "2X", "A", "T34", "F8.2"}, i + 1, Lastfall(i).Namn, Lastfall(i).q.Max())
                For Each fl As clsFaltLast In Lastfall(i).Laster
                    .AddText("        " & fl.Text(nod(fl.Falt).x))
                Next
            Next
            .EndTable()

            .BeginTable(4)
            For iLkb As Integer = 1 To clsLoadCombFile.list.Count
                If .PrintHeading(1) Then
                    .AddRows(2) : .AddText("Lastkombinationer........................................@")
                    .AddRows(1) : .AddText("Komb  Beskrivning / last nr och faktor")
                End If
                .AddWrite({"I4", "2X", "A"}, iLkb, clsLoadCombFile.list(iLkb - 1).desc)
                Dim sFakt As String = "      "
                For iLf As Integer = 0 To Lastfall.Count - 1
                    Dim f As Single = Faktor(iLkb, iLf)
                    If f <> 0 Then sFakt &= " " & (iLf + 1) & ":" & .Format_Flyttal(f, 4, 2).Trim()
                Next
                .AddText(sFakt)
            Next
            .EndTable()
            If Not m_bStatikOk Then Exit Sub

            Dim x() As Single = SnittX()
            For iLkb As Integer = 1 To clsLoadCombFile.list.Count
                Dim Mmax(), Mmin(), Vmax(), Vmin(), wmax(), wmin(), Rmax(), Rmin() As Single
                Kombinera(iLkb, enumStorhet.eMoment, Mmax, Mmin)
                Kombinera(iLkb, enumStorhet.eTvarkraft, Vmax, Vmin)
                Kombinera(iLkb, enumStorhet.eNedbojning, wmax, wmin)
                Kombinera(iLkb, enumStorhet.eReaktion, Rmax, Rmin)
                .BeginTable(6)
                For f As Integer = 0 To lengder.Count - 1
                    If .PrintHeading(1) Then
                        .AddRows(2) : .AddText("Snittkrafter, komb " & iLkb & " " & clsLoadCombFile.list(iLkb - 1).desc & "@")
                        .AddRows(1) : .AddText("Fack   Mmax    Mmin    Vmax    Vmin    wmax") : .AddText("  nr    kNm     kNm      kN      kN      mm")
                    End If
                    Dim s0 As Integer = f * AntalSnittPerFalt
                    .AddWrite({"I4", "F8.2", "F8.2", "F8.2", "F8.2", "F8.1"}, f + 1,
                              Mmax.Skip(s0).Take(AntalSnittPerFalt).Max(), Mmin.Skip(s0).Take(AntalSnittPerFalt).Min(),
                              Vmax.Skip(s0).Take(AntalSnittPerFalt).Max(), Vmin.Skip(s0).Take(AntalSnittPerFalt).Min(),
                              1000 * wmax.Skip(s0).Take(AntalSnittPerFalt).Max())
                    If bSnitt Then
                        For s As Integer = s0 To s0 + AntalSnittPerFalt - 1
                            .AddWrite({"A", "F6.2", "F8.2", "F8.2", "F8.2", "F8.2", "F8.1"}, " x=", x(s), Mmax(s), Mmin(s), Vmax(s), Vmin(s), 1000 * wmax(s))
                        Next
                    End If
                Next
                .AddRows(1)
                .AddText("Upplagsreaktioner, kN (max/min)")
                Dim sRad As String = ""
                For k As Integer = 0 To nod.Count - 1
                    If nod(k).LasVertikalt Then sRad &= "  " & (k + 1) & ": " & .Format_Flyttal(Rmax(k), 1, 2) & "/" & .Format_Flyttal(Rmin(k), 1, 2)
                Next
                .AddText(sRad)
                .EndTable()
            Next
        End With
    End Sub
#End Region

#Region "Mus"
    ''' <summary>
    ''' The tooltip of the drawn object under the mouse (x, y in the picture): the beam or a support,
    ''' which a right click edits; bKlickad tells whether there is one.
    ''' </summary>
    Public Function MouseMove(ByVal x As Integer, ByVal y As Integer, ByVal drawObjects As List(Of clsDrawObject), ByRef bKlickad As Boolean) As String
        bKlickad = False
        m_ToolTipMsg = ""
        For i As Integer = drawObjects.Count - 1 To 0 Step -1
            Dim obj As clsDrawObject = drawObjects(i)
            If (obj.bBalk Or obj.bUpplag Or obj.bLast) AndAlso obj.Klickad(x - obj.lxstart, y - obj.lzstart) Then
                bKlickad = True
                If obj.bLast Then
                    m_ToolTipMsg = "Last " & (obj.Id + 1) & ". Högerklicka för att ändra eller ta bort lasten."
                ElseIf obj.bUpplag Then
                    m_ToolTipMsg = "Knut " & (obj.Id + 1) & ": " & clsNodeFile.List(obj.Id).UpplagText & ". Högerklicka för att ändra upplaget."
                Else
                    m_ToolTipMsg = "Balk: " & String.Join(" + ", NodeList.FaltLengder.Select(Function(l) l.ToString("0.00"))) & " m. Högerklicka för att ändra fältlängderna."
                End If
                Exit For
            End If
        Next
        Return m_ToolTipMsg
    End Function
#End Region
End Class
