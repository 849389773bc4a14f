Imports System.Math

''' <summary>
''' Skev böjning: one concrete section loaded by normal force and moments about both axes in up to
''' MaxAntalSnitt sections (snitt). Holds the input groups, keeps the stores the analysis modules
''' read, and runs the calculation: stresses and crack width in the serviceability state
''' (AnalysStdII2ax) and the utilisation in the ultimate state.
''' </summary>
Public Class clsEc225
    Public Tvarsnitt As New clsSection
    Public BetongMaterial As New clsConcreteMaterial
    Public Param As New clsParam
    Public DefAef As New clsDefAef
    Public OkMiljo As New clsSS137010
    Public UkMiljo As New clsSS137010
    Public Snittkrafter As New clsKrafterBBK2ax
    Public Armering As New clsArmering2ax
    Public ArmeringsAreaYZ As New clsArmeringsAreaYZ
    Public AntalJarnPerLager As New clsRebarArrange
    Public AsTop As New clsRebar
    Public AsBottom As New clsRebar
    Public Graphics As New clsGraphics
    ''' <summary>Section shown in frmTvarsnitt2ax, 0-based.</summary>
    Public AktuelltSnitt As New clsHelTal(0, MaxAntalSnitt - 1, 0)

    ''' <summary>Forces per section (1-based) and state (2 bruks, 3 brott): N, My, Mz in MN, MNm.</summary>
    Private m_Krafter(MaxAntalSnitt, 3, 3) As Single
    ''' <summary>Utilisation in the ultimate state and crack width [m] per section (1-based).</summary>
    Private m_Utn(MaxAntalSnitt) As Single
    Private m_Wk(MaxAntalSnitt) As Single
    ''' <summary>Covers (ASTECK) of the last bar layout, top and bottom, index 1..4.</summary>
    Private m_cmok(4) As Single
    Private m_cmuk(4) As Single

    ''' <summary>
    ''' Sets the edges of the environments and one section with the default forces and areas of
    ''' clsKrafterBBK2ax and clsArmering2ax, then calculates it.
    ''' </summary>
    Public Sub Initialize()
        OkMiljo.Kant = enumKant.eok
        UkMiljo.Kant = enumKant.euk
        Snittkrafter.Save(0)
        Snittkrafter.antal = 1
        Armering.Save(0)
        Armering.antal = 1
        CheckModifierad(True)
    End Sub

    ''' <summary>
    ''' Stores every changed group in the input data; when something changed, or bCalc is set,
    ''' all groups are stored and the sections are calculated again.
    ''' </summary>
    Public Function CheckModifierad(Optional ByVal bCalc As Boolean = False) As Boolean
        ' Or, not OrElse, so every group is asked and stores its own changes.
        CheckModifierad = BetongMaterial.Modifierad_SetIndataParam() Or BetongMaterial.Modifierad_2ax() Or
            Tvarsnitt.Modifierad_SetIndataParam() Or Param.Modifierad_SetIndataParam() Or DefAef.Modifierad_SetIndataParam() Or
            OkMiljo.Modifierad() Or UkMiljo.Modifierad() Or Snittkrafter.Modifierad() Or Armering.Modifierad_SetIndataParam() Or
            ArmeringsAreaYZ.Modifierad() Or AntalJarnPerLager.Modifierad_SetIndataParam()

        ' One area row per force row, and the bars follow the section type.
        Armering.antal = Snittkrafter.antal
        Armering.TvrTyp = Tvarsnitt.Typ

        If bCalc Or CheckModifierad Then
            SetIndataParam()
            calc()
        End If
    End Function

    Public Sub SetIndataParam()
        BetongMaterial.SetIndataParam()
        BetongMaterial.SetIndataParam_2ax()
        Tvarsnitt.SetIndataParam()
        Param.SetIndataParam()
        DefAef.SetIndataParam()
        OkMiljo.SetIndataParam()
        UkMiljo.SetIndataParam()
        Snittkrafter.SetIndataParam()
        Armering.SetIndataParam()
        ArmeringsAreaYZ.SetIndataParam()
        AntalJarnPerLager.SetIndataParam()
    End Sub

    ''' <summary>
    ''' Reads every group from the input data (a file just opened) and calculates the read values.
    ''' </summary>
    Public Sub GetIndataParam()
        BetongMaterial.GetIndataParam()
        BetongMaterial.GetIndataParam_2ax()
        Tvarsnitt.GetIndataParam()
        Param.GetIndataParam()
        DefAef.GetIndataParam()
        OkMiljo.GetIndataParam()
        UkMiljo.GetIndataParam()
        Snittkrafter.GetIndataParam()
        ' Armering reads as many rows as it holds, so the count is set first.
        Armering.antal = Snittkrafter.antal
        Armering.GetIndataParam()
        ArmeringsAreaYZ.GetIndataParam()
        AntalJarnPerLager.GetIndataParam()
        AktuelltSnitt.num = 0
        CheckModifierad(True)
    End Sub

    ''' <summary>
    ''' Store of the forces per section nr (1-based) and state typ (2 = bruks, 3 = brott).
    ''' </summary>
    Public Sub SnittKrafter2ax(ByVal nr As Integer, ByVal typ As Integer, ByRef fN As Single, ByRef fMy As Single, ByRef fMz As Single, ByVal szComnd As String)
        If szComnd = "SAVE" Then
            m_Krafter(nr, typ, 1) = fN
            m_Krafter(nr, typ, 2) = fMy
            m_Krafter(nr, typ, 3) = fMz
        ElseIf szComnd = "LOAD" Then
            fN = m_Krafter(nr, typ, 1)
            fMy = m_Krafter(nr, typ, 2)
            fMz = m_Krafter(nr, typ, 3)
        End If
    End Sub

    ''' <summary>True when the section has a force or a moment above 1E-6 in state typ.</summary>
    Public Function FinnsSnittKrafter2ax(ByVal nr As Integer, ByVal typ As Integer) As Boolean
        Dim fN, fMy, fMz As Single
        SnittKrafter2ax(nr, typ, fN, fMy, fMz, "LOAD")
        Return Abs(fN) > 0.000001 Or Abs(fMy) > 0.000001 Or Abs(fMz) > 0.000001
    End Function

    ''' <summary>
    ''' Lays the bars of geometry lGeom for the areas AsOk/AsUk [m²] into Tvarsnitt's bar store,
    ''' followed by the extra bars of ArmeringsAreaYZ; n returns the number of bars.
    ''' </summary>
    Public Sub GenArmering2ax(ByRef lGeom As Integer, ByVal AsOk As Single, ByVal AsUk As Single, ByRef n As Integer)
        Dim fFI(5) As Single
        Dim ARM(2) As String
        Dim sBVTYP As String
        Dim y, z, fi As Single

        With BetongMaterial
            AsTop.Init(enumSectionSide.eTop, Tvarsnitt.h.num, .ArmeringOk.diam.num, .CmOk.num, .ArmeringByg.diam.num, .Dmax.num)
            AsTop.Desc = .ArmeringOk.Lista.text
            AsBottom.Init(enumSectionSide.eBottom, Tvarsnitt.h.num, .ArmeringUk.diam.num, .CmUk.num, .ArmeringByg.diam.num, .Dmax.num)
            AsBottom.Desc = .ArmeringUk.Lista.text

            fFI(1) = .ArmeringOk.diam.num
            fFI(2) = .ArmeringUk.diam.num
            fFI(3) = .ArmeringByg.diam.num
            ' Layers 2-10 take the deviating diameters when they are chosen.
            If .ArmeringAvvikandeDiam.Value Then
                fFI(4) = .ArmeringOkLag2.diam.num
                fFI(5) = .ArmeringUkLag2.diam.num
            Else
                fFI(4) = fFI(1)
                fFI(5) = fFI(2)
            End If

            If Tvarsnitt.Balk() Then sBVTYP = "B" Else sBVTYP = "P"
            ARM(1) = .ArmeringOk.Lista.text
            ASTECK(sBVTYP, ARM, fFI(1), fFI(3), .CmOk.num, .Dmax.num, m_cmok)
            ARM(1) = .ArmeringUk.Lista.text
            ASTECK(sBVTYP, ARM, fFI(2), fFI(3), .CmUk.num, .Dmax.num, m_cmuk)
        End With

        Tvarsnitt.GenArmLagen2ax(lGeom, fFI, m_cmok, m_cmuk, AsOk, AsUk, n)

        ' The extra bars of Armeringsmängd extra come after the generated ones.
        For i As Integer = 1 To ArmeringsAreaYZ.antal
            ArmeringsAreaYZ.ArmeringsAreaYZ_(i, y, z, fi, "LOAD")
            n += 1
            Tvarsnitt.ArmLagen(n, y, z, fi, "SAVE")
        Next
    End Sub

    ''' <summary>
    ''' The bars of the current section as 1-based points xa(1..n), za(1..n).
    ''' </summary>
    Public Sub GetArmering(ByRef xa() As Single, ByRef za() As Single, ByRef n As Short)
        Armering.GenLagen(AktuelltSnitt.num)
        Armering.GetLagen(xa, za, n)
    End Sub

    Public Sub ResAnalysKort2ax(ByRef lSnitt As Integer, ByRef bInvertera As Boolean, ByRef fRiktnKoeff As Single, ByRef fZ As Single, ByRef fytrn As Single, ByRef fztrn As Single)
        basAnalysStdII2ax.ResAnalysKort2ax(lSnitt, bInvertera, fRiktnKoeff, fZ, fytrn, fztrn)
    End Sub

    Public Sub GetTranMat(ByRef fRiktnKoeff As Single, ByRef fTranMat(,) As Single)
        basAnalysStdII2ax.GetTranMat(fRiktnKoeff, fTranMat)
    End Sub

    ''' <summary>
    ''' Calculates every section: the utilisation with the ultimate forces and areas, then the
    ''' stresses of the cracked section (AnalysStdII2ax) and the crack width wk with the
    ''' serviceability forces, by Ec2 7.3.4 (7.8), (7.9) and (7.11).
    ''' </summary>
    Public Sub calc()
        Dim lGeom As Integer = 1
        Dim nxy As Short
        Dim fMaxd As Single
        Dim n As Integer
        Dim nBars As Short
        Dim ya(MaxAntalArm), za(MaxAntalArm) As Single
        Dim fNd, fMy, fMz As Single
        Dim fEc, fEcs, fEs, fFct, fZeta, fFieff As Single
        Dim fSigmast, fSigmasr, fh, fz, fddk, fDef, fAef, fAs As Single

        ' The outline (and the section type the bar layout reads) before any bars are laid.
        Tvarsnitt.genxykord(nxy, fMaxd)
        Armering.antal = Snittkrafter.antal
        Armering.TvrTyp = Tvarsnitt.Typ

        fEc = BetongMaterial.Betong.Ecm
        fEs = Param.Es.num * 1000 ' GPa -> MPa
        fFct = BetongMaterial.Betong.fctm
        fEcs = Param.ecs.num
        fFieff = Param.FIeff.num

        For lSnitt As Integer = 1 To Snittkrafter.antal
            m_Utn(lSnitt) = 0
            m_Wk(lSnitt) = 0

            If FinnsSnittKrafter2ax(lSnitt, 3) Then
                Armering.Load(CShort(lSnitt - 1))
                GenArmering2ax(lGeom, Armering.AsokBrott.num, Armering.AsukBrott.num, n)
                SnittKrafter2ax(lSnitt, 3, fNd, fMy, fMz, "LOAD")
                m_Utn(lSnitt) = UtnyttjandeBrott(n, fNd, fMy, fMz)
            End If

            If FinnsSnittKrafter2ax(lSnitt, 2) Then
                Armering.GenLagen(CShort(lSnitt - 1))
                Armering.GetLagen(ya, za, nBars)
                n = nBars
                SnittKrafter2ax(lSnitt, 2, fNd, fMy, fMz, "LOAD")
                ' The tensioned edge gives zeta: the bottom for a positive My.
                If fMy >= 0 Then fZeta = Param.ZetaUk.num Else fZeta = Param.ZetaOk.num
                If DefAef.omGeDefAef.Value Then
                    fDef = DefAef.Def.num : fAef = DefAef.Aef.num : fAs = DefAef.Asaef.num
                Else
                    fDef = 0 : fAef = 0 : fAs = 0
                End If
                AnalysStdII2ax(lSnitt, lGeom, n, fNd, fMy, fMz, fEc, fEcs, fEs, fFct, fZeta, fFieff,
                               fSigmast, fSigmasr, fh, fz, fddk, fDef, fAef, fAs)
                m_Wk(lSnitt) = Sprickvidd(lSnitt, n, fEc, fEs, fFct, fSigmast, fz, fAef, fAs)
            Else
                ' No service forces: no stresses are kept for the section.
                ClearResAnalys2ax(lSnitt)
            End If
        Next
    End Sub

    Private Sub ClearResAnalys2ax(ByVal lSnitt As Integer)
        Dim lAntal As Integer, bInv As Boolean, f As Single
        basAnalysStdII2ax.ResAnalys2ax(lSnitt, lAntal, bInv, f, f, f, f, f, f, f, f, f, f, f, f, f, f, "SAVE")
    End Sub

    ''' <summary>
    ''' wk [m] = sr,max (εsm − εcm), Ec2 (7.8), with sr,max by (7.11) and εsm − εcm by (7.9), at the
    ''' most stressed bar of the section (ResAnalys2ax).
    ''' </summary>
    Private Function Sprickvidd(ByVal lSnitt As Integer, ByVal n As Integer, ByVal fEc As Single, ByVal fEs As Single, ByVal fFct As Single,
                                ByVal fSigmast As Single, ByVal fx As Single, ByVal fAef As Single, ByVal fAs As Single) As Single
        Dim lAntal As Integer, bInv As Boolean
        Dim fRk, fZ, fytp, fztp, fytrn, fztrn, fArea, fIy, fIz, fIyz, fSigmacc, fSst, fysst, fzsst As Single
        Dim y, z, fi, fiBar, dMin As Single
        Dim c, k1, kr, rho, srmax, eps As Single

        If fSigmast <= 0 Or fAef <= 0 Or fAs <= 0 Then Return 0

        basAnalysStdII2ax.ResAnalys2ax(lSnitt, lAntal, bInv, fRk, fZ, fytp, fztp, fytrn, fztrn, fArea, fIy, fIz, fIyz, fSigmacc, fSst, fysst, fzsst, "LOAD")
        ' The diameter of the bar that carries the largest stress.
        dMin = Single.MaxValue
        For i As Integer = 1 To n
            Tvarsnitt.ArmLagen(i, y, z, fi, "LOAD")
            If (y - fysst) ^ 2 + (z - fzsst) ^ 2 < dMin Then dMin = (y - fysst) ^ 2 + (z - fzsst) ^ 2 : fiBar = fi
        Next
        ' The bottom edge (z > 0) or the top edge is in tension.
        If fzsst > 0 Then
            c = m_cmuk(1) : k1 = AsBottom.Kappa1()
        Else
            c = m_cmok(1) : k1 = AsTop.Kappa1()
        End If
        ' k2 = 0.5 in bending and 1.0 in pure tension (no compression zone).
        If fx < 0.0001 Then kr = 1.0 Else kr = 0.5

        rho = fAs / fAef
        srmax = 3.4 * c + k1 * kr * 0.425 * fiBar / rho
        eps = Max((fSigmast - Param.kt.num * fFct * (1 + fEs / fEc * rho) / rho) / fEs, 0.6 * fSigmast / fEs)
        Return srmax * eps
    End Function

    ''' <summary>
    ''' Utilisation in the ultimate state of the section with the n bars of the bar store for
    ''' N [MN], My, Mz [MNm]: the section is divided into a grid of partial areas, each with its
    ''' strain from a plane through the ultimate concrete strain ecu at the most compressed point,
    ''' the concrete stress from the working curve of Ec2 fig 3.3 (parabola-rectangle, fcd, ec2, n
    ''' of MTPBTG) and the steel elastic-plastic with fyd. For the given N the neutral axis depth
    ''' is found for each direction, and the direction whose resisting moment is parallel to the
    ''' acting one gives the utilisation |M| / |MRd|; without moment N / NRd.
    ''' </summary>
    Private Function UtnyttjandeBrott(ByVal n As Integer, ByVal fNd As Single, ByVal fMy As Single, ByVal fMz As Single) As Single
        Const NRUTOR As Integer = 50
        Dim FBTG(9) As Single
        Dim fGeom(2, 100) As Single
        Dim fHal(2, 100) As Single
        Dim nGeom, nHal As Integer
        Dim bHole As Boolean
        Dim ymin, ymax, zmin, zmax, dy, dz As Single

        SetFBTG(BetongMaterial.Designsituation.sfakt, FBTG)

        Tvarsnitt.BtgGeom(1, 1, bHole, fGeom, nGeom, "LOAD")
        Tvarsnitt.BtgGeom(1, 2, bHole, fHal, nHal, "LOAD")
        If nGeom < 3 Then Return 0

        ymin = Single.MaxValue : ymax = Single.MinValue : zmin = Single.MaxValue : zmax = Single.MinValue
        For i As Integer = 1 To nGeom
            ymin = Min(ymin, fGeom(1, i)) : ymax = Max(ymax, fGeom(1, i))
            zmin = Min(zmin, fGeom(2, i)) : zmax = Max(zmax, fGeom(2, i))
        Next
        dy = (ymax - ymin) / NRUTOR : dz = (zmax - zmin) / NRUTOR

        ' Concrete partial areas: every grid cell whose centre lies in the outline and not in the hole.
        Dim yc As New List(Of Single), zc As New List(Of Single)
        For i As Integer = 1 To NRUTOR
            For j As Integer = 1 To NRUTOR
                Dim y As Single = ymin + (i - 0.5F) * dy
                Dim z As Single = zmin + (j - 0.5F) * dz
                If InnanforGeom(fGeom, nGeom, y, z) And Not (nHal > 2 AndAlso InnanforGeom(fHal, nHal, y, z)) Then
                    yc.Add(y) : zc.Add(z)
                End If
            Next
        Next

        Dim b As New clsBrottSnitt
        b.yc = yc.ToArray : b.zc = zc.ToArray : b.Ac = dy * dz
        b.fcd = FBTG(4) : b.ecu = FBTG(6) : b.ec2 = FBTG(7) : b.nExp = FBTG(8)
        Dim ys(n), zs(n), Ast(n), fyd(n) As Single
        For i As Integer = 1 To n
            Dim fi As Single
            Tvarsnitt.ArmLagen(i, ys(i), zs(i), fi, "LOAD")
            Ast(i) = PI * fi ^ 2 / 4
            If zs(i) > 0 Then fyd(i) = AsBottom.fyd Else fyd(i) = AsTop.fyd
        Next
        Dim gy(nGeom - 1), gz(nGeom - 1) As Single
        For i As Integer = 1 To nGeom
            gy(i - 1) = fGeom(1, i) : gz(i - 1) = fGeom(2, i)
        Next
        b.ys = ys : b.zs = zs : b.Ast = Ast : b.fyd = fyd : b.nArm = n
        b.gy = gy : b.gz = gz
        b.Es = AsTop.Es
        b.H = Max(ymax - ymin, zmax - zmin)
        Return b.Utnyttjande(fNd, fMy, fMz)
    End Function

    ''' <summary>Ray test: is (y, z) inside the closed polygon fGeom(1..2, 1..n)?</summary>
    Private Shared Function InnanforGeom(ByVal fGeom(,) As Single, ByVal n As Integer, ByVal y As Single, ByVal z As Single) As Boolean
        Dim bIn As Boolean = False
        Dim j As Integer = n
        For i As Integer = 1 To n
            If (fGeom(2, i) > z) <> (fGeom(2, j) > z) Then
                If y < (fGeom(1, j) - fGeom(1, i)) * (z - fGeom(2, i)) / (fGeom(2, j) - fGeom(2, i)) + fGeom(1, i) Then bIn = Not bIn
            End If
            j = i
        Next
        Return bIn
    End Function

    ''' <summary>
    ''' The concrete values of MTPBTG for the chosen class (special concrete through Betong2dll)
    ''' and safety level SFAKT: 2 fck, 3 Ec, 4 fcd, 5 fct, 6 ecu, 7 ec2, 8 n, 9 fctk.
    ''' </summary>
    Private Sub SetFBTG(ByVal SFAKT As Single, ByVal FBTG() As Single)
        With BetongMaterial.Betong
            If .isNonStd Then Betong2dll(0, .NonStd.fcc.num, .NonStd.fct.num, .NonStd.Eck.num, .NonStd.ecu.num / 1000)
            MTPBTG(SFAKT, BetongMaterial.Mattavvikelse.cValueJN, .fck, FBTG)
        End With
    End Sub

    ''' <summary>
    ''' Utilisation, σc and σs [MPa] of section lSnitt (1-based) from the last calculation, and
    ''' the crack width wk [m].
    ''' </summary>
    Public Sub Resultat2ax(ByVal lSnitt As Integer, ByRef fUtn As Single, ByRef fSigmacc As Single, ByRef fSigmast As Single, ByRef fWk As Single)
        Dim lAntal As Integer, bInv As Boolean
        Dim fRk, fZ, fytp, fztp, fytrn, fztrn, fArea, fIy, fIz, fIyz, fysst, fzsst As Single
        basAnalysStdII2ax.ResAnalys2ax(lSnitt, lAntal, bInv, fRk, fZ, fytp, fztp, fytrn, fztrn, fArea, fIy, fIz, fIyz, fSigmacc, fSigmast, fysst, fzsst, "LOAD")
        fUtn = m_Utn(lSnitt)
        fWk = m_Wk(lSnitt)
    End Sub

    ''' <summary>
    ''' The report: the input, then the section data and the stresses of every section.
    ''' </summary>
    Public Sub Report()
        Dim FBTG(9), FBTG0(9) As Single
        Dim ARMBET(3) As String
        Dim FYK(3), FI(3) As Single
        Dim lAntal As Integer = Snittkrafter.antal
        Dim SFAKT As Single = BetongMaterial.Designsituation.sfakt
        Dim MB As String = BetongMaterial.Mattavvikelse.cValueJN

        SetFBTG(SFAKT, FBTG)
        SetFBTG(0, FBTG0)
        With BetongMaterial
            ARMBET(1) = .ArmeringOk.Lista.text : FI(1) = .ArmeringOk.diam.num
            ARMBET(2) = .ArmeringUk.Lista.text : FI(2) = .ArmeringUk.diam.num
            ARMBET(3) = .ArmeringByg.Lista.text : FI(3) = .ArmeringByg.diam.num
            UtIndata2ax(lAntal, SFAKT, MB, .CmOk.num, .CmUk.num, .Dmax.num, FBTG, FBTG0, ARMBET, FYK, FI,
                        Param.kt.num, Param.ecs.num, Param.FIeff.num, Param.srmmax.num, Param.ZetaOk.num, Param.ZetaUk.num,
                        Param.wkmaxOk.num, Param.wkmaxUk.num)
        End With
        ResAnalysSektion2ax(lAntal)
        ResAnalysSigma2ax(lAntal)
    End Sub

    ''' <summary>
    ''' The partial areas and bars of one section in the ultimate state, and the search for the
    ''' strain plane that carries N with a moment parallel to the acting one.
    ''' </summary>
    Private Class clsBrottSnitt
        Public yc(), zc() As Single
        Public Ac As Single
        Public ys(), zs(), Ast(), fyd() As Single
        Public nArm As Integer
        Public fcd, ecu, ec2, nExp, Es As Single
        ''' <summary>Outline points, and the larger of its width and height.</summary>
        Public gy(), gz() As Single
        Public H As Single

        ''' <summary>Compressive concrete stress (positive) for the compressive strain e (positive).</summary>
        Private Function Sigmac(ByVal e As Double) As Double
            If e <= 0 Then Return 0
            If e >= ec2 Then Return fcd
            Return fcd * (1 - (1 - e / ec2) ^ nExp)
        End Function

        ''' <summary>
        ''' Resultants NR, MyR, MzR (tension positive, My positive with tension at z > 0, Mz as
        ''' in Sigmayz) of the plane with ecu at depth 0 and the neutral axis at depth x along the
        ''' direction (cos t, sin t).
        ''' </summary>
        Private Sub Resultant(ByVal t As Double, ByVal x As Double, ByRef NR As Double, ByRef MyR As Double, ByRef MzR As Double)
            Dim ct As Double = Cos(t), st As Double = Sin(t)
            Dim u0 As Double = Double.MaxValue
            Dim F, e As Double
            For i As Integer = 0 To gy.Length - 1
                u0 = Min(u0, gy(i) * ct + gz(i) * st)
            Next
            NR = 0 : MyR = 0 : MzR = 0
            For i As Integer = 0 To yc.Length - 1
                e = ecu * (x - (yc(i) * ct + zc(i) * st - u0)) / x ' compressive strain
                If e > 0 Then
                    F = -Sigmac(e) * Ac
                    NR += F : MyR += F * zc(i) : MzR -= F * yc(i)
                End If
            Next
            For i As Integer = 1 To nArm
                e = ecu * (x - (ys(i) * ct + zs(i) * st - u0)) / x
                ' Steel stress with tension positive; a compressed bar displaces its concrete.
                F = Max(-fyd(i), Min(fyd(i), -e * Es)) * Ast(i)
                If e > 0 Then F += Sigmac(e) * Ast(i)
                NR += F : MyR += F * zs(i) : MzR -= F * ys(i)
            Next
        End Sub

        ''' <summary>The plane of direction t that carries NEd: its moments, False when N is outside the capacity.</summary>
        Private Function Jamvikt(ByVal t As Double, ByVal NEd As Double, ByRef MyR As Double, ByRef MzR As Double, ByRef NRgrans As Double) As Boolean
            Dim xlo As Double = H * 0.0001, xhi As Double = H * 100, xm As Double
            Dim NR As Double
            Resultant(t, xlo, NR, MyR, MzR)
            If NEd >= NR Then NRgrans = NR : Return False
            Resultant(t, xhi, NR, MyR, MzR)
            If NEd <= NR Then NRgrans = NR : Return False
            ' NR falls as the compression zone grows: bisect on log x.
            For k As Integer = 1 To 50
                xm = Sqrt(xlo * xhi)
                Resultant(t, xm, NR, MyR, MzR)
                If NR > NEd Then xlo = xm Else xhi = xm
            Next
            Return True
        End Function

        Public Function Utnyttjande(ByVal NEd As Single, ByVal MyEd As Single, ByVal MzEd As Single) As Single
            Const NVINKEL As Integer = 36
            Dim MEd As Double = Sqrt(MyEd ^ 2 + MzEd ^ 2)
            Dim MyR, MzR, NRgrans As Double
            Dim t0, t1, tm, k0, k1, km As Double
            Dim bFunnen As Boolean = False

            If MEd < 0.000001 Then
                ' Only a normal force: its capacity in tension or compression.
                Dim NR As Double
                If NEd > 0 Then Resultant(0, H * 0.0001, NR, MyR, MzR) Else Resultant(0, H * 100, NR, MyR, MzR)
                If Abs(NR) < 0.000000001 Then Return 0
                Return CSng(NEd / NR)
            End If

            ' The cross product of resisting and acting moment changes sign where they are parallel.
            For k As Integer = 0 To NVINKEL - 1
                t0 = 2 * PI * k / NVINKEL : t1 = 2 * PI * (k + 1) / NVINKEL
                If Not Jamvikt(t0, NEd, MyR, MzR, NRgrans) Then Return CSng(NEd / NRgrans)
                k0 = MyR * MzEd - MzR * MyEd
                If MyR * MyEd + MzR * MzEd <= 0 Then Continue For
                Jamvikt(t1, NEd, MyR, MzR, NRgrans)
                k1 = MyR * MzEd - MzR * MyEd
                If MyR * MyEd + MzR * MzEd <= 0 Or Sign(k0) = Sign(k1) Then Continue For
                For j As Integer = 1 To 30
                    tm = (t0 + t1) / 2
                    Jamvikt(tm, NEd, MyR, MzR, NRgrans)
                    km = MyR * MzEd - MzR * MyEd
                    If Sign(km) = Sign(k0) Then t0 = tm : k0 = km Else t1 = tm
                Next
                bFunnen = True
                Exit For
            Next
            If Not bFunnen Then Return 0
            Return CSng(MEd / Sqrt(MyR ^ 2 + MzR ^ 2))
        End Function
    End Class
End Class
