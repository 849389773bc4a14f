' Sizes a reinforced-concrete pile cap under one square column with a strut-and-tie model and
' writes the results to the program's report. Inputs live in clsFlyttal fields. GetIndataParam
' fills them from cyraDex.InputParam and SetIndataParam writes them back. GetIndataParam ends with
' Modifierad, which always reruns calc. calc derives the pile loads, iterates the strut angle in
' FindTeta, and stores forces, node stresses, tie areas, crack widths and splitting capacity in
' class fields and in Res_x/Res_y. The drawing helpers and Report only read those fields, so calc
' must have run after the last input change.
Imports System.Math

Public Class clsEc241
    ''' <summary>
    ''' Pile layout: its Index picks the 2, 3, 4 or 6 pile branch in calc and Report, Npalar divides
    ''' the column load, and NDragband_x/_y give the tie counts.
    ''' </summary>
    Public Plinttyp As New clsPlinttyp()
    ''' <summary>
    ''' Column loads for the two limit states, used as kN without scaling; Report prints them as
    ''' they are.
    ''' </summary>
    Public Qbrott As New clsFlyttal(0, 99999, "#0", 3200)
    Public Qbruks As New clsFlyttal(0, 99999, "#0", 1900)
    ''' <summary>
    ''' Geometry inputs are in metres, since Report multiplies each by 1000 before printing it under
    ''' a mm label. Plattakx/ky are edge distances to the pile centres, because calc subtracts twice
    ''' each from the cap size to get the centre spacing.
    ''' </summary>
    Public PelarDim As New clsFlyttal(0.1!, 9.9!, "#0", 0.3!)
    Public Plattabx As New clsFlyttal(0.1!, 9.9!, "#0", 1.5!)
    Public Plattaby As New clsFlyttal(0.1!, 9.9!, "#0", 1.2!)
    Public Plattakx As New clsFlyttal(0.1!, 0.5!, "#0", 0.275!)
    Public Plattaky As New clsFlyttal(0.1!, 0.5!, "#0", 0.275!)
    Public Plattah As New clsFlyttal(0.1!, 2.0!, "#0", 0.85!)
    Public PalBredd As New clsFlyttal(0.1!, 1.5!, "#0", 0.25!)
    Public PalIngjutsLangd As New clsFlyttal(0.05!, 0.4!, "#0", 0.1!)
    Public PalTolerans As New clsFlyttal(0.0!, 0.15!, "#0", 0.1!)
    ''' <summary>
    ''' Two instances of the same class, told apart only by the Kant value the constructor sets.
    ''' </summary>
    Public OkMiljo As New clsSS137010()
    Public UkMiljo As New clsSS137010()
    Public Betongmaterial As New clsConcreteMaterial()
    Public section As New clsSection
    Public SectionDimConcreteSLS As New clsSectionConcreteSLS

    Public AsTop As New clsRebar
    Public AsBottom As New clsRebar
    Public Parametrar As New clsParam
    ''' <summary>
    ''' Captured from Betongmaterial.Betong when the object is built; field initializers run in
    ''' declaration order, so Betongmaterial already exists here. Modifierad checks this reference
    ''' for changes.
    ''' </summary>
    Public betong As clsConcrete = Betongmaterial.Betong
    ''' <summary>
    ''' Per-direction tie results. calc clears both on each run, and Res_y only receives values for
    ''' layouts other than two piles.
    ''' </summary>
    Public Res_x As New clsPlintResult
    Public Res_y As New clsPlintResult
    Public Graphics As clsGraphics = New clsGraphics()

    'Strut and tie
    Dim Teta, Alpha_x, Alpha_y, ccd As Single
    Dim la_0_y As Single
    ''' <summary>
    ''' Load per pile, set at the start of calc and reused for the strut force and the pile-top
    ''' stress.
    ''' </summary>
    Dim Ppale_ULS, Ppale_SLS As Single

    Dim y As Single 'Längd från cc pelare och ut till stria/tie-zon enligt fig. 9.13
    Dim ac As Single            'Avstånd till toppen av cc-dragstag-zon
    Dim u As Single             'Höjd på armerad dragstagzon
    Dim z As Single             'Inre hävarm
    Dim d As Single             'Effektiv höjd
    Dim bwk As Single           '1/2 av fundamentets bredd, Platta b_by

    Dim ac_0 As Single 'Nod 1-5-8-4
    Dim bac_0 As Single
    Dim ac_1 As Single
    Dim bac_1 As Single
    Dim ac_2 As Single
    Dim bac_2 As Single

    ''' <summary>
    ''' Strut force C1 and its horizontal tie components in x and y for both limit states, in the kN
    ''' that Report prints directly.
    ''' </summary>
    Dim C1_ULS, Tx_ULS, Ty_ULS As Single
    Dim C1_SLS, Tx_SLS, Ty_SLS As Single

    ''' <summary>
    ''' Node stresses as force over area, in kN/m² from kN and metre inputs; Report divides them by
    ''' 1000 to print MPa.
    ''' </summary>
    Dim Sigma_c_0, Sigma_c_1, Sigma_c_2, Sigma_c_3 As Single
    Dim Sigma_Rd_max_K2, Sigma_Rd_max_K4 As Single
    Dim Lb_ULS As Single

    ''' <summary>
    ''' Loaded area (column) and spread area (pile group) for the splitting check, and the capacity
    ''' FRdu derived from them.
    ''' </summary>
    Dim ac0, ac1 As Single
    Dim FRdu As Single
    ''' <summary>
    ''' Sets which face each exposure object describes and the bottom crack-width limit; Report
    ''' prints wk times 1000 as mm, so 0.0003 corresponds to 0.3 mm.
    ''' </summary>
    Public Sub New()
        OkMiljo.Kant = enumKant.eok
        UkMiljo.Kant = enumKant.euk
        Parametrar.wkmaxUk.num = 0.0003
    End Sub
    ''' <summary>
    ''' Runs calc on whatever the fields hold now, without reading InputParam.
    ''' </summary>
    Public Sub Initiera()
        Call calc()
    End Sub
    Public Sub GetIndataParam()
        Betongmaterial.GetIndataParam()
        Parametrar.GetIndataParam()
        OkMiljo.GetIndataParam()
        UkMiljo.GetIndataParam()

        ' Row 0 of the load parameter holds the ULS load and row 1 the SLS load; SetIndataParam
        ' writes them back to the same slots.
        Qbrott.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_rad_Spzd, 0, 0)
        Qbruks.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_rad_Spzd, 1, 0)

        PelarDim.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_bx, 0, 0)
        Plattah.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_h, 0, 0)

        Plattabx.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_lx, 0, 0)
        Plattaby.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_ly, 0, 0)
        Plattakx.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_kx, 0, 0)
        Plattaky.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_ky, 0, 0)

        PalBredd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_Bredd, 0, 0)
        PalIngjutsLangd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_IngjutsLangd, 0, 0)
        PalTolerans.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_Tolerans, 0, 0)
        Plinttyp.GetIndataParam()
        ' The call recalculates, so callers see fresh results right after loading; its Boolean
        ' result is discarded here.
        Me.Modifierad()
    End Sub

    Public Sub SetIndataParam()

        Betongmaterial.SetIndataParam()
        Parametrar.SetIndataParam()
        OkMiljo.SetIndataParam()
        UkMiljo.SetIndataParam()

        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_rad_Spzd, Qbrott.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_rad_Spzd, Qbruks.num, 1, 0)

        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_bx, PelarDim.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_h, Plattah.num, 0, 0)

        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_lx, Plattabx.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_ly, Plattaby.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_kx, Plattakx.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_ky, Plattaky.num, 0, 0)

        cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_Bredd, PalBredd.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_IngjutsLangd, PalIngjutsLangd.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_Tolerans, PalTolerans.num, 0, 0)
        Plinttyp.SetIndataParam()
    End Sub

    Public Function Modifierad() As Boolean
        Dim ret As Boolean
        ' VB's Or evaluates every operand, unlike OrElse, so each member's Modifierad runs even
        ' after an earlier one returned True; switching to OrElse would skip the later checks.
        ret = betong.Modifierad() Or Parametrar.Modifierad() Or
            Qbrott.Modifierad() Or Qbruks.Modifierad() Or PelarDim.Modifierad() Or
            Plattabx.Modifierad() Or Plattaby.Modifierad() Or
            Plattakx.Modifierad() Or Plattaky.Modifierad() Or Plattah.Modifierad() Or Plinttyp.Lista.Modifierad() Or
            PalBredd.Modifierad() Or PalIngjutsLangd.Modifierad() Or PalTolerans.Modifierad()
        ' calc runs on every call, changed or not, so the results are refreshed before the flag is
        ' returned.
        Call calc()
        Return ret
    End Function

    ''' <summary>
    ''' Writes the inputs back to InputParam only when something changed; the recalculation inside
    ''' Modifierad happens either way.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        Dim bMod As Boolean
        bMod = Modifierad()
        If bMod Then
            SetIndataParam()
        End If
        Modifierad_SetIndataParam = bMod
    End Function

    ''' <summary>
    ''' Order matters: tie counts and rebar setup come first, then pile loads and the tie zone
    ''' height, then FindTeta, and every later quantity depends on the Teta it returns.
    ''' </summary>
    Public Sub calc()
        Dim Gp, cc, sigmasts, Wk As Single
        Dim C, CC_d, T As Single
        Dim skOk As Single

        Dim cc_x As Single
        Dim cc_ly As Single

        ' This local hides the public cc_x function and, unlike it, adds twice the pile tolerance.
        ' Defaults: 1.5 - 2*0.275 + 2*0.1 = 1.15 in x, and 1.2 - 0.55 + 0.2 = 0.85 in y.
        cc_x = Plattabx.num - 2 * Plattakx.num + 2 * PalTolerans.num
        cc_ly = Plattaby.num - 2 * Plattaky.num + 2 * PalTolerans.num

        Res_x.clear()
        Res_y.clear()

        Res_x.NDragband = Plinttyp.NDragband_x()
        Res_y.NDragband = Plinttyp.NDragband_y()

        ' AsBottom is set up here, before u below reads its cm.cnom and fi.
        With Betongmaterial

            Call AsTop.Init(enumSectionSide.eBottom, d, .ArmeringOk.diam.num, .CmOk.num,
                            .ArmeringByg.diam.num, .Dmax.num)
            AsTop.Desc = .ArmeringOk.Lista.text
            Call AsBottom.InitSlab(enumSectionSide.eBottom, d, .ArmeringUk.diam.num, .CmUk.num,
                            0, .Dmax.num)
            AsBottom.Desc = .ArmeringUk.Lista.text
            AsBottom.fctd = .Betong.fctd
            ' Accessed through the type name, so it is a Shared value seen by Res_x and Res_y
            ' alike.
            clsPlintResult.diam = .ArmeringUk.diam.num
        End With


        ' ccd/2 is later used in FindTeta as the strut's horizontal reach from the column axis to
        ' a pile. Alpha_x/Alpha_y split the horizontal strut component into x and y ties. For two
        ' piles Alpha_y is 90°, so Cos gives a near-zero y tie force. Four and six piles use the
        ' diagonal: defaults give ccd = sqrt(1.15² + 0.85²) = 1.430, Alpha_x = 36.5° and Alpha_y =
        ' 53.5°. An Index outside these cases keeps the previous ccd and angles and leaves Gp at
        ' 0.
        Select Case Plinttyp.Index
            Case clsPlinttyp.enumTyp.e2palar
                ccd = cc_x
                Alpha_x = 0
                Alpha_y = PI / 2

                Gp = Plattabx.num * Plattaby.num * Plattah.num * 25
            Case clsPlinttyp.enumTyp.e3palar
                ' Defaults give ccd = 2*sqrt(0.575² + 0.283²) = 1.282 and Alpha_x =
                ' Acos(1.15/1.282) = 26.2°. Alpha_y is then 55.9° - 26.2° = 29.7°. The cap weight
                ' below uses half the rectangle.
                ccd = 2 * Sqrt((cc_x / 2) ^ 2 + (cc_ly / 3) ^ 2)
                Alpha_x = Acos(cc_x / ccd)
                Alpha_y = Acos(cc_x / 2 / Sqrt((cc_x / 2) ^ 2 + (cc_ly) ^ 2))
                Alpha_y -= Alpha_x
                Gp = Plattabx.num * Plattaby.num / 2 * Plattah.num * 25
            Case clsPlinttyp.enumTyp.e4palar
                ccd = Sqrt((cc_x) ^ 2 + (cc_ly) ^ 2)
                Alpha_x = Acos(cc_x / ccd)
                Alpha_y = Acos(cc_ly / ccd)
                Gp = Plattabx.num * Plattaby.num * Plattah.num * 25
            Case clsPlinttyp.enumTyp.e6palar
                ccd = Sqrt((cc_x) ^ 2 + (cc_ly) ^ 2)
                Alpha_x = Acos(cc_x / ccd)
                Alpha_y = Acos(cc_ly / ccd)
                Gp = Plattabx.num * Plattaby.num * Plattah.num * 25
        End Select

        '1.3.1
        Ppale_ULS = (Qbrott.num + Gp * 1.2) / Plinttyp.Npalar
        ' Both limit states spread the column load and the cap weight equally over the piles. ULS,
        ' on the line above, factors Gp by 1.2. Defaults with 4 piles give Gp = 1.5*1.2*0.85*25 =
        ' 38.3, so ULS = (3200 + 45.9)/4 = 811 and SLS = (1900 + 38.3)/4 = 485.
        Ppale_SLS = (Qbruks.num + Gp) / Plinttyp.Npalar

        '1.3.7
        y = PelarDim.num / 4
        ' u/2 = cnom + fi is the tie level used for z, d and the drawn pile nodes.
        u = 2 * (AsBottom.cm.cnom + AsBottom.fi)

        '1.3.1
        If FindTeta(ccd, y, u, Teta) Then
            ' Repeats FindTeta's last step with the final Teta so that ac, z and d land in the
            ' class fields; FindTeta's own z, ac and d are locals that shadow these.
            ac = y / Tan(Teta)
            z = h_eff() - ac - u / 2
            d = h_eff() - u / 2

            ' Node face sizes. Node 0 sits under the column, 2ac deep and as wide as the column.
            ' Node 1 is where the strut leaves the column, widened by 1/cos(Alpha_x) for the
            ' skewed direction. Node 2 is at the pile top, from the pile width and the tie zone
            ' projected across the strut.
            ac_0 = 2 * ac                     'Nod 1-5-8-4
            bac_0 = PelarDim.num

            ac_1 = 2 * y / Sin(Teta)
            bac_1 = PelarDim.num / 2 / Cos(Alpha_x)
            ac_2 = PalBredd.num * Sin(Teta) + u * Cos(Teta)
            bac_2 = PalBredd.num

            bwk = Plattaby.num / 2      '1/2 av fundamentets bredd, Platta b_by

            ' Vertical equilibrium at the pile: the strut's vertical component C1*sin(Teta) equals
            ' the pile load.
            C1_ULS = Ppale_ULS / Sin(Teta)
            C1_SLS = Ppale_SLS / Sin(Teta)

            ' Dokumentera beräkningen
            Debug.Print((Teta * 180 / PI).ToString("0.00") & "/ " & (Alpha_x * 180 / PI).ToString("0.00") & "/ " & (Alpha_y * 180 / PI).ToString("0.00"))

            ' Horizontal component C1*cos(Teta) split by direction. Example: Ppale_ULS = 811 and
            ' Teta = 45° give C1 = 1147 and a horizontal part of 811. The default 4-pile angles
            ' then give Tx = 811*0.804 = 652 and Ty = 811*0.594 = 482.
            Tx_ULS = C1_ULS * Cos(Teta) * Cos(Alpha_x)
            Ty_ULS = C1_ULS * Cos(Teta) * Cos(Alpha_y)
            Tx_SLS = C1_SLS * Cos(Teta) * Cos(Alpha_x)
            Ty_SLS = C1_SLS * Cos(Teta) * Cos(Alpha_y)

            ' Sigma_c_3 is the bearing stress of one pile load on the square pile area.
            Sigma_c_0 = C1_ULS / (ac_0 * bac_0)
            Sigma_c_1 = C1_ULS / (ac_1 * bac_1)
            Sigma_c_2 = C1_ULS / (ac_2 * bac_2)
            Sigma_c_3 = Ppale_ULS / (PalBredd.num * PalBredd.num)

            'Armeringsmängd
            Debug.Print("Armeringsmängd")
            ' Report prints this times 1,000,000 under mm2, so the result is an area in m². Two
            ' piles leave Res_y.As_erf_ULS at its cleared value.
            Select Case Plinttyp.Index
                Case clsPlinttyp.enumTyp.e2palar
                    Res_x.As_erf_ULS = Tx_ULS / (AsBottom.fyd * 1000)
                Case Else
                    Res_x.As_erf_ULS = Tx_ULS / (AsBottom.fyd * 1000)
                    Res_y.As_erf_ULS = Ty_ULS / (AsBottom.fyd * 1000)
            End Select
            ' Anchorage length at the design yield stress; Reinforcement_x uses it for the bar
            ' ends, and Report prints it times 1000 as mm.
            Lb_ULS = AsBottom.lb(AsBottom.fyd)
            ' Bruksgräns
            Debug.Print("SectionDimConcreteSLS")
            ' The SLS check works on a rectangle as high as the cap and half its width (bwk). Each
            ' direction's area and stress are stored right after its own DimwkTie, before the y
            ' call runs, and the Wk variable is reused the same way. A False return leaves that
            ' direction's SLS results as cleared.
            With SectionDimConcreteSLS
                .Concrete = Betongmaterial.Betong
                .AsBottom = AsBottom
                .Section = section
                .Section.Rektangular(Plattah.num, bwk)
                .kt = Parametrar.kt.num

                .wkmaxbottom = Parametrar.wkmaxUk.num

                '1.2.7
                Select Case Plinttyp.Index
                    Case clsPlinttyp.enumTyp.e2palar
                        If .DimwkTie(Plattah.num, d, z, Tx_SLS, Wk) Then
                            Res_x.wk = Wk
                            Res_x.As_erf_SLS = .AsBottom.Area
                            Res_x.Sigmastedge = .StdII.Sigmastedge
                        End If
                    Case Else
                        If .DimwkTie(Plattah.num, d, z, Tx_SLS, Wk) Then
                            Res_x.wk = Wk
                            Res_x.As_erf_SLS = .AsBottom.Area
                            Res_x.Sigmastedge = .StdII.Sigmastedge
                        End If
                        If .DimwkTie(Plattah.num, d, z, Ty_SLS, Wk) Then
                            Res_y.wk = Wk
                            Res_y.As_erf_SLS = .AsBottom.Area
                            Res_y.Sigmastedge = .StdII.Sigmastedge
                        End If
                End Select
            End With

            'Spjälkning
            Debug.Print("Spjälkning")
            ' Splitting check: ac0 is the column area and ac1 the area inside the pile centres,
            ' halved for three piles, with no tolerance added. Min caps the square root of their
            ' ratio at 3. Defaults: ac0 = 0.09 and ac1 = 0.95*0.65 = 0.6175, so sqrt(6.86) = 2.62
            ' < 3 and the first term governs. The factor 1000 matches the kN label in Report.
            ac0 = PelarDim.num * PelarDim.num
            Select Case Plinttyp.Index
                Case clsPlinttyp.enumTyp.e3palar
                    ac1 = (Plattabx.num - 2 * Plattakx.num) * ((Plattaby.num - 2 * Plattaky.num) / 2)
                Case Else
                    ac1 = (Plattabx.num - 2 * Plattakx.num) * (Plattaby.num - 2 * Plattaky.num)
            End Select

            FRdu = Min(Betongmaterial.Betong.fcd * ac0 *
                Sqrt(ac1 / ac0), 3.0! * Betongmaterial.Betong.fcd * ac0) * 1000
        Else
            ' Reached when FindTeta runs 200 iterations without converging. Res_x and Res_y are
            ' already cleared here, and the other result fields keep the previous run's values.
            MsgBox("Geometrin är felaktigt, öka höjden", vbExclamation)
        End If
    End Sub

    ''' <summary>
    ''' Fixed-point iteration on the strut angle. ac depends on Teta, z on ac, and Teta on z over
    ''' the horizontal reach ccdp/2 - y*sqrt(2). The first guess ignores ac. Each step that misses
    ''' the tolerance nudges the new angle further in the direction it moved, and the nudge shrinks
    ''' tenfold after every upward step. Returns True with Teta_new set once successive angles
    ''' differ by less than Cfgtol, or False after 200 iterations. The y, u parameters and the z,
    ''' ac, d locals shadow the class fields, so only Teta_new leaves this function.
    ''' </summary>
    Public Function FindTeta(ccdp As Single, y As Single, u As Single, ByRef Teta_new As Single) As Boolean
        Dim Diff As Single
        Dim Cfgtol As Single
        Dim CfgTeta As Single
        Dim Teta_old As Single
        Dim uv As Single
        Dim z As Single
        Dim ac As Single
        Dim d As Single
        Dim i As Integer

        i = 0
        ' Tolerance of 0.001° and initial nudge of 1°, both in radians, matching the conversions
        ' noted below.
        Cfgtol = 1.7453292E-05!
        CfgTeta = 0.017453292!

        z = h_eff() - u / 2

        ' Example: ccdp = 1.430 and y = 0.075 give a reach of 0.715 - 0.106 = 0.609, so Teta =
        ' Atan(z/0.609).
        Teta_new = Math.Atan(z / (ccdp / 2 - Math.Sqrt(2 * y ^ 2)))

        Do
            i += 1

            Teta_old = Teta_new
            ac = y / Math.Tan(Teta_new)
            z = h_eff() - ac - u / 2
            Teta_new = Math.Atan(z / (ccdp / 2 - Math.Sqrt(2 * y ^ 2)))
            Diff = Math.Abs(Teta_new - Teta_old)
            If Diff < Cfgtol Then    '1°=17e-3 rad, 0,1°=1,7e-3 rad
                Return True
            Else
                If Teta_old > Teta_new Then
                    Teta_new = Teta_new - CfgTeta
                Else
                    Teta_new = Teta_new + CfgTeta
                    CfgTeta = CfgTeta / 10
                End If
            End If
        Loop Until i >= 200
        Return False
    End Function

    ''' <summary>
    ''' Marks angles outside 45°–70° with 1° of slack: returns "&gt;45" when Teta is below 44°,
    ''' "&lt;70" when it is above 71°, and Nothing otherwise. TetaStrut and Report append the marker
    ''' after the value.
    ''' </summary>
    Public Function Teta_test(Teta As Single) As String
        Dim Cfgtol As Single
        Cfgtol = caeMath.radians(1)
        If Teta + Cfgtol < caeMath.radians(45) Then
            Return ">45"
        ElseIf Teta - Cfgtol > caeMath.radians(70) Then
            Return "<70"
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Pile centre spacing in x, without the tolerance that calc adds to its local of the same
    ''' name.
    ''' </summary>
    Public Function cc_x() As Single
        cc_x = Plattabx.num - 2 * Plattakx.num
    End Function

    ''' <summary>
    ''' With bMid the x origin is the cap centre, otherwise the left edge. Defaults give -0.75 +
    ''' 0.275 = -0.475 or 0.275, and Right_x gives 0.475 or 1.225.
    ''' </summary>
    Public Function Left_x(ByVal bMid As Boolean) As Single
        If bMid Then
            Left_x = -Plattabx.num / 2 + Plattakx.num
        Else
            Left_x = Plattakx.num
        End If
    End Function

    Public Function Right_x(ByVal bMid As Boolean) As Single
        If bMid Then
            Right_x = Plattabx.num / 2 - Plattakx.num
        Else
            Right_x = Plattabx.num - Plattakx.num
        End If
    End Function

    ''' <summary>
    ''' Appends a closed five-point polyline (left pile node, two column nodes, right pile node,
    ''' back to the first), using the y, ac and u left by the last calc. Column nodes sit y inside
    ''' each column face at depth ac, and pile nodes at h_eff - u/2, so the vertical gap between
    ''' them equals z. Defaults give x = -0.475, -0.075, 0.075, 0.475, -0.475.
    ''' </summary>
    Public Sub StrutAndTieModell(ByVal xcrd As List(Of Single), ByVal ycrd As List(Of Single))
        xcrd.Add(Left_x(True))
        ycrd.Add(Plattah.num - PalIngjutsLangd.num - u / 2)
        xcrd.Add(-(PelarDim.num / 2 - y))
        ycrd.Add(ac)

        xcrd.Add(PelarDim.num / 2 - y)
        ycrd.Add(ac)

        xcrd.Add(Right_x(True))
        ycrd.Add(Plattah.num - PalIngjutsLangd.num - u / 2)

        xcrd.Add(Left_x(True))
        ycrd.Add(Plattah.num - PalIngjutsLangd.num - u / 2)
    End Sub

    ''' <summary>
    ''' Angle label in degrees with one decimal, followed by any Teta_test marker and then the
    ''' degree sign (character 176).
    ''' </summary>
    Public Function TetaStrut() As String
        Dim tetatest As String
        tetatest = Teta_test(Teta)
        If tetatest = Nothing Then
            Return (Teta * 180 / PI).ToString("0.0") & Convert.ToChar(176)
        Else
            Return (Teta * 180 / PI).ToString("0.0") & tetatest & Convert.ToChar(176)
        End If
    End Function

    ''' <summary>
    ''' Anchor point for the angle label: the left pile node's x and the tie zone height u.
    ''' </summary>
    Public Function TetaStrut_x() As Single
        TetaStrut_x = Left_x(True)
    End Function
    Public Function TetaStrut_y() As Single
        TetaStrut_y = u
    End Function

    ''' <summary>
    ''' Bar layer levels: x bars at the cover, and y bars one bar diameter further in, so the two
    ''' directions stack.
    ''' </summary>
    Public Function As_z_layer_x() As Single
        As_z_layer_x = AsBottom.cm.cnom
    End Function

    Public Function As_z_layer_y() As Single
        As_z_layer_y = AsBottom.cm.cnom + AsBottom.fi
    End Function

    Public Function As_diam() As Single
        As_diam = AsBottom.fi
    End Function

    ''' <summary>
    ''' Cap thickness above the embedded pile heads. FindTeta, calc and the drawn pile nodes all
    ''' measure from it.
    ''' </summary>
    Public Function h_eff() As Single
        h_eff = Plattah.num - PalIngjutsLangd.num
    End Function


    ''' <summary>
    ''' Four points of an open bar shape: legs at cover distance from each cap end, running from 0
    ''' down to -(Lb_ULS - Plattakx), joined by the run at 0. The leg is the anchorage length less
    ''' the edge distance, and Lb_ULS comes from the last calc.
    ''' </summary>
    Public Sub Reinforcement_x(ByVal xcrd As List(Of Single), ByVal ycrd As List(Of Single))
        xcrd.Add(-Plattabx.num / 2 + AsBottom.cm.cnom)
        ycrd.Add(-(Lb_ULS - Plattakx.num))
        xcrd.Add(-Plattabx.num / 2 + AsBottom.cm.cnom)
        ycrd.Add(0)

        xcrd.Add(Plattabx.num / 2 - AsBottom.cm.cnom)
        ycrd.Add(0)

        xcrd.Add(Plattabx.num / 2 - AsBottom.cm.cnom)
        ycrd.Add(-(Lb_ULS - Plattakx.num))
    End Sub

    ''' <summary>
    ''' Delegates to Res_y with the pile x coordinates measured from the cap centre.
    ''' </summary>
    Public Sub Reinforcement_y(ByVal scrd As List(Of Single))
        Call Res_y.Reinforcement(Left_x(True), Right_x(True), scrd)
    End Sub

    ''' <summary>
    ''' Each label array is consumed in order through irow, which pre-increments rowIndex from -1.
    ''' Every label is either printed or skipped with a bare irow call, so each branch must make as
    ''' many irow calls as it has labels to keep the later labels aligned. Lengths are printed times
    ''' 1000 as mm, areas times 1,000,000 as mm², and stresses divided by 1000 as MPa.
    ''' </summary>
    Public Sub Report()
        Dim rowIndex As Integer
        Dim header As String
        header = "Pålfundament"
        cyraDex.Doc.AddRub(header)

        With Betongmaterial
            .UtMaterial(Nothing, AsBottom, Nothing)
        End With

        Dim param() As String = {"Indata." & ChrW(&H40S),
                        "Pelardimension...................................... ----- mm",
                        "Pelarlast brottgränsstillstånd...................... ----- kN",
                        "Pelarlast bruksgränsstillstånd...................... ----- kN",
                        "Fundament längd, x.................................. ----- mm",
                        "Fundament bredd, y.................................. ----- mm",
                        "Fundament tjocklek.................................. ----- mm",
                        "Kantavstånd, x...................................... ----- mm",
                        "Kantavstånd, y...................................... ----- mm",
                        "Antal pålar......................................... --    st",
                        "Påldimension........................................ ----- mm",
                        "Ingjutningslängd.................................... ----- mm",
                        "Tolerans, felslagning............................... ----- mm"}
        rowIndex = -1
        cyraDex.Doc.AddRows(2)
        ' The first irow call returns 0, so the heading label is consumed here.
        cyraDex.Doc.AddText(param(irow(rowIndex)))

        'Pelardimension
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {param(irow(rowIndex)), Round(PelarDim.num * 1000)})
        'Plastkraft brottgräns
        cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {param(irow(rowIndex)), Round(Qbrott.num)})
        'Pelarlast bruksgräns
        cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {param(irow(rowIndex)), Round(Qbruks.num)})
        'Fundament längd,bredd,tjocklek
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {param(irow(rowIndex)), Round(Plattabx.num * 1000)})
        cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {param(irow(rowIndex)), Round(Plattaby.num * 1000)})
        cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {param(irow(rowIndex)), Round(Plattah.num * 1000)})

        'Kantavstånd
        cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {param(irow(rowIndex)), Round(Plattakx.num * 1000)})
        cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {param(irow(rowIndex)), Round(Plattaky.num * 1000)})
        cyraDex.Doc.AddRows(1)
        'Antal pålar,  påldimension, ingjutningslängd  tolerans
        cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {param(irow(rowIndex)), Plinttyp.Npalar})
        cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {param(irow(rowIndex)), Round(PalBredd.num * 1000)})
        cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {param(irow(rowIndex)), Round(PalIngjutsLangd.num * 1000)})
        cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {param(irow(rowIndex)), Round(PalTolerans.num * 1000)})

        Dim res() As String = {"Resultat",
                        "Resultat brottstadiet." & ChrW(&H40S),
                        "Armeringsmängd x-riktning........................... ----- mm2/dragband",
                        "Armeringsmängd y-riktning........................... ----- mm2/dragband",
                        "Förankringslängd.................................... ----- mm",
                        "Resultat Strut and Tie." & ChrW(&H40S),
                        "ϴ................................................... ---.- ",
                        "Cxy................................................. ----- kN",
                        "Tx ULS.............................................. ----- kN",
                        "Tx SLS.............................................. ----- kN",
                        "Ty ULS.............................................. ----- kN",
                        "Ty SLS.............................................. ----- kN",
                        "Resultat betongspänningar." & ChrW(&H40S),
                        "σc0................................................. ----- < ----- MPa",
                        "σc1................................................. ----- < ----- MPa",
                        "σc2................................................. ----- < ----- MPa",
                        "σc3................................................. ----- < ----- MPa",
                        "Resultat spjälkning." & ChrW(&H40S),
                        "ac0................................................. -.--- m2",
                        "ac1................................................. -.--- m2",
                        "FRdu................................................ ----- kN",
                        "Resultat bruksstadiet x-riktning." & ChrW(&H40S),
                        "Armeringsmängd...................................... ----- mm2/dragband",
                        "Armeringspåkänning..........................Sigma,st ---.- MPa",
                        "Sprickbredd.......................................wk --.-- mm",
                        "Resultat bruksstadiet y-riktning." & ChrW(&H40S),
                        "Armeringsmängd...................................... ----- mm2/dragband",
                        "Armeringspåkänning..........................Sigma,st ---.- MPa",
                        "Sprickbredd.......................................wk --.-- mm",
                        "Summa armering brottgräns." & ChrW(&H40S),
                        "Armeringsmängd x-riktning........................... ----- mm2  --- st",
                        "Armeringsmängd y-riktning........................... ----- mm2  --- st",
                        "Summa armering bruksgräns." & ChrW(&H40S),
                        "Armeringsmängd x-riktning........................... ----- mm2  --- st",
                        "Armeringsmängd y-riktning........................... ----- mm2  --- st"}
        rowIndex = -1
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddRub(res(irow(rowIndex)))

        '"Resultat brottstadiet." & ChrW(&H40S),
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(res(irow(rowIndex)))

        With Res_x
            '                "Armeringsmängd x-riktning........................... ----- mm2/dragband",
            cyraDex.Doc.AddRows(1)
            Select Case Plinttyp.Index
                Case clsPlinttyp.enumTyp.e2palar
                    cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {res(irow(rowIndex)), Round(.As_erf_ULS * 1000000)})
                    ' Two piles skip the y label so the anchorage row still gets its own label.
                    irow(rowIndex)
                Case Else
                    cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {res(irow(rowIndex)), Round(.As_erf_ULS * 1000000)})
                    cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {res(irow(rowIndex)), Round(Res_y.As_erf_ULS * 1000000)})
            End Select
        End With
        'Förankringslängd
        cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {res(irow(rowIndex)), Round(Lb_ULS * 1000)})

        '"Resultat Strut and Tie." & ChrW(&H40S),
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(res(irow(rowIndex)))

        With Me
            cyraDex.Doc.AddRows(1)
            'ϴ................................................... ---.- 
            cyraDex.Doc.AddWrite({"A", "T54", "F5.1", "A", "A"}, {res(irow(rowIndex)), Round(Teta * 180 / PI, 1),
                                                                        Teta_test(Teta), Convert.ToChar(176)})
            'Cxy................................................. ----- kN
            cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {res(irow(rowIndex)), Round(C1_ULS)})
            'Tx ULS.............................................. ----- kN
            cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {res(irow(rowIndex)), Round(Tx_ULS)})
            'Tx SLS.............................................. ----- kN
            cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {res(irow(rowIndex)), Round(Tx_SLS)})
            ' Arm_y decides whether the Ty rows print; otherwise two irow calls skip both labels.
            If Plinttyp.Arm_y() Then
                'Ty ULS.............................................. ----- kN
                cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {res(irow(rowIndex)), Round(Ty_ULS)})
                'Ty SLS.............................................. ----- kN
                cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {res(irow(rowIndex)), Round(Ty_SLS)})
            Else
                irow(rowIndex)
                irow(rowIndex)
            End If
        End With

        '"Resultat betongspänningar." & ChrW(&H40S),
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(res(irow(rowIndex)))

        cyraDex.Doc.AddRows(1)
        ' Nodes 0 and 1 are compared with SigmaRdMax_k4, and nodes 2 and 3 with SigmaRdMax.
        cyraDex.Doc.AddWrite({"A", "T54", "F5.1", "T62", "F5.1"}, {res(irow(rowIndex)), Round(Sigma_c_0 / 1000, 1), Betongmaterial.Betong.SigmaRdMax_k4()})
        cyraDex.Doc.AddWrite({"A", "T54", "F5.1", "T62", "F5.1"}, {res(irow(rowIndex)), Round(Sigma_c_1 / 1000, 1), Betongmaterial.Betong.SigmaRdMax_k4()})
        cyraDex.Doc.AddWrite({"A", "T54", "F5.1", "T62", "F5.1"}, {res(irow(rowIndex)), Round(Sigma_c_2 / 1000, 1), Betongmaterial.Betong.SigmaRdMax()})
        cyraDex.Doc.AddWrite({"A", "T54", "F5.1", "T62", "F5.1"}, {res(irow(rowIndex)), Round(Sigma_c_3 / 1000, 1), Betongmaterial.Betong.SigmaRdMax()})

        cyraDex.Doc.MakeNewPage()

        '"Resultat spjälkning." & ChrW(&H40S),
        cyraDex.Doc.AddText(res(irow(rowIndex)))
        'Resultat
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddWrite({"A", "T54", "F5.3"}, {res(irow(rowIndex)), Round(ac0, 3)})
        cyraDex.Doc.AddWrite({"A", "T54", "F5.3"}, {res(irow(rowIndex)), Round(ac1, 3)})
        cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {res(irow(rowIndex)), Round(FRdu)})

        '"Resultat bruksstadiet x-riktning." & ChrW(&H40S),
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(res(irow(rowIndex)))

        With Res_x
            cyraDex.Doc.AddRows(1)

            cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {res(irow(rowIndex)), Round(.As_erf_SLS * 1000000)})
            cyraDex.Doc.AddWrite({"A", "T54", "F5.1"}, {res(irow(rowIndex)), .Sigmastedge})
            cyraDex.Doc.AddWrite({"A", "T54", "F5.2"}, {res(irow(rowIndex)), .wk * 1000})
        End With

        ' When false, four irow calls skip the y heading and its three rows, keeping the sum
        ' labels aligned.
        If Plinttyp.Arm_y() Then
            cyraDex.Doc.AddRows(2)
            cyraDex.Doc.AddText(res(irow(rowIndex)))

            With Res_y
                cyraDex.Doc.AddRows(1)

                cyraDex.Doc.AddWrite({"A", "T54", "F5.0"}, {res(irow(rowIndex)), Round(.As_erf_SLS * 1000000)})
                cyraDex.Doc.AddWrite({"A", "T54", "F5.1"}, {res(irow(rowIndex)), .Sigmastedge})
                cyraDex.Doc.AddWrite({"A", "T54", "F5.2"}, {res(irow(rowIndex)), .wk * 1000})
            End With
        Else
            irow(rowIndex)
            irow(rowIndex)
            irow(rowIndex)
            irow(rowIndex)
        End If

        '"Summa armering brottgräns." & ChrW(&H40S),
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(res(irow(rowIndex)))
        cyraDex.Doc.AddRows(1)

        'Resultat
        With Res_x
            ' The required area is printed in mm², with Sum_As_ULS beside it as the count for the
            ' 'st' label.
            cyraDex.Doc.AddWrite({"A", "T54", "F5.0", "T65", "I3"},
                                {res(irow(rowIndex)), Round(.Sum_As_erf_ULS() * 1000000), .Sum_As_ULS()})
            ' Here only the two-pile layout skips the y sum, while the earlier y blocks follow
            ' Arm_y.
            If Plinttyp.Index = clsPlinttyp.enumTyp.e2palar Then
                irow(rowIndex)
            Else
                With Res_y
                    cyraDex.Doc.AddWrite({"A", "T54", "F5.0", "T65", "I3"},
                                {res(irow(rowIndex)), Round(.Sum_As_erf_ULS() * 1000000), .Sum_As_ULS()})
                End With
            End If
        End With

        '"Summa armering bruksgräns." & ChrW(&H40S),
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(res(irow(rowIndex)))
        cyraDex.Doc.AddRows(1)

        'Resultat
        With Res_x
            cyraDex.Doc.AddWrite({"A", "T54", "F5.0", "T65", "I3"},
                                {res(irow(rowIndex)), Round(.Sum_As_erf_SLS() * 1000000), .Sum_As_SLS()})
            If Plinttyp.Index = clsPlinttyp.enumTyp.e2palar Then
                irow(rowIndex)
            Else
                With Res_y
                    cyraDex.Doc.AddWrite({"A", "T54", "F5.0", "T65", "I3"},
                                {res(irow(rowIndex)), Round(.Sum_As_erf_SLS() * 1000000), .Sum_As_SLS()})
                End With
            End If
        End With
    End Sub
    ''' <summary>
    ''' Increments the caller's variable through ByRef and returns the new value, so each call both
    ''' advances the index and yields it.
    ''' </summary>
    Public Function irow(ByRef i As Integer) As Integer
        i = i + 1
        irow = i
    End Function
End Class
