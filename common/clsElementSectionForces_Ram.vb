''' <summary>
''' Section forces, support reactions and deflections of the bars for a load combination, from the
''' results clsFrame.CalcRam leaves: the bar-end forces per load case (SEKFIL), the support
''' reactions per load case (UPPREA), the node displacements per load case (DEFFIL) and the loads
''' on the bars (ForceHled, LSTIND, TRNLST). Section forces follow the frame's convention: N, V and
''' M at j in slots 1 to 3 and at k in 4 to 6, z downward, M positive when it gives tension on the
''' z side (sagging), dM/dx = V.
''' A combination takes every load case of its load types times the type's factor. A case of a free
''' load type is taken only where it makes the sought value worse.
''' </summary>
Partial Public Class clsElementSectionForces
    ''' <summary>Sections along a bar where MFALT looks for the field moment and deflections are taken.</summary>
    Private Const AntalDelar As Integer = 100

    ''' <summary>One load case of a combination as it acts on one bar.</summary>
    Public Class clsLastfall
        Public Faktor As Single
        ''' <summary>The case belongs to a free load type.</summary>
        Public Fri As Boolean
        ''' <summary>The case has loads on this bar.</summary>
        Public EgenStang As Boolean
        ''' <summary>Section forces N, V, M at j (1 to 3) and at k (4 to 6).</summary>
        Public SEK(6) As Single
        ''' <summary>The loads on the bar in its axes: LSTTYP, PXV, PXH, PZV, PZH, A, C.</summary>
        Public Laster As New List(Of Single())
        ''' <summary>Displacements of the bar ends along (u) and across (w) the bar, m.</summary>
        Public uj, wj, uk, wk As Single
    End Class

    ''' <summary>One bar's geometry and stiffness from clsFrame.STDAT.</summary>
    Public Class clsStangData
        Public KNJ, KNK, RV As Integer
        Public DX, DZ, L, EI As Single
        Public TM(3, 3) As Single
    End Class

