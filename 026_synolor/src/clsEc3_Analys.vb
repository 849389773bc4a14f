''' <summary>
''' Member check of a rolled I or H profile to SS EN 1993-1-1 (γM0 = γM1 = 1,0): section class,
''' cross-section resistance (6.2), flexural buckling about y and z (6.3.1), lateral torsional
''' buckling (6.3.2.3 with the modification f) and interaction by Annex B (6.61, 6.62), and shear
''' (6.2.6). A class 4 section takes the effective area (EN 1993-1-5) and the elastic moduli.
''' Units: forces kN, moments kNm, lengths m; the profile in mm.
''' The enum enumRandv_Mcr and the list of quantities stand in 027's clsec3_Analys.vb.
''' </summary>
Partial Public Class clsEc3_Analys
    Private Const Ek As Single = 210000.0F   ' N/mm²
    Private Const Gk As Single = 81000.0F    ' N/mm²
    Private Const gammaM0 As Single = 1.0F
    Private Const gammaM1 As Single = 1.0F

    Private m_Profil As clsSteelProfile
    Private m_fy As Single

    ' The governing interaction and shear of the last Analys (Ec3_Log_M, Ec3_Log_V).
    Private m_M(6) As Single, m_FormelM As String, m_Klass As Integer
    Private m_V(2) As Single, m_FormelV As String

    ''' <summary>The profile (record recNr of the profile list) and its steel grade.</summary>
    Public Sub Init(ByVal recNr As Integer, ByVal pSteelGrade As clsSteelGrade)
        m_Profil = clsSteelProfileList.Instance.GetProfile(recNr)
        m_fy = pSteelGrade.fy(m_Profil.tf / 1000.0F)
    End Sub

    ''' <summary>
    ''' Checks one section force. typ: the profile family (buckling curves of rolled I sections
    ''' for HE and IPE, else curve c); forknr 1: fork supports at the ends (k = kw = 1);
    ''' bucklingForhindrad 1: local buckling prevented, class 1; LZ, LY: buckling lengths; NEd
    ''' (tension positive), MyEd, MzEd, VEd; ST: distance between braces of the compressed flange
    ''' (length for Mcr); MKRIT: the moment distribution over ST; THX, RHX: ψ (end moment ratio)
    ''' about y and z. The results are kept for Ec3_Log_M and Ec3_Log_V.
    ''' </summary>
    Public Sub Analys(ByVal typ As String, ByVal forknr As Integer, ByVal bucklingForhindrad As Integer,
                      ByVal LZ As Single, ByVal LY As Single,
                      ByVal NEd As Single, ByVal MyEd As Single, ByVal MzEd As Single, ByVal VEd As Single,
                      ByVal ST As Single, ByVal MKRIT As enumRandv_Mcr, ByVal THX As Single, ByVal RHX As Single)
        Dim p As clsSteelProfile = m_Profil
        Dim fy As Single = m_fy
        Dim eps As Single = CSng(Math.Sqrt(235 / fy))
        Dim Nc As Single = Math.Max(-NEd, 0) * 1000 ' tryck, N
        Dim My As Single = Math.Abs(MyEd) * 1000000.0F, Mz As Single = Math.Abs(MzEd) * 1000000.0F ' Nmm

        Ec3_Log_M(0, 0, 0, 0, 0, 0, 0, "", 0, "INIT")
        Ec3_Log_V(0, 0, "", "INIT")

        '----- Tvärsnittsklass (tabell 5.2)
        Dim cf As Single = (p.b - p.tw - 2 * p.r) / 2
        Dim cw As Single = p.h - 2 * p.tf - 2 * p.r
        Dim klass As Integer = 1
        If bucklingForhindrad <> 1 Then
            Dim kf As Integer = If(cf / p.tf <= 9 * eps, 1, If(cf / p.tf <= 10 * eps, 2, If(cf / p.tf <= 14 * eps, 3, 4)))
            Dim kw As Integer = 1
            Dim sN As Single = Nc / p.Area_mm2
            Dim sM As Single = My * (cw / 2) / p.Iy_mm4
            If sN + sM > 0 Then
                ' Plastisk tryckt del av livet: helt tryckt utan moment, annars med normalkraften i livets mitt.
                Dim alfa As Single = If(My = 0, 1, Math.Min(0.5F * (1 + Nc / (cw * p.tw * fy)), 1))
                Dim psi As Single = (sN - sM) / (sN + sM)
                Dim g1 As Single = If(alfa > 0.5, 396 * eps / (13 * alfa - 1), 36 * eps / alfa)
                Dim g2 As Single = If(alfa > 0.5, 456 * eps / (13 * alfa - 1), 41.5F * eps / alfa)
                Dim g3 As Single = If(psi > -1, 42 * eps / (0.67F + 0.33F * psi), 62 * eps * (1 - psi) * CSng(Math.Sqrt(-psi)))
                Dim ct As Single = cw / p.tw
                kw = If(ct <= g1, 1, If(ct <= g2, 2, If(ct <= g3, 3, 4)))
            End If
            klass = Math.Max(kf, kw)
        End If

        '----- Tvärsnittets bärförmåga (6.2)
        Dim A As Single = p.Area_mm2
        If klass = 4 Then
            ' Effektiv bredd (EN 1993-1-5, 4.4): livet med ψ = 1 (kσ = 4), flänsarnas utstick (kσ = 0,43).
            A = A - (1 - Rho(cw / p.tw / (28.4F * eps * 2), 0.22F, 0.673F)) * cw * p.tw
            A = A - 4 * (1 - Rho(cf / p.tf / (28.4F * eps * CSng(Math.Sqrt(0.43))), 0.188F, 0.748F)) * cf * p.tf
        End If
        Dim Wy As Single = If(klass <= 2, p.Wply_mm3, p.Wely_mm3)
        Dim Wz As Single = If(klass <= 2, p.Wplz_mm3, p.Welz_mm3)
        Dim NRk As Single = If(NEd > 0, p.Area_mm2, A) * fy
        Dim MyRk As Single = Wy * fy
        Dim MzRk As Single = Wz * fy

        ' Tvärkraft (6.2.6) och dess inverkan på momentkapaciteten (6.2.8, 6.30)
        Dim VplRd As Single = p.Avz_mm2 * fy / CSng(Math.Sqrt(3)) / gammaM0
        Dim VEdN As Single = Math.Abs(VEd) * 1000
        Ec3_Log_V(VplRd / 1000, VEdN / VplRd, "6.17", "SMAX")
        If VEdN > 0.5 * VplRd Then
            Dim rho As Single = (2 * VEdN / VplRd - 1) ^ 2
            Dim Aw As Single = (p.h - 2 * p.tf) * p.tw
            MyRk = Math.Min(MyRk, (Wy - rho * Aw * Aw / (4 * p.tw)) * fy)
        End If

        Dim utn As Single
        Dim n As Single = Math.Abs(NEd) * 1000 / (NRk / gammaM0)
        If klass <= 2 And (My > 0 Or Mz > 0) Then
            ' 6.2.9.1: plastiska momentkapaciteter reducerade för normalkraft, 6.41
            Dim aw As Single = Math.Min((p.Area_mm2 - 2 * p.b * p.tf) / p.Area_mm2, 0.5F)
            Dim MNy As Single = Math.Min(MyRk * (1 - n) / (1 - 0.5F * aw), MyRk) / gammaM0
            Dim MNz As Single = If(n <= aw, MzRk, MzRk * (1 - ((n - aw) / (1 - aw)) ^ 2)) / gammaM0
            If n >= 1 Or MNy <= 0 Or MNz <= 0 Then
                utn = n + My / (MyRk / gammaM0) + Mz / (MzRk / gammaM0)
            Else
                utn = (My / MNy) ^ 2 + (Mz / MNz) ^ Math.Max(5 * n, 1)
            End If
            Ec3_Log_M(NRk / gammaM0 / 1000, 1, 1, MNy / 1000000.0F, 1, MNz / 1000000.0F, utn, "6.41", klass, "SMAX")
        Else
            ' 6.2.1(7): linjär summa
            utn = n + My / (MyRk / gammaM0) + Mz / (MzRk / gammaM0)
            Ec3_Log_M(NRk / gammaM0 / 1000, 1, 1, MyRk / gammaM0 / 1000000.0F, 1, MzRk / gammaM0 / 1000000.0F, utn, If(NEd > 0, "6.5", "6.2"), klass, "SMAX")
        End If

        '----- Knäckning (6.3.1)
        Dim lamY As Single = CSng(Math.Sqrt(NRk / (Math.PI ^ 2 * Ek * p.Iy_mm4 / (LY * 1000) ^ 2)))
        Dim lamZ As Single = CSng(Math.Sqrt(NRk / (Math.PI ^ 2 * Ek * p.Iz_mm4 / (LZ * 1000) ^ 2)))
        Dim alfaY, alfaZ, alfaLT As Single
        If typ.StartsWith("HE") Or typ.StartsWith("IPE") Then
            ' Tabell 6.2 (valsade I-profiler) och 6.5
            If p.h / p.b > 1.2 Then
                alfaY = If(p.tf <= 40, 0.21F, 0.34F) : alfaZ = If(p.tf <= 40, 0.34F, 0.49F)
            Else
                alfaY = If(p.tf <= 100, 0.34F, 0.76F) : alfaZ = If(p.tf <= 100, 0.49F, 0.76F)
            End If
            alfaLT = If(p.h / p.b <= 2, 0.34F, 0.49F)
        Else
            alfaY = 0.49F : alfaZ = 0.49F : alfaLT = 0.49F
        End If
        Dim chiY As Single = Chi(lamY, alfaY)
        Dim chiZ As Single = Chi(lamZ, alfaZ)

        '----- Vippning (6.3.2.3): Mcr med C1 = 1/kc² (tabell 6.6), last i skjuvcentrum, k = kw = 1
        Dim kc As Single = KcMoment(MKRIT, THX)
        Dim L As Single = Math.Max(ST, 0.001F) * 1000
        Dim Mcr As Single = CSng(1 / kc ^ 2 * Math.PI ^ 2 * Ek * p.Iz_mm4 / L ^ 2 *
                                 Math.Sqrt(p.Iw_mm6 / p.Iz_mm4 + L ^ 2 * Gk * p.It_mm4 / (Math.PI ^ 2 * Ek * p.Iz_mm4)))
        Dim lamLT As Single = CSng(Math.Sqrt(MyRk / Mcr))
        Dim chiLT As Single = 1
        If lamLT > 0.4 Then
            Dim fiLT As Single = 0.5F * (1 + alfaLT * (lamLT - 0.4F) + 0.75F * lamLT ^ 2)
            chiLT = CSng(Math.Min(Math.Min(1 / (fiLT + Math.Sqrt(fiLT ^ 2 - 0.75F * lamLT ^ 2)), 1), 1 / lamLT ^ 2))
            Dim f As Single = CSng(Math.Min(1 - 0.5 * (1 - kc) * (1 - 2 * (lamLT - 0.8) ^ 2), 1))
            chiLT = Math.Min(chiLT / f, 1)
        End If

        '----- Interaktion (6.61, 6.62), faktorer enligt bilaga B
        Dim NbyRd As Single = chiY * NRk / gammaM1, NbzRd As Single = chiZ * NRk / gammaM1
        Dim MbRd As Single = chiLT * MyRk / gammaM1, MzRd As Single = MzRk / gammaM1
        Dim ny As Single = Nc / NbyRd, nz As Single = Nc / NbzRd
        If My = 0 And Mz = 0 Then
            If Nc > 0 Then
                Ec3_Log_M(NbyRd / 1000, chiY, 0, 0, 0, 0, ny, "6.46y", klass, "SMAX")
                Ec3_Log_M(NbzRd / 1000, chiZ, 0, 0, 0, 0, nz, "6.46z", klass, "SMAX")
            End If
        Else
            Dim Cmy As Single = CmMoment(MKRIT, THX)
            Dim Cmz As Single = Math.Max(0.6F + 0.4F * RHX, 0.4F)
            Dim CmLT As Single = Cmy
            Dim kyy, kzz, kyz, kzy As Single
            If klass <= 2 Then
                kyy = Cmy * Math.Min(1 + (lamY - 0.2F) * ny, 1 + 0.8F * ny)
                kzz = Cmz * Math.Min(1 + (2 * lamZ - 0.6F) * nz, 1 + 1.4F * nz)
                kyz = 0.6F * kzz
                If chiLT >= 1 Then
                    kzy = 0.6F * kyy
                ElseIf lamZ < 0.4 Then
                    kzy = Math.Min(0.6F + lamZ, 1 - 0.1F * lamZ * nz / (CmLT - 0.25F))
                Else
                    kzy = Math.Max(1 - 0.1F * lamZ * nz / (CmLT - 0.25F), 1 - 0.1F * nz / (CmLT - 0.25F))
                End If
            Else
                kyy = Cmy * Math.Min(1 + 0.6F * lamY * ny, 1 + 0.6F * ny)
                kzz = Cmz * Math.Min(1 + 0.6F * lamZ * nz, 1 + 0.6F * nz)
                kyz = kzz
                If chiLT >= 1 Then
                    kzy = 0.8F * kyy
                Else
                    kzy = Math.Max(1 - 0.05F * lamZ * nz / (CmLT - 0.25F), 1 - 0.05F * nz / (CmLT - 0.25F))
                End If
            End If
            utn = ny + kyy * My / MbRd + kyz * Mz / MzRd
            Ec3_Log_M(NbyRd / 1000, chiY, kyy, MbRd / 1000000.0F, kyz, MzRd / 1000000.0F, utn, "6.61", klass, "SMAX")
            utn = nz + kzy * My / MbRd + kzz * Mz / MzRd
            Ec3_Log_M(NbzRd / 1000, chiZ, kzy, MbRd / 1000000.0F, kzz, MzRd / 1000000.0F, utn, "6.62", klass, "SMAX")
        End If
    End Sub

    ''' <summary>Reduction factor χ (6.49) for relative slenderness lam and imperfection alfa.</summary>
    Private Function Chi(ByVal lam As Single, ByVal alfa As Single) As Single
        If lam <= 0.2 Then Return 1
        Dim fi As Single = 0.5F * (1 + alfa * (lam - 0.2F) + lam ^ 2)
        Return CSng(Math.Min(1 / (fi + Math.Sqrt(fi ^ 2 - lam ^ 2)), 1))
    End Function

    ''' <summary>Effective width factor ρ (EN 1993-1-5, 4.2, 4.3) for plate slenderness lam.</summary>
    Private Function Rho(ByVal lam As Single, ByVal k As Single, ByVal lamGrans As Single) As Single
        If lam <= lamGrans Then Return 1
        Return Math.Min((lam - k) / lam ^ 2, 1)
    End Function

    ''' <summary>The correction factor kc of table 6.6 for the moment distribution.</summary>
    Private Function KcMoment(ByVal MKRIT As enumRandv_Mcr, ByVal psi As Single) As Single
        Select Case MKRIT
            Case enumRandv_Mcr.eAndmoment : Return 1 / (1.33F - 0.33F * psi)
            Case enumRandv_Mcr.eJamtutbredd_L_L : Return 0.94F
            Case enumRandv_Mcr.ePunktlastiMitten_L_L : Return 0.86F
            Case enumRandv_Mcr.eJamtutbredd_I_I : Return 0.9F
            Case enumRandv_Mcr.ePunktlastiMitten_I_I : Return 0.77F
            Case enumRandv_Mcr.eJamtutbredd_L_I : Return 0.91F
            Case enumRandv_Mcr.ePunktlastiMitten_L_I : Return 0.82F
            Case Else : Return 1
        End Select
    End Function

    ''' <summary>
    ''' The equivalent moment factor Cm of table B.3: 0,6 + 0,4ψ for end moments; for a span load
    ''' from αs = Ms/Mh of the distribution (simply supported: αh = 0).
    ''' </summary>
    Private Function CmMoment(ByVal MKRIT As enumRandv_Mcr, ByVal psi As Single) As Single
        Select Case MKRIT
            Case enumRandv_Mcr.eAndmoment : Return Math.Max(0.6F + 0.4F * psi, 0.4F)
            Case enumRandv_Mcr.eJamtutbredd_L_L : Return 0.95F
            Case enumRandv_Mcr.ePunktlastiMitten_L_L : Return 0.9F
            Case enumRandv_Mcr.eJamtutbredd_I_I : Return 0.1F + 0.8F * 0.5F              ' αs = -1/2
            Case enumRandv_Mcr.ePunktlastiMitten_I_I : Return 0.8F * 1.0F               ' αs = -1
            Case enumRandv_Mcr.eJamtutbredd_L_I : Return 0.1F + 0.8F * 0.5625F         ' αs = -9/16
            Case enumRandv_Mcr.ePunktlastiMitten_L_I : Return 0.8F * 5.0F / 6.0F        ' αs = -5/6
            Case Else : Return 1
        End Select
    End Function

    ' *************************************************************************************************
    '***** Spara eller hämta maxinteraktion och vilken ekvation som ger maxinteraktion *****
    ' "SMAX" sparar när utnyttjandegraden är högre än den sparade, "LOAD" hämtar, "INIT" nollställer.
    ' iKlass: tvärsnittsklassen.
    ' *************************************************************************************************
    Public Sub Ec3_Log_M(ByRef NRd As Single, ByRef kN As Single, ByRef kMy As Single, ByRef MyRd As Single, ByRef kMz As Single, ByRef MzRd As Single,
                         ByRef UtnGrd As Single, ByRef szFormel As String, ByRef iKlass As Integer, ByVal szComnd As String)
        Select Case szComnd
            Case "SMAX"
                If UtnGrd > m_M(6) Or m_FormelM = "" Then
                    m_M = {NRd, kN, kMy, MyRd, kMz, MzRd, UtnGrd}
                    m_FormelM = szFormel
                    m_Klass = iKlass
                End If
            Case "LOAD"
                NRd = m_M(0) : kN = m_M(1) : kMy = m_M(2) : MyRd = m_M(3) : kMz = m_M(4) : MzRd = m_M(5) : UtnGrd = m_M(6)
                szFormel = m_FormelM
                iKlass = m_Klass
            Case "INIT"
                ReDim m_M(6)
                m_FormelM = ""
                m_Klass = 0
        End Select
    End Sub

    Public Sub Ec3_Log_V(ByRef VRd As Single, ByRef UtnGrd As Single, ByRef szFormel As String, ByVal szComnd As String)
        Select Case szComnd
            Case "SMAX"
                If UtnGrd > m_V(1) Or m_FormelV = "" Then
                    m_V = {VRd, UtnGrd, 0}
                    m_FormelV = szFormel
                End If
            Case "LOAD"
                VRd = m_V(0) : UtnGrd = m_V(1)
                szFormel = m_FormelV
            Case "INIT"
                ReDim m_V(2)
                m_FormelV = ""
        End Select
    End Sub

    ''' <summary>
    ''' The check in the report (cyraDex.Doc): profile, grade and buckling inputs, the buckling
    ''' lengths, then per section force (1 to antal, from Construction.log) the governing
    ''' interaction and the shear.
    ''' </summary>
    Public Sub Report(ByVal prgId As Integer, ByVal antal As Integer, ByVal InputData As clsSteelInputData, ByVal Section As clsSteelProfile)
        Dim fNEd, fNRd, fk1, fMyEd, fMyRd, fk2, fMzEd, fMzRd, fUtngrd, fVEd, fVRd As Single
        Dim szFormel As String = Nothing
        Dim t(13) As String
        t(0) = "Profil................................................ "
        t(1) = "Stålkvalitet.......................................... "
        t(2) = "Sträckgräns, fy....................................... ---.-  MPa"
        t(3) = "Area, A............................................... -----  mm²"
        t(4) = "Böjmotstånd, Wpl,y / Wpl,z............................ -----/-----  10³mm³"
        t(5) = "Tröghetsmoment, Iy / Iz............................... -----/-----  10⁶mm4"
        t(6) = "Vridstyvhet It / välvstyvhet Iw....................... -----/-----  10³mm4/10⁹mm6"
        t(7) = "Bucklingsförhindrad................................... "
        t(8) = "Stagning av tryckt fläns.............................. "
        t(9) = "Kontinuerligt stagad.................................. "
        t(10) = "Avstånd mellan stagpunkter tryckt fläns............... --.-  m"
        t(11) = "Momentfördelning...................................... "
        t(12) = "ψ..................................................... -.--"

        With cyraDex.Doc
            .AddRows(2)
            .AddRub("Analys av stålprofil enligt SS EN 1993-1-1...@")
            .AddRows(1)
            .AddWrite({"A", "T56", "A"}, t(0), Section.Desc)
            .AddWrite({"A", "T56", "A"}, t(1), InputData.pSteelGrade.Description())
            .AddWrite({"A", "T56", "F5.1"}, t(2), m_fy)
            .AddWrite({"A", "T56", "F5.0"}, t(3), Section.Area_mm2)
            .AddWrite({"A", "T56", "F5.1", "1X", "F5.1"}, t(4), Section.Wply_mm3 / 1000, Section.Wplz_mm3 / 1000)
            .AddWrite({"A", "T56", "F5.1", "1X", "F5.1"}, t(5), Section.Iy_mm4 / 1000000.0, Section.Iz_mm4 / 1000000.0)
            .AddWrite({"A", "T56", "F5.1", "1X", "F5.1"}, t(6), Section.It_mm4 / 1000, Section.Iw_mm6 / 1000000000.0)
            .AddWrite({"A", "T56", "A"}, t(7), InputData.BuckForh.cValueJN)
            .AddWrite({"A", "T56", "A"}, t(8), InputData.Stagad_Veka.cValueJN)
            If InputData.Stagad_Veka.Value Then
                .AddWrite({"A", "T56", "A"}, t(9), InputData.Stagad_Kontinuerligt.cValueJN)
                If Not InputData.Stagad_Kontinuerligt.Value Then .AddWrite({"A", "T56", "F5.1"}, t(10), InputData.L1Ok.num)
            Else
                .AddWrite({"A", "T56", "A"}, t(11), InputData.MomentfordelningLista.text)
                If InputData.ShowPsi Then .AddWrite({"A", "T56", "F5.2"}, t(12), InputData.psi.num)
            End If
        End With
        cyraDex.Construction.log.Report()

        t(0) = "Interaktion.................................................@"
        t(1) = "   Normalkraft.. y-axeln............ z-axeln............ Totalt.........."
        t(2) = " nr     NRd   E/R     k    MyRd   E/R     k    MzRd   E/R  Utngrd  Ekvation"
        t(3) = "         kN                 kNm                 kNm                        "
        With cyraDex.Doc
            .BeginTable(5)
            For i As Integer = 1 To antal
                If .PrintHeading(1) Then
                    .AddRows(2)
                    .AddText(t(0))
                    .AddRows(1)
                    .AddText(t(1))
                    .AddText(t(2))
                    .AddText(t(3))
                End If
                cyraDex.Construction.log.Ec_Log_M(i, fNEd, fNRd, fk1, fMyEd, fMyRd, fk2, fMzEd, fMzRd, fUtngrd, szFormel, "LOAD")
                .AddWrite({"I3", "F8.0", "A", "A", "F8.1", "A", "A", "F8.1", "A", "F8.2", "2X", "A"},
                          i, fNRd, Kvot(fNEd, fNRd), Faktor(fMyEd, fk1), fMyRd, Kvot(fMyEd, fMyRd), Faktor(fMzEd, fk2), fMzRd, Kvot(fMzEd, fMzRd), fUtngrd, szFormel)
            Next
            .EndTable()

            t(0) = "Tvärkraft..................................................@"
            t(1) = " nr     VEd     VRd  Utngrd  Ekvation"
            t(2) = "         kN      kN                  "
            .BeginTable(5)
            For i As Integer = 1 To antal
                cyraDex.Construction.log.Ec_Log_V(i, fVEd, fVRd, fUtngrd, szFormel, "LOAD")
                If Math.Abs(fVEd) > 0.001 Then
                    If .PrintHeading(1) Then
                        .AddRows(2)
                        .AddText(t(0))
                        .AddRows(1)
                        .AddText(t(1))
                        .AddText(t(2))
                    End If
                    .AddWrite({"I3", "F8.1", "F8.1", "F8.2", "2X", "A"}, i, fVEd, fVRd, fUtngrd, szFormel)
                End If
            Next
            .EndTable()
        End With
    End Sub

    ''' <summary>The interaction factor k of a moment in 6 columns; blank when there is no moment.</summary>
    Private Function Faktor(ByVal E As Single, ByVal k As Single) As String
        If Math.Abs(E) > 0 Then Return cyraDex.Doc.Format_Flyttal(k, 6, 2)
        Return StrDup(6, " ")
    End Function

    ''' <summary>|E/R| in 6 columns; blank when the resistance is not positive.</summary>
    Private Function Kvot(ByVal E As Single, ByVal R As Single) As String
        If R > 0 And Math.Abs(E) > 0 Then Return cyraDex.Doc.Format_Flyttal(Math.Abs(E / R), 6, 2)
        Return StrDup(6, " ")
    End Function
End Class
