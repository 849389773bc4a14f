' Computes the second-order (buckling) moment for a column, and also stores its input and writes
' its report lines. The owner first sets Ic, Ac and Ztp. It then calls SetLcr to get the buckling
' length and minimum eccentricity, and CalcIs to get the reinforcement inertia. Finally MII
' combines these with the creep number, the moment distribution and the Euler case to get a
' stiffness, a critical load and a magnified moment. MII keeps its intermediate values in private
' fields, so Report prints the values from the last MII run.
Option Strict Off
Option Explicit On

Public Class clsPelare
    Public NEd_SLS As clsFlyttal
    Public MEd_SLS As clsFlyttal
    Private Lcr As Single
    Public Kryptal As clsFlyttal

    Public Krokningsfordelning As clsAlternativLista 'Val av krokningsfordelning Sinusformad, triangulär

    ''' <summary>
    ''' Es multiplies the reinforcement inertia I_s inside EI; gamma divides fck to give fcd.
    ''' </summary>
    Private Const Es As Single = 200000
    Private Const gamma As Single = 1.5
    Private Const gammacE As Single = 1.2
    Private FIeff_betong As Single
    Private EI As Single
    Private beta As Single
    Private lambda As Single
    Private Ncr As Single

    ''' <summary>
    ''' These values must match the order of Euler's AddItem calls, because Euler.Index is compared
    ''' against them.
    ''' </summary>
    Protected Enum enumEuler
        eEulerPendel = 0
        eEulerKonsolStagad = 1
        eEulerKonsol = 2
    End Enum
    Public PelarLangd As clsFlyttal
    Public AntalPelare As clsFlyttal
    Public Euler As clsAlternativLista
    Private M0Ed As Single


    Public Sub New()
        MyBase.New()
        NEd_SLS = New clsFlyttal
        MEd_SLS = New clsFlyttal
        Kryptal = New clsFlyttal
        Krokningsfordelning = New clsAlternativLista
        PelarLangd = New clsFlyttal
        AntalPelare = New clsFlyttal
        Euler = New clsAlternativLista

        ' Ranges and defaults; Initialize in clsEc220 overrides several of these defaults.
        NEd_SLS.MinTal = -10000
        NEd_SLS.MaxTal = 0
        NEd_SLS.FormatTal = "#0.00"
        NEd_SLS.num = -100

        MEd_SLS.MinTal = 0
        MEd_SLS.MaxTal = 1000
        MEd_SLS.FormatTal = "#0.00"
        MEd_SLS.num = 90

        Kryptal.MinTal = 0
        Kryptal.MaxTal = 10
        Kryptal.FormatTal = "#0.00"
        Kryptal.num = 2.0

        ' The item order fixes what each Index means: MII maps 0..3 to KappaConst 12, 9.6, 10 and
        ' 8, so reordering these items changes the results.
        Krokningsfordelning.MaxAntal = 4 'Tar max 4 alternativ
        Krokningsfordelning.AddItem = "Triangulär"
        Krokningsfordelning.AddItem = "Parabolisk"
        Krokningsfordelning.AddItem = "Sinusformad"
        Krokningsfordelning.AddItem = "Rektangulär"
        Krokningsfordelning.Index = 0 'sätter den valda till 0 som aktiv

        Euler.MaxAntal = 3
        Euler.AddItem = "Pendel"
        Euler.AddItem = "Konsol stagad"
        Euler.AddItem = "Konsol"

        PelarLangd.MinTal = 0
        PelarLangd.MaxTal = 20
        PelarLangd.FormatTal = "0.0"
        PelarLangd.num = 10
        AntalPelare.MinTal = 0
        AntalPelare.MaxTal = 30
        AntalPelare.FormatTal = "0"
        AntalPelare.num = 1
    End Sub


    ''' <summary>
    ''' The buckling length is 1.0, 0.8 or 2.1 times PelarLangd, chosen by the Euler case, e.g.
    ''' length 5 as Konsol gives Lcr 10.5. An Index outside 0..2 leaves Lcr unchanged.
    ''' </summary>
    Public Sub SetLcr(ByVal h As Single)
        Select Case Euler.Index
            Case enumEuler.eEulerPendel
                Lcr = PelarLangd.num
            Case enumEuler.eEulerKonsolStagad
                Lcr = PelarLangd.num * 0.8
            Case enumEuler.eEulerKonsol
                Lcr = PelarLangd.num * 2.1
        End Select
        ' The minimum eccentricity is the larger of 0.02 and h/30, so h 0.45 gives 0.02 and h 0.9
        ' gives 0.03.
        e0 = Math.Max(0.02, h / 30)
    End Sub
    ''' <summary>
    ''' Needs Ic, Ac, Ztp, SetLcr and CalcIs done first; without CalcIs, I_s is 0 and EI has only
    ''' the concrete term. The status is returned and the moment is written to MII_res.
    ''' </summary>
    Public Function MII(ByRef MEdULS As Single _
                        , ByRef NEd As Single _
                        , ByRef MEdSLS As Single _
                        , ByRef fck As Single _
                        , ByRef Ecd As Single _
                        , ByRef MII_res As Single) As enumRebarStatusCode

        ' The first-order moment includes the minimum eccentricity and, only for Konsol, the
        ' inclination term from esned.
        M0Ed = MEdULS + Math.Abs(NEd) * (e0 + esned())
        ' The effective creep scales Kryptal by the SLS/ULS moment ratio; a near-zero SLS moment
        ' uses Kryptal unchanged.
        If Math.Abs(MEdSLS) > 0.001 Then
            FIeff_betong = Kryptal.num * Math.Abs(MEdSLS / MEdULS)
        Else
            FIeff_betong = Kryptal.num
        End If
        Dim Kt As Single = 1   'för visst kryptal
        Dim alfa_cc As Single = (fck / 20) ^ 0.5
        Dim fcd As Single = fck / gamma
        ' NRk is the axial force over Ac*fcd, and lambda is Lcr over the radius of gyration
        ' sqrt(Ic/Ac).
        Dim NRk As Single = Math.Abs(NEd) / (Ac * fcd)
        Dim EtaDx As Single
        lambda = Lcr / ((Ic / Ac) ^ 0.5)
        ' The concrete stiffness factor is capped at 0.2 before the alfa_cc and creep adjustments:
        ' NRk 0.3, lambda 60, fck 30 and FIeff 2 give min(0.106, 0.2)*1.225/3 ≈ 0.043.
        EtaDx = (Math.Min(NRk * lambda / 170, 0.2) * alfa_cc / (1 + FIeff_betong))
        EI = EtaDx * Ecd * Ic + Kt * Es * I_s

        Dim KappaConst As Single
        Select Case Krokningsfordelning.Index
            Case 0
                KappaConst = 12
            Case 1
                KappaConst = 9.6
            Case 2
                KappaConst = 10
            Case 3
                KappaConst = 8
        End Select

        ' Sinusformad (KappaConst 10) gives beta ≈ 0.987; Ncr is the Euler load.
        beta = (Math.PI ^ 2) / KappaConst
        Ncr = (Math.PI ^ 2) * EI / (Lcr ^ 2)

        ' When Ncr is below |NEd|, the column is flagged unstable and MII_res is set to three
        ' times M0Ed. Otherwise the moment is magnified by 1 + beta/(Ncr/|NEd| - 1), so a ratio of
        ' 5 with beta 0.987 gives about 1.247 times M0Ed.
        If Ncr < Math.Abs(NEd) Then
            MII_res = M0Ed * 3
            Return enumRebarStatusCode.ColumnInstable
        Else
            MII_res = M0Ed * (1 + beta / (Ncr / Math.Abs(NEd) - 1))
            Return enumRebarStatusCode.Ok
        End If
    End Function
    Public Ic As Single
    Public Ac As Single
    Public Ztp As Single
    ''' <summary>
    ''' Reinforcement inertia about Ztp, from the top and bottom bar depths and areas; it must run
    ''' before MII so that EI includes it.
    ''' </summary>
    Public Sub CalcIs(ByRef dok As Single, ByRef ArmAreaOk As Single, ByRef duk As Single, ByRef ArmAreaUk As Single)
        I_s = ((dok - Ztp) ^ 2) * ArmAreaOk + ((duk - Ztp) ^ 2) * ArmAreaUk
    End Sub
    Private I_s As Single
    Private e0 As Single
    ''' <summary>
    ''' Inclination eccentricity, nonzero only for Konsol: c is 2/sqrt(PelarLangd) clamped to the
    ''' range 2/3..1, and m = sqrt((1 + 1/n)/2). Length 5 with one column gives c 0.894, m 1 and a
    ''' result of about 0.0224; length 16 with four columns gives c 2/3, m 0.791 and about 0.0422.
    ''' </summary>
    Public Function esned() As Single
        If Euler.Index = enumEuler.eEulerKonsol Then
            Dim n As Single = AntalPelare.num
            Dim c As Single = Math.Min(Math.Max(2 / PelarLangd.num ^ 0.5, 2 / 3), 1)
            Dim m As Single = Math.Sqrt(1 / 2 * (1 + 1 / n))

            Return 0.005 * c * m * PelarLangd.num

        End If
        Return 0
    End Function

    ''' <summary>
    ''' Each value goes under a fixed enumInPar key that GetIndataParam reads back, and the moment
    ''' distribution index uses the Randvillkor key. A new field therefore needs matching lines in
    ''' both methods.
    ''' </summary>
    Public Sub SetIndataParam()

        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_MEd2_Lengd, PelarLangd.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_MEd2_FI_betong, Kryptal.num, 0, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eLastKomb_MEd2_Randvillkor, Krokningsfordelning.Index, 0, 0)

        cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelare_euler, Euler.Index, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelare_AntalPelare, AntalPelare.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Bruks_rad_SNd, NEd_SLS.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_bruks_rad_Smdy, MEd_SLS.num, 0, 0)
    End Sub
    Public Sub GetIndataParam()
        PelarLangd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_MEd2_Lengd, 0, 0)
        Kryptal.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_MEd2_FI_betong, 0, 0)
        Krokningsfordelning.Index = CInt(cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLastKomb_MEd2_Randvillkor, 0, 0))
        Euler.Index = cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelare_euler, 0, 0)
        AntalPelare.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelare_AntalPelare, 0, 0)
        NEd_SLS.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Bruks_rad_SNd, 0, 0)
        MEd_SLS.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_bruks_rad_Smdy, 0, 0)
    End Sub

    ''' <summary>
    ''' Prints the fields stored by the last SetLcr and MII run, so calling it earlier prints zeros
    ''' or stale values. The eccentricities, EI, Ncr and M0Ed are multiplied by 1000 for output.
    ''' </summary>
    Public Sub Report(ByVal MEdULS As Single, ByVal NEdULS As Single, ByVal Nexc As Single)
        Dim szRad(15) As String

        szRad(0) = "Pelarlängd............................ ---.-- m"
        szRad(1) = "Kryptal............................... ---.-- "
        szRad(2) = "NEd SLS............................... ---.-- kN"
        szRad(3) = "MEd SLS............................... ---.-- kNm"
        szRad(4) = "NEd ULS............................... ---.-- kN"
        szRad(5) = "MEd ULS............................... ---.-- kNm"
        szRad(6) = "Normalkraftens excentricitet.......... ---.-- mm"
        szRad(7) = "Snedställning, ei..................... ---.-- mm"
        szRad(8) = "Minsta excentricitet, e0.............. ---.-- mm"
        szRad(9) = "Effektivt kryptal..................... ---.-- "
        szRad(10) = "Knäcklängd, l0........................ ---.-- m"
        szRad(11) = "Lambda................................ ---.-- "
        szRad(12) = "Böjstyvheten, EI...................... ---.-- kNm2"
        szRad(13) = "Beta.................................. ---.-- "
        szRad(14) = "Kritisk knäcklast, NB................. ---.-- kN"
        szRad(15) = "M0Ed.................................. ---.-- kNm"

        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText("Andra ordningen, " & Krokningsfordelning.text & " momentfördelning..@")
        cyraDex.Doc.AddRows(1)

        cyraDex.Doc.AddWrite(New String() {"A", "T40", "F6.2"}, szRad(0), PelarLangd.num)
        cyraDex.Doc.AddWrite(New String() {"A", "T40", "F6.2"}, szRad(1), Kryptal.num)
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddWrite(New String() {"A", "T40", "F6.0"}, szRad(2), NEd_SLS.num)
        cyraDex.Doc.AddWrite(New String() {"A", "T40", "F6.0"}, szRad(3), MEd_SLS.num)
        cyraDex.Doc.AddWrite(New String() {"A", "T40", "F6.0"}, szRad(4), NEdULS)
        cyraDex.Doc.AddWrite(New String() {"A", "T40", "F6.0"}, szRad(5), MEdULS)
        cyraDex.Doc.AddWrite(New String() {"A", "T40", "F6.0"}, szRad(6), Nexc * 1000)
        cyraDex.Doc.AddRows(1)
        ' The inclination line is printed only for Euler index 2, the Konsol case, which is the
        ' only case where esned is nonzero.
        If Euler.Index = 2 Then cyraDex.Doc.AddWrite(New String() {"A", "T40", "F6.0"}, szRad(7), esned() * 1000)
        cyraDex.Doc.AddWrite(New String() {"A", "T40", "F6.0"}, szRad(8), e0 * 1000)
        cyraDex.Doc.AddWrite(New String() {"A", "T40", "F6.2"}, szRad(9), FIeff_betong)
        cyraDex.Doc.AddWrite(New String() {"A", "T40", "F6.1"}, szRad(10), Lcr)
        cyraDex.Doc.AddWrite(New String() {"A", "T40", "F6.1"}, szRad(11), lambda)
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddWrite(New String() {"A", "T40", "F6.0"}, szRad(12), EI * 1000)
        cyraDex.Doc.AddWrite(New String() {"A", "T40", "F6.2"}, szRad(13), beta)
        cyraDex.Doc.AddWrite(New String() {"A", "T40", "F6.0"}, szRad(14), Ncr * 1000)
        cyraDex.Doc.AddWrite(New String() {"A", "T40", "F6.1"}, szRad(15), M0Ed * 1000)

    End Sub
End Class