#Region "Lastfall"
    Public Function GetStangData(ByVal ISTANG As Integer) As clsStangData
        Dim s As New clsStangData
        Dim AREA, IY, EM, GM As Single
        clsFrame.STDAT(ISTANG, s.KNJ, s.KNK, s.RV, s.DX, s.DZ, AREA, IY, EM, GM, "LOAD")
        Dim dx As Single = s.DX, dz As Single = s.DZ
        caeMath.TRNMAT(dx, dz, s.L, s.TM)
        s.EI = EM * IY
        Return s
    End Function

    ''' <summary>
    ''' The load cases of combination ILKB (one-based) with their factors, as they act on bar ISTANG
    ''' (one-based): end forces, the bar's own loads and its end displacements.
    ''' </summary>
    Public Function GetLastfall(ByVal ISTANG As Integer, ByVal ILKB As Integer) As List(Of clsLastfall)
        Dim lista As New List(Of clsLastfall)
        Dim s As clsStangData = GetStangData(ISTANG)
        Dim hleds As New List(Of Integer)
        Dim stid As New List(Of Integer)
        Dim typ As Integer = 0
        For Each faktor As Single In clsLoadCombFile.LoadFaktors(ILKB)
            typ += 1
            If Not clsLoadComb.NonZero(faktor) Then Continue For
            clsFrame.GETHLD(False, 0, typ, hleds, stid)
            For Each hled As Integer In hleds
                Dim lf As New clsLastfall
                lf.Faktor = faktor
                lf.Fri = clsLoadType_Base.FRI_base_1(typ)
                clsFrame.SEKFIL(ISTANG, hled, lf.SEK, "LOAD")
                For Each item As ForceListGen In clsForceFile_bas.ForceHled
                    If item.Stang_base_1 = ISTANG And item.Hled_base_1 = hled Then
                        Dim LSTTYP As Integer
                        Dim LSTRIK As String = Nothing
                        Dim PV, PH, A, C, PXV, PXH, PZV, PZH As Single
                        clsFrame.LSTIND(ISTANG, item.RowNo_base_1, LSTTYP, LSTRIK, PV, PH, A, C, "LOAD")
                        clsFrame.TRNLST(s.L, s.DX, s.DZ, s.TM, LSTTYP, LSTRIK, PV, PH, A, C, PXV, PXH, PZV, PZH)
                        lf.Laster.Add(New Single() {LSTTYP, PXV, PXH, PZV, PZH, A, C})
                        lf.EgenStang = True
                    End If
                Next
                Dim Def(3) As Single
                clsFrame.DEFFIL(s.KNJ, hled, Def, "LOAD")
                lf.uj = s.TM(1, 1) * Def(1) + s.TM(1, 2) * Def(2)
                lf.wj = s.TM(2, 1) * Def(1) + s.TM(2, 2) * Def(2)
                clsFrame.DEFFIL(s.KNK, hled, Def, "LOAD")
                lf.uk = s.TM(1, 1) * Def(1) + s.TM(1, 2) * Def(2)
                lf.wk = s.TM(2, 1) * Def(1) + s.TM(2, 2) * Def(2)
                lista.Add(lf)
            Next
        Next
        Return lista
    End Function

    ''' <summary>
    ''' N, V and M at x (m from j) of one load case without its factor: the j-end forces carried
    ''' along the bar past the loads between j and x.
    ''' </summary>
    Public Shared Sub Snitt(ByVal lf As clsLastfall, ByVal x As Single, ByRef N As Single, ByRef V As Single, ByRef M As Single)
        N = lf.SEK(1)
        V = lf.SEK(2)
        M = lf.SEK(3) + lf.SEK(2) * x
        Dim dN, dV, dM As Single
        For Each last As Single() In lf.Laster
            LastSnitt(last, x, dN, dV, dM)
            N -= dN
            V -= dV
            M -= dM
        Next
    End Sub

    ''' <summary>
    ''' The part of one load between j and x: its axial and transverse resultants and their moment
    ''' about x (a point moment enters the moment with opposite sign).
    ''' </summary>
    Private Shared Sub LastSnitt(ByVal last As Single(), ByVal x As Single, ByRef dN As Single, ByRef dV As Single, ByRef dM As Single)
        Dim LSTTYP As Integer = CInt(last(0))
        Dim PXV As Single = last(1), PXH As Single = last(2), PZV As Single = last(3), PZH As Single = last(4)
        Dim A As Single = last(5), C As Single = last(6)
        dN = 0 : dV = 0 : dM = 0
        Select Case LSTTYP
            Case 1
                If x > A Then
                    dN = PXV
                    dV = PZV
                    dM = PZV * (x - A)
                End If
            Case 2
                If x > A Then dM = -PXV
            Case 3, 4
                If C <= 0 Or x <= A Then Exit Sub
                Dim t As Single = Math.Min(x - A, C)
                Dim kz As Single = (PZH - PZV) / C
                Dim kx As Single = (PXH - PXV) / C
                dN = PXV * t + kx * t * t / 2
                dV = PZV * t + kz * t * t / 2
                dM = PZV * (t * (x - A) - t * t / 2) + kz * (t * t / 2 * (x - A) - t * t * t / 3)
        End Select
    End Sub

    ''' <summary>
    ''' Deflection across the bar of one load case at the sections x(0..n), m: the chord between
    ''' the displaced ends plus the bending part from the curvature -M/EI, which is zero at both
    ''' ends (moment-area method, trapezoidal rule).
    ''' </summary>
    Public Shared Function Nedbojning(ByVal lf As clsLastfall, ByVal s As clsStangData, ByVal x() As Single, Optional ByVal bKorda As Boolean = True) As Single()
        Dim n As Integer = x.Length - 1
        Dim w(n), lut(n), kappa(n) As Single
        Dim NN, VV, MM As Single
        For i As Integer = 0 To n
            Snitt(lf, x(i), NN, VV, MM)
            kappa(i) = If(s.EI > 0, -MM / s.EI, 0)
        Next
        ' Slope and deflection from a zero start slope, then turned so that w(L) = 0.
        lut(0) = 0
        w(0) = 0
        For i As Integer = 1 To n
            Dim h As Single = x(i) - x(i - 1)
            lut(i) = lut(i - 1) + (kappa(i - 1) + kappa(i)) / 2 * h
            w(i) = w(i - 1) + (lut(i - 1) + lut(i)) / 2 * h
        Next
        Dim fi As Single = If(x(n) > 0, w(n) / x(n), 0)
        For i As Integer = 0 To n
            w(i) -= fi * x(i)
            If bKorda And x(n) > 0 Then w(i) += lf.wj + (lf.wk - lf.wj) * x(i) / x(n)
        Next
        Return w
    End Function

    ''' <summary>The sections 0, L/n, ..., L.</summary>
    Public Shared Function Sektioner(ByVal L As Single, ByVal n As Integer) As Single()
        Dim x(n) As Single
        For i As Integer = 0 To n
            x(i) = L * i / n
        Next
        Return x
    End Function
#End Region

#Region "Stång- och upplagskrafter"
    ''' <summary>
    ''' bStang: the section forces P(1..6, kolumn) at the ends of bar NR for combination ILKB, with
    ''' free load cases taken for kolumn 1 the least field moment (not the bar's own), 2 the
    ''' greatest field moment (the bar's own and those that raise it), 3 the least moment at j and
    ''' 4 the least moment at k. Else the reactions Rx, Rz, My of support NR in P(1..3, 1) with free
    ''' cases that raise Rz, and in P(1..3, 2) with those that lower it.
    ''' </summary>
    Public Sub MOMEXT(ByVal bStang As Boolean, ByVal NR As Integer, ByVal ILKB As Integer, ByRef P(,) As Single, ByVal NKOL As Integer, ByVal NKRAFT As Integer)
        For k As Integer = 1 To NKOL
            For i As Integer = 1 To NKRAFT
                P(i, k) = 0
            Next
        Next
        If bStang Then
            For Each lf As clsLastfall In GetLastfall(NR, ILKB)
                For k As Integer = 1 To Math.Min(NKOL, 4)
                    If MedIKolumn(lf, k) Then
                        For i As Integer = 1 To Math.Min(NKRAFT, 6)
                            P(i, k) += lf.Faktor * lf.SEK(i)
                        Next
                    End If
                Next
            Next
        Else
            Dim hleds As New List(Of Integer)
            Dim stid As New List(Of Integer)
            Dim typ As Integer = 0
            For Each faktor As Single In clsLoadCombFile.LoadFaktors(ILKB)
                typ += 1
                If Not clsLoadComb.NonZero(faktor) Then Continue For
                Dim fri As Boolean = clsLoadType_Base.FRI_base_1(typ)
                clsFrame.GETHLD(False, 0, typ, hleds, stid)
                For Each hled As Integer In hleds
                    Dim R(3) As Single
                    clsFrame.UPPREA(NR, hled, R, "LOAD")
                    For k As Integer = 1 To Math.Min(NKOL, 2)
                        Dim bMed As Boolean = Not fri OrElse If(k = 1, faktor * R(2) > 0, faktor * R(2) < 0)
                        If bMed Then
                            For i As Integer = 1 To Math.Min(NKRAFT, 3)
                                P(i, k) += faktor * R(i)
                            Next
                        End If
                    Next
                Next
            Next
        End If
    End Sub

    ''' <summary>
    ''' Whether load case lf goes into MOMEXT column k: a bound case always, a free case for 1 when
    ''' it lowers the field moment (and is not on the bar), 2 when it is on the bar or raises the
    ''' field moment, 3 and 4 when it lowers the moment at j or k.
    ''' </summary>
    Public Shared Function MedIKolumn(ByVal lf As clsLastfall, ByVal k As Integer) As Boolean
        If Not lf.Fri Then Return True
        Dim Mmitt As Single = lf.Faktor * (lf.SEK(3) + lf.SEK(6)) / 2
        Select Case k
            Case 1 : Return Not lf.EgenStang And Mmitt < 0
            Case 2 : Return lf.EgenStang Or Mmitt > 0
            Case 3 : Return lf.Faktor * lf.SEK(3) < 0
            Case Else : Return lf.Faktor * lf.SEK(6) < 0
        End Select
    End Function

    ''' <summary>
    ''' The field moment of bar ISTANG for combination ILKB from the j-end shear VJ and moment MJ of
    ''' a MOMEXT column: the moment where the shear changes sign between XSTART and the k end, the
    ''' bar's own loads taken with its free cases when bFri. bMFALT tells whether there is such a
    ''' point; MEdf is the moment there (the one of largest size when there are several), XMF its
    ''' place from j. The moment curve from j to k is stored as curve 1 (load, find) in IPOS
    ''' segments.
    ''' </summary>
    Public Sub MFALT(ByVal ISTANG As Integer, ByRef IPOS As Integer, ByVal bFri As Boolean, ByVal ILKB As Integer, ByVal XSTART As Single,
                     ByVal VJ As Single, ByVal MJ As Single, ByRef bMFALT As Boolean, ByRef MEdf As Single, ByRef XMF As Single)
        Dim s As clsStangData = GetStangData(ISTANG)
        Dim egna As New List(Of clsLastfall)
        For Each lf As clsLastfall In GetLastfall(ISTANG, ILKB)
            If lf.EgenStang And (bFri Or Not lf.Fri) Then egna.Add(lf)
        Next
        Dim x() As Single = Sektioner(s.L, AntalDelar)
        Dim V(AntalDelar), M(AntalDelar) As Single
        For i As Integer = 0 To AntalDelar
            V(i) = VJ
            M(i) = MJ + VJ * x(i)
            For Each lf As clsLastfall In egna
                For Each last As Single() In lf.Laster
                    Dim dN, dV, dM As Single
                    LastSnitt(last, x(i), dN, dV, dM)
                    V(i) -= lf.Faktor * dV
                    M(i) -= lf.Faktor * dM
                Next
            Next
        Next
        bMFALT = False
        MEdf = 0
        XMF = 0
        SparaKurva(1, x, V, M)
        IPOS = AntalDelar
        For i As Integer = 1 To AntalDelar
            If x(i) <= XSTART Or x(i) >= s.L Then Continue For
            If (V(i - 1) > 0 And V(i) <= 0) Or (V(i - 1) < 0 And V(i) >= 0) Then
                ' The zero of the shear, linear between the sections, and the moment there.
                Dim t As Single = If(V(i - 1) <> V(i), V(i - 1) / (V(i - 1) - V(i)), 0)
                Dim xm As Single = x(i - 1) + t * (x(i) - x(i - 1))
                Dim mm As Single = M(i - 1) + V(i - 1) * t * (x(i) - x(i - 1)) / 2
                If Not bMFALT Or Math.Abs(mm) > Math.Abs(MEdf) Then
                    bMFALT = True
                    MEdf = mm
                    XMF = xm
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The deflection across bar ISTANG (m) at the sections x for combination ILKB, and in u the
    ''' displacement along it: bKorda takes the chord between the displaced ends in, else the
    ''' deflection is from that chord. A free case is taken when it deflects the bar the same way
    ''' as the bound cases do at their greatest deflection.
    ''' </summary>
    Public Function Deformation(ByVal ISTANG As Integer, ByVal ILKB As Integer, ByVal x() As Single, ByVal bKorda As Boolean, ByRef u() As Single) As Single()
        Dim s As clsStangData = GetStangData(ISTANG)
        Dim n As Integer = x.Length - 1
        Dim wBunden(n), uBunden(n) As Single
        Dim wFri As New List(Of Single())
        Dim uFri As New List(Of Single())
        For Each lf As clsLastfall In GetLastfall(ISTANG, ILKB)
            Dim w() As Single = Nedbojning(lf, s, x, bKorda)
            Dim uu(n) As Single
            For i As Integer = 0 To n
                w(i) *= lf.Faktor
                If s.L > 0 Then uu(i) = lf.Faktor * (lf.uj + (lf.uk - lf.uj) * x(i) / s.L)
            Next
            If lf.Fri Then
                wFri.Add(w)
                uFri.Add(uu)
            Else
                For i As Integer = 0 To n
                    wBunden(i) += w(i)
                    uBunden(i) += uu(i)
                Next
            End If
        Next
        Dim iMax As Integer = 0
        For i As Integer = 0 To n
            If Math.Abs(wBunden(i)) > Math.Abs(wBunden(iMax)) Then iMax = i
        Next
        Dim tecken As Single = If(wBunden(iMax) < 0, -1, 1)
        For k As Integer = 0 To wFri.Count - 1
            If wFri(k)(iMax) * tecken > 0 Or (wBunden(iMax) = 0 And wFri(k)(n \ 2) > 0) Then
                For i As Integer = 0 To n
                    wBunden(i) += wFri(k)(i)
                    uBunden(i) += uFri(k)(i)
                Next
            End If
        Next
        u = uBunden
        Return wBunden
    End Function

    ''' <summary>
    ''' The greatest deflection DEF (m) of bar ISTANG from the chord between its displaced ends for
    ''' combination ILKB, and the rotations ROTJ and ROTK of its ends from that chord.
    ''' </summary>
    Public Sub CalcMaxStangDef(ByVal ISTANG As Integer, ByVal ILKB As Integer, ByRef DEF As Single, ByRef ROTJ As Single, ByRef ROTK As Single)
        Dim s As clsStangData = GetStangData(ISTANG)
        Dim x() As Single = Sektioner(s.L, AntalDelar)
        Dim u() As Single = Nothing
        Dim w() As Single = Deformation(ISTANG, ILKB, x, False, u)
        DEF = 0
        For i As Integer = 0 To AntalDelar
            If Math.Abs(w(i)) > Math.Abs(DEF) Then DEF = w(i)
        Next
        Dim h As Single = x(1) - x(0)
        ROTJ = If(h > 0, (w(1) - w(0)) / h, 0)
        ROTK = If(h > 0, (w(AntalDelar) - w(AntalDelar - 1)) / h, 0)
    End Sub
#End Region

#Region "Snittkrafter"
    ''' <summary>
    ''' The section forces of bar lStang for combination lLkb (both one-based) in nSnitt sections
    ''' fx(1..nSnitt) from j to k: lTyp 3 the greatest (M1, N1, V1) and least (M2, N2, V2) moment
    ''' with the axial and shear forces that go with it, lTyp 2 the same for the shear force. With
    ''' lInit 0 the values are kept where they are more extreme than this combination's
    ''' (an envelope of several combinations).
    ''' </summary>
    Public Sub GetSnittkrafter(ByRef lInit As Integer, ByVal lTyp As Integer, ByVal lStang As Integer, ByVal lLkb As Integer, ByVal nSnitt As Integer,
                               ByRef fx() As Single, ByRef M1() As Single, ByRef N1() As Single, ByRef V1() As Single,
                               ByRef M2() As Single, ByRef N2() As Single, ByRef V2() As Single)
        Dim s As clsStangData = GetStangData(lStang)
        Dim fall As List(Of clsLastfall) = GetLastfall(lStang, lLkb)
        For k As Integer = 1 To nSnitt
            Dim x As Single = If(nSnitt > 1, s.L * (k - 1) / (nSnitt - 1), 0)
            Dim Max(2), Min(2) As Single
            For Each lf As clsLastfall In fall
                Dim N, V, M As Single
                Snitt(lf, x, N, V, M)
                Dim f() As Single = {lf.Faktor * N, lf.Faktor * V, lf.Faktor * M}
                Dim styr As Single = If(lTyp = 2, f(1), f(2))
                If Not lf.Fri Or styr > 0 Then
                    For i As Integer = 0 To 2 : Max(i) += f(i) : Next
                End If
                If Not lf.Fri Or styr < 0 Then
                    For i As Integer = 0 To 2 : Min(i) += f(i) : Next
                End If
            Next
            Dim ist As Integer = If(lTyp = 2, 1, 2)
            fx(k) = x
            If lInit <> 0 Or Max(ist) > If(lTyp = 2, V1(k), M1(k)) Then
                N1(k) = Max(0) : V1(k) = Max(1) : M1(k) = Max(2)
            End If
            If lInit <> 0 Or Min(ist) < If(lTyp = 2, V2(k), M2(k)) Then
                N2(k) = Min(0) : V2(k) = Min(1) : M2(k) = Min(2)
            End If
        Next
    End Sub
#End Region
#Region "Kurvor"
    ''' <summary>
    ''' The segments of each curve (key the curve number), in order: start MITT and length KAPPA
    ''' (m), slope DY0 and value Y0 at the start, the curvature terms Q1 and Q2 at the start and
    ''' the end (value Y0 + DY0 x - Q1 x²/2 - (Q2 - Q1) x³/(6 KAPPA), x from the start) and the
    ''' step YKONTR of the value at the end.
    ''' </summary>
    Private Shared Kurvor As New Dictionary(Of Integer, List(Of Single()))

    ''' <summary>
    ''' Stores the curve given by values M and slopes V at the sections x as curve KURVA, one
    ''' segment between each two sections (Q1 and Q2 fitted to the values and slopes at both
    ''' ends), with each segment's least and greatest value in clsExtremMaxMin.
    ''' </summary>
    Private Shared Sub SparaKurva(ByVal KURVA As Integer, ByVal x() As Single, ByVal V() As Single, ByVal M() As Single)
        Dim segment As New List(Of Single())
        For i As Integer = 1 To x.Length - 1
            Dim h As Single = x(i) - x(i - 1)
            Dim Q1, Q2 As Single
            If h > 0 Then
                Dim summa As Single = 2 * (V(i - 1) - V(i)) / h
                Q1 = -6 * (M(i) - M(i - 1) - V(i - 1) * h) / (h * h) - summa
                Q2 = summa - Q1
            End If
            segment.Add(New Single() {x(i - 1), h, V(i - 1), M(i - 1), Q1, Q2, 0})
            ' The extremes are at the ends or where the slope V(0) - Q1 t - (Q2 - Q1) t²/(2h) is 0.
            Dim tt As New List(Of Single)({0, h})
            Dim a As Double = -(Q2 - Q1) / (2 * h), b As Double = -Q1, c As Double = V(i - 1)
            If h > 0 And Math.Abs(a) > 0.0000001 Then
                Dim disk As Double = b * b - 4 * a * c
                If disk >= 0 Then
                    tt.Add(CSng((-b + Math.Sqrt(disk)) / (2 * a)))
                    tt.Add(CSng((-b - Math.Sqrt(disk)) / (2 * a)))
                End If
            ElseIf h > 0 And Math.Abs(b) > 0.0000001 Then
                tt.Add(CSng(-c / b))
            End If
            Dim ymin As Single = Single.MaxValue, ymax As Single = Single.MinValue
            For Each t As Single In tt
                If t < 0 Or t > h Then Continue For
                Dim y As Single = M(i - 1) + V(i - 1) * t - Q1 * t * t / 2 - If(h > 0, (Q2 - Q1) * t ^ 3 / (6 * h), 0)
                ymin = Math.Min(ymin, y)
                ymax = Math.Max(ymax, y)
            Next
            clsExtremMaxMin.Min_Save(KURVA, i, ymin)
            clsExtremMaxMin.Max_Save(KURVA, i, ymax)
        Next
        Kurvor(KURVA) = segment
    End Sub

    ''' <summary>
    ''' Segment ISEGM (one-based) of curve KURVA: see Kurvor. The slots D1 to D5 are not set.
    ''' </summary>
    Public Sub load(ByVal KURVA As Integer, ByVal ISEGM As Integer, ByRef MITT As Single, ByRef KAPPA As Single, ByRef D1 As Single,
                    ByRef DY0 As Single, ByRef Y0 As Single, ByRef D2 As Single, ByRef D3 As Single, ByRef Q1 As Single,
                    ByRef Q2 As Single, ByRef D4 As Single, ByRef D5 As Single, ByRef YKONTR As Single)
        Dim seg() As Single = Kurvor(KURVA)(ISEGM - 1)
        MITT = seg(0) : KAPPA = seg(1) : DY0 = seg(2) : Y0 = seg(3) : Q1 = seg(4) : Q2 = seg(5) : YKONTR = seg(6)
    End Sub

    ''' <summary>
    ''' As load, for the segment of curve KURVA that holds the place MITT (the last one past the
    ''' end); ISEGM is set to its number and MITT to its start.
    ''' </summary>
    Public Sub find(ByVal KURVA As Integer, ByRef ISEGM As Integer, ByRef MITT As Single, ByRef KAPPA As Single, ByRef D1 As Single,
                    ByRef DY0 As Single, ByRef Y0 As Single, ByRef D2 As Single, ByRef D3 As Single, ByRef Q1 As Single,
                    ByRef Q2 As Single, ByRef D4 As Single, ByRef D5 As Single, ByRef YKONTR As Single)
        Dim segment As List(Of Single()) = Kurvor(KURVA)
        ISEGM = segment.Count
        For i As Integer = 1 To segment.Count
            If MITT < segment(i - 1)(0) + segment(i - 1)(1) Then
                ISEGM = i
                Exit For
            End If
        Next
        load(KURVA, ISEGM, MITT, KAPPA, D1, DY0, Y0, D2, D3, Q1, Q2, D4, D5, YKONTR)
    End Sub
#End Region
End Class
