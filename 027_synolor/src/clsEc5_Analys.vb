' Carries out the Eurocode 5 checks of a rectangular timber section and writes the report.
' CalcSvikt passes a second moment of area, optionally including a composite board, to
' SviktStyvhet and keeps the result in m_u. Ec5_Analys derives section properties, slenderness and
' lateral-torsional factors, chooses factors per section type, and hands each shear and
' interaction utilization to Ec5_Log_V or Ec5_Log_M, which keep the largest value seen. UtResEc5
' then prints the material data and per-element results read back from Log. BalkDimensioner and
' CurrentBalkDimension are filled by the class constructor and read by SetBalkDimension.
Partial Public MustInherit Class clsEc5
    ' Metoder för Eurocodeberäkning av sektion enligt EC5
    Public BalkDimensioner As New List(Of BalkDimension)
    ''' <summary>
    ''' The initial 2 is replaced in the constructor by the list count taken while the catalogue is
    ''' built, which is 7.
    ''' </summary>
    Public CurrentBalkDimension As Integer = 2
    ''' <summary>
    ''' Set to medium-term by the constructor.
    ''' </summary>
    Protected eFloorLoadAndSnowLoad As enumLoadDurationClass

    ''' <summary>
    ''' Computes the beam's second moment of area from the current width and height, optionally adds
    ''' a board acting together with the beam over the spacing Delning, and stores SviktStyvhet.u of
    ''' the result in m_u.
    ''' </summary>
    Public Sub CalcSvikt(ByRef FaltLengder As List(Of Single), ByVal Delning As Single)
        ' The grade's E0mean scaled by 1e6. For C24, 11 becomes 11e6, on the same scale as the
        ' board modulus Espan.
        Dim Emed As Single = TraDataLista.Item(Material.Index).E0mean * 1000000

        ' Rectangular b·h³/12. For 0.045×0.22 this is 0.045·0.010648/12 ≈ 3.99e-5 m⁴.
        Dim Is1 As Single = Bredd.num * Height.num ^ 3 / 12
        If SviktStyvhet.SamvMedSpanskiva.Value = True Then
            ' Vi ska beräkna Is med en spånskiva samverkande tillsammans med balken.
            Dim Espan As Single = 3000000
            Dim lspan As Single = Delning
            ' Aspan is the beam's own area b·h, while b2 below is the board's area, 0.022 m thick
            ' times the spacing.
            Dim Aspan As Single = Bredd.num * Height.num
            Dim b2 As Single = 0.022 * lspan
            ' Centroid weighted by E·A of board and beam, the board's 11 mm above the beam's
            ' top. The board's second moment below is scaled by Espan/Emed so it counts in beam
            ' material, and the beam's own area adds its offset from that centroid.
            Dim z2 As Double = (b2 * Espan * (Height.num + 0.011) + Aspan * Emed * Height.num / 2) / (b2 * Espan + Aspan * Emed)
            Dim Is2 As Single = Espan / Emed * (lspan * 0.022 ^ 3 / 12 + b2 * (Height.num + 0.011 - z2) ^ 2) + Aspan * (z2 - Height.num / 2) ^ 2
            ' The board contribution is added to the beam's own value, so SviktStyvhet.u sees a
            ' single combined value together with Emed.
            Is1 = Is1 + Is2
        End If

        m_u = SviktStyvhet.u(Emed, Is1, FaltLengder, Delning)

    End Sub

    Private Sub Vibration(ByVal w As Single,
                          ByVal E0mean As Single,
                          ByVal Iyl As Single,
                          ByVal Iyb As Single,
                          ByVal m As Single,
                          ByVal l As Single,
                          ByVal b As Single)
        ' Egenfrekvensen f1 hos balken
        Dim f1 As Single = (Math.PI / (2 * l ^ 2)) * Math.Sqrt(E0mean * Iyl / m)
        Dim v As Single = (((40 / f1) ^ 2 - 1) * (b / l) ^ 4 * (E0mean * Iyl) / (E0mean * Iyb)) ^ 0.25
        ' 4 * (0.4+0.6 v) / (  m * b * l + 200  )
        Dim a As Single = 4 * (0.4 + 0.6 * v) / (m * b * l + 200)
        Dim a1 As Boolean = (w / 1.0) <= 1.5
        Dim a2 As Boolean = (a <= 100 ^ (f1 * 0.02 - 1))

    End Sub


    ''' <summary>
    ''' Checks one section for shear and for axial force combined with bending about both axes.
    ''' Every result goes to Ec5_Log_V or Ec5_Log_M with SMAX, so only a utilization greater than
    ''' the stored maximum replaces it, and the maximum persists until an INIT command. kh and kcr
    ''' are passed back through ByRef.
    ''' </summary>
    Public Sub Ec5_Analys(ByRef eTvarsnitt As Integer,
                          ByRef h As Single,
                          ByRef b As Single,
                          ByVal bExponerad As Boolean,
                          ByRef kmod As Single,
                          ByRef fmk As Single,
                          ByRef ft0k As Single,
                          ByRef fc0k As Single,
                          ByRef fc90k As Single,
                          ByRef fvk As Single,
                          ByRef E005 As Single,
                          ByRef G005 As Single,
                          ByRef NEd As Single,
                          ByRef VEd As Single,
                          ByRef MyEd As Single,
                          ByRef MzEd As Single,
                          ByRef Lcry As Single,
                          ByRef Lcrz As Single,
                          ByRef LMcr As Single,
                          ByRef Lupplag As Single,
                          ByRef kh As Single,
                          ByRef kcr As Single)


        ' LeastMoment holds h³ and b0Moment holds b³, reused for Iy, Iz and It.
        Dim LeastMoment As Single = h * h * h
        Dim b0Moment As Single = b * b * b
        Dim Iy As Single       ' - Area tröghetsmoment i Y-axeln [m4]
        Dim Iz As Single       ' - Area tröghetsmoment i Z-axeln [m4]
        Dim It As Single       ' - St. Venants momentet
        Dim A0 As Single       ' - Tvärsnittsyta
        Dim iyRad, izRad As Single   ' - Tröghetsradien

        Dim k1, k2, p2 As Single 'Hjälpvariabler till beräkning av kc
        Dim fc0d As Single


        '*********************** Bereäkna tvärsnittsparametrar **************************
        Iy = b * LeastMoment / 12
        Iz = h * b0Moment / 12
        ' Torsion constant of a rectangle. If b > h it uses h·b³/3; otherwise it applies the
        ' factor 1 − 0.63·b/h. For 0.045×0.22: 0.22·0.045³/3 ≈ 6.68e-6, times 0.871, gives ≈
        ' 5.82e-6.
        If b > h Then
            It = (h * b0Moment) / 3
        Else
            It = (h * b0Moment / 3) * (1 - (0.63 * b / h))
        End If

        A0 = b * h
        Dim z0 As Single = h / 2
        Dim z1 As Single = b / 2
        Dim wy02 As Single = Iy / z0
        Dim wz02 As Single = Iz / z1

        '*********************** Bereäkna slanka element **************************
        iyRad = Math.Sqrt(Iy / A0)
        izRad = Math.Sqrt(Iz / A0)
        ' Slenderness is buckling length over radius of gyration, and relative slenderness is
        ' λ/π·√(fc0k/E005). For h = 0.22, Lcry = 6, fc0k = 21 and E005 = 7400 on the same scale: λ
        ' ≈ 94.5 and λrel ≈ 1.60.
        Dim lamy As Single = Lcry / iyRad
        Dim lamz As Single = Lcrz / izRad
        Dim lamreY As Single = lamy / Math.PI * Math.Sqrt(fc0k / E005)
        Dim lamreZ As Single = lamz / Math.PI * Math.Sqrt(fc0k / E005)


        '*********************** Bereäkna kippning **************************
        'Hjälpvariabel till beräkning av sigmaMcr och sedan lamRelM
        Dim sigmaMcrHelp As Single = Math.PI * Math.Sqrt(E005 * Iz * G005 * It) / (LMcr * wy02)
        Dim lamRelM As Single = Math.Sqrt(fmk / sigmaMcrHelp)
        ' kcrit stays 1.0 here and multiplies every design strength below. The lateral-buckling
        ' reduction kcritM is applied only to fmyrd1.
        Dim kcrit As Single = 1.0
        Dim kcritM As Single

        'Beräkning av kcrit för kippning
        If lamRelM <= 0.75 Then
            kcritM = 1.0
        ElseIf lamRelM <= 1.4 Then
            kcritM = 1.56 - 0.75 * lamRelM
        Else
            kcritM = 1.0 / lamRelM ^ 2
        End If

        '*********************** Bereäkna pelarknäckning **************************
        Dim m1, m2 As Single
        ' Section code 0 is Kerto-S, 1 glulam and 2 solid timber. m2 divides every strength, k1 is
        ' the imperfection factor in the buckling formulas, and m1 (0.7) weights the secondary
        ' bending term. Any other code leaves m1, m2 and k1 at zero and keeps the incoming kh and
        ' kcr, which gives Single infinities or NaN in the divisions below.
        Select Case eTvarsnitt
            Case 0 'Kerto-S
                m1 = 0.7
                kcr = 1
                kh = khf(h, 0.3, 0.12, 1.2)
                m2 = 1.2
                k1 = 0.1

            Case 1 'Limträ
                m1 = 0.7
                ' For exposed members kcr = min(3000/fvk, 1), so fvk = 4000 gives 0.75 and any fvk
                ' up to 3000 gives 1. Unexposed members use 0.67, and Kerto always uses 1.
                If bExponerad = True Then kcr = Math.Min(3000 / fvk, 1)
                If bExponerad = False Then kcr = 0.67
                kh = khf(h, 0.6, 0.1, 1.1)
                m2 = 1.25
                k1 = 0.1

            Case 2 'Homogent trä
                m1 = 0.7
                If bExponerad = True Then kcr = Math.Min(3000 / fvk, 1)
                If bExponerad = False Then kcr = 0.67
                ' Size factor from khf. For solid timber, h = 0.12 gives (0.15/0.12)^0.2 ≈ 1.046.
                ' Glulam at 0.45 gives (0.6/0.45)^0.1 ≈ 1.029, and Kerto at 0.2 gives
                ' (0.3/0.2)^0.12 ≈ 1.050.
                kh = khf(h, 0.15, 0.2, 1.3)
                m2 = 1.3
                k1 = 0.2
        End Select


        'Förhållandevärden för slankhet med Euler-fall 1
        k2 = 0.5 * (1 + k1 * (lamreY - 0.3) + lamreY ^ 2) 'Beräkningsfaktor
        p2 = 0.5 * (1 + k1 * (lamreZ - 0.3) + lamreZ ^ 2) 'Beräkningsfaktor
        Dim kcry2 As Single = 1 / (k2 + Math.Sqrt(k2 ^ 2 - lamreY ^ 2))
        Dim kcrz2 As Single = 1 / (p2 + Math.Sqrt(p2 ^ 2 - lamreZ ^ 2))
        Dim wyp As Single = 2.376 * (1 + h / 12)

        'Normalkraftsdimensionering
        Dim n2 As Single = Math.Abs(MyEd) / wy02
        Dim n5 As Single = Math.Abs(MzEd) / wz02
        ' Design bending strength is kmod·kcrit·kh·fmk/m2. The shear strength below omits kh.
        Dim idrkfmyRd As Single = kmod * kcrit * kh * fmk / m2
        Dim idrkfmzRd As Single = kmod * kcrit * kh * fmk / m2
        Dim idrkfvy As Single = kmod * kcrit * fvk / m2

        Dim fmyrd1 As Single = kcritM * idrkfmyRd
        Dim mred1 As Single = fmyrd1 * wy02
        Dim mzrd1 As Single = idrkfmzRd * wz02
        mred1 = idrkfmyRd * wy02

        '***** Tanke: Är momentet i huvudaxeln (y-axeln) liten upprätthåller vi huvudkraftskomposanten med tvärkraften:
        If Math.Abs(MyEd / mred1) > 0.1 Then
            Dim fVrd As Single = kcr * idrkfvy * h * b / 1.5
            Dim utng As Single = Math.Abs(VEd) / fVrd
            Dim Formel As String = "6.13(a)"
            Dim Comnd As String = "SMAX"
            Call Ec5_Log_V(fVrd, utng, Formel, Comnd)
        Else
            kcr = 1.0
            Dim fVrd As Single = idrkfvy * h * b / 1.5
            Dim utng As Single = Math.Abs(VEd) / fVrd
            Dim Comnd As String = "SMAX"
            Dim Formel As String = "6.13"
            Call Ec5_Log_V(fVrd, utng, Formel, Comnd)
        End If

        'Neutralt tvärsnitt
        Dim fc90d As Single = kmod * wyp * fc90k / m2
        'Upplagstvärsnitt
        Dim h1 As Single = Lupplag + Math.Min(0.03, Lupplag / 2)
        Dim A1 As Single = b * h1
        Dim fc90 As Single = VEd / A1
        Dim utng2 As Single = Math.Abs(fc90 / (wyp * NEd))

        ' Axial cases: NEd above 0.001 uses the tension strength ft0k, |NEd| below 0.001 is
        ' treated as pure bending, and everything else is treated as compression. NEd exactly
        ' 0.001 falls through to the compression branch.
        If NEd > 0.001 Then
            Dim idrkfc0d As Single = kmod * kcrit * kh * ft0k / m2
            Dim n1 As Single = Math.Abs(NEd) / A0
            utng2 = Math.Abs(n1 / idrkfc0d + n2 / idrkfmyRd + m1 * n5 / idrkfmzRd)
            ' Equations 6.17 and 6.18 swap which bending term m1 weights. The values passed record
            ' the resistances and factors that the report prints for the governing equation.
            Call Ec5_Log_M(idrkfc0d * A0, 1, mred1, m1, mzrd1, utng2, "6.17", "SMAX")
            utng2 = Math.Abs(n1 / idrkfc0d + m1 * n2 / idrkfmyRd + n5 / idrkfmzRd)
            Call Ec5_Log_M(idrkfc0d * A0, 1, mred1, m1, mzrd1, utng2, "6.18", "SMAX")
            ' Lateral-torsional check (σm/(kcritM·fm,d))², logged as 6.35.
            utng2 = (n2 / fmyrd1) ^ 2
            Call Ec5_Log_M(0, 1, mred1, 2, 0, utng2, "6.35", "SMAX")
        ElseIf Math.Abs(NEd) < 0.001 Then
            utng2 = n2 / idrkfmyRd + m1 * n5 / idrkfmzRd
            Call Ec5_Log_M(0, 0, mred1, m1, mzrd1, utng2, "6.11", "SMAX")
            utng2 = Math.Abs(m1 * n2 / idrkfmyRd + n5 / idrkfmzRd)
            Call Ec5_Log_M(0, m1, mred1, 0, mzrd1, utng2, "6.12", "SMAX")
            utng2 = (n2 / fmyrd1) ^ 2
            Call Ec5_Log_M(0, 1, mred1, 2, 0, utng2, "6.35", "SMAX")
        Else 'Nu har vi normalkraft

            fc0d = kmod * kcrit * fc0k / m2
            Dim n4 As Single = Math.Abs(NEd) / A0

            ' When both relative slendernesses are at most 0.3 there is no buckling reduction;
            ' otherwise each axis is checked with its own kc.
            If lamreY <= 0.3 And lamreZ <= 0.3 Then
                utng2 = Math.Abs(n4 / fc0d)
                Call Ec5_Log_M(fc0d * A0, 1, 0, 0, 0, utng2, "6.3.2(2)", "SMAX")
            Else
                utng2 = n4 / (kcry2 * fc0d)
                Call Ec5_Log_M(kcry2 * fc0d * A0, 1, 0, 0, 0, utng2, "6.2y", "SMAX")
                utng2 = n4 / (kcrz2 * fc0d)
                Call Ec5_Log_M(kcrz2 * fc0d * A0, 1, 0, 0, 0, utng2, "6.2z", "SMAX")
            End If

            If Math.Abs(MyEd) > 0.001 Or Math.Abs(MzEd) > 0.001 Then
                If lamreY <= 0.3 And lamreZ <= 0.3 Then
                    ' The axial term is squared here, and the logged factor 2 marks that.
                    utng2 = (n4 / fc0d) ^ 2 + n2 / idrkfmyRd + m1 * n5 / idrkfmzRd
                    Call Ec5_Log_M(fc0d * A0, 2, mred1, m1, mzrd1, utng2, "6.19", "SMAX")
                    utng2 = (n4 / fc0d) ^ 2 + m1 * n2 / idrkfmyRd + n5 / idrkfmzRd
                    Call Ec5_Log_M(fc0d * A0, 2, mred1, m1, mzrd1, utng2, "6.20", "SMAX")
                Else
                    utng2 = n4 / (kcry2 * fc0d) + n2 / idrkfmyRd + m1 * n5 / idrkfmzRd
                    Call Ec5_Log_M(kcry2 * fc0d * A0, 1, mred1, m1, mzrd1, utng2, "6.23", "SMAX")
                    utng2 = n4 / (kcrz2 * fc0d) + m1 * n2 / idrkfmyRd + n5 / idrkfmzRd
                    Call Ec5_Log_M(kcrz2 * fc0d * A0, 1, mred1, m1, mzrd1, utng2, "6.24", "SMAX")
                End If

                ' With a major-axis moment, lateral buckling is combined with compression using
                ' the weak-axis kc.
                If Math.Abs(MyEd) > 0.001 Then
                    utng2 = (n2 / fmyrd1) ^ 2 + n4 / (kcrz2 * fc0d)
                    Call Ec5_Log_M(kcrz2 * fc0d * A0, 1, mred1, 2, 0, utng2, "6.35", "SMAX")
                End If
            End If
        End If
    End Sub

    ' *************************************************************************************************
    '***** Beräkning av khf *****
    ' Alla tvärsnitt: h >  href  kh = 1
    '                 h <= href  kh = min[(href / h)**koef ; max]
    ' *************************************************************************************************
    Private Function khf(ByRef h As Single, ByRef href As Single, ByRef koef As Single, ByRef max As Single) As Single
        ' Returns 1 above href. At or below href it returns (href/h)^koef capped at max, so the
        ' solid-timber cap of 1.3 is reached once h ≤ 0.15/1.3^5 ≈ 0.040.
        If h > href Then
            Return 1
        Else
            Return Math.Min((href / h) ^ koef, max)
        End If
    End Function

    ' *************************************************************************************************
    '***** Spara eller hämta maxinteraktion och vilken ekvation som ger maxinteraktion *****
    ' *************************************************************************************************

    Public Sub Ec5_Log_M(ByRef NRd As Single, ByRef k1 As Single, ByRef MyRd As Single, ByRef k2 As Single, ByRef MzRd As Single,
                         ByRef UtnGrd As Single, ByRef szFormel As String, ByRef szComnd As String)
        ' Static locals persist between calls, per instance, in slots 1 to 6. SMAX stores only a
        ' strictly greater utilization, so ties keep the earlier formula. SAVE stores
        ' unconditionally, LOAD copies back through the ByRef parameters, and INIT clears only the
        ' utilization and the formula name.
        Static m_M(6) As Single, m_Formel As String
        Dim bSave As Boolean
        If UtnGrd > m_M(6) And szComnd = "SMAX" Then
            bSave = True
        ElseIf szComnd = "SAVE" Then
            bSave = True
        Else
            bSave = False
        End If

        If bSave = True Then
            m_M(1) = NRd
            m_M(2) = k1
            m_M(3) = MyRd
            m_M(4) = k2
            m_M(5) = MzRd
            m_M(6) = UtnGrd
            m_Formel = szFormel
        ElseIf szComnd = "LOAD" Then
            NRd = m_M(1)
            k1 = m_M(2)
            MyRd = m_M(3)
            k2 = m_M(4)
            MzRd = m_M(5)
            UtnGrd = m_M(6)
            szFormel = m_Formel
        ElseIf szComnd = "INIT" Then
            m_M(6) = 0
            m_Formel = vbNullString
        End If
    End Sub

    ' *************************************************************************************************
    ' ***** Spara eller hämta maxutnyttjande för tvärkraft och vilken ekvation som ger det *****
    ' *************************************************************************************************
    Public Sub Ec5_Log_V(ByRef VRd As Single, ByRef UtnGrd As Single, ByRef szFormel As String, ByRef szComnd As String)
        Static m_V(3) As Single, m_Formel As String
        Dim bSave As Boolean

        ' Same command rules as Ec5_Log_M: SAVE always stores, and SMAX stores only a utilization
        ' greater than the stored one.
        bSave = szComnd = "SAVE" Or (szComnd = "SMAX" And UtnGrd > m_V(2))
        If bSave = True Then
            m_V(1) = VRd
            m_V(2) = UtnGrd
            m_Formel = szFormel
        ElseIf szComnd = "LOAD" Then
            VRd = m_V(1)
            UtnGrd = m_V(2)
            szFormel = m_Formel
        ElseIf szComnd = "INIT" Then
            m_V(2) = 0
            m_Formel = vbNullString
        End If
    End Sub

    ''' <summary>
    ''' Writes the report: a heading, the section type and material data, the bracing distances if
    ''' braced, then Log.Report, an interaction table and a shear table per element read back from
    ''' Log with LOAD. eTvarsnitt selects t(0) to t(2) with the same codes as Ec5_Analys.
    ''' </summary>
    Public Sub UtResEc5(ByRef lNoElement As Integer,
                        ByRef StagadVeka As clsCheckJN,
                        ByRef fLv1 As Single,
                        ByRef fLv2 As Single,
                        ByRef szTraKval As String,
                        ByRef eTvarsnitt As Integer,
                        ByRef fh As Single,
                        ByRef fb As Single,
                        ByRef iServiceClass As Integer,
                        ByRef fkmod As Single,
                        ByRef fkh As Single,
                        ByRef kcr As Single,
                        ByRef fc0k As Single,
                        ByRef fmk As Single,
                        ByRef fvk As Single,
                        ByRef E005 As Single,
                        ByRef E0mean As Single)
        Const tomm As Single = 1000.0

        Dim fNEd As Single
        Dim fNRd As Single
        Dim fk1 As Single
        Dim fMyEd As Single
        Dim fMyRd As Single
        Dim fk2 As Single
        Dim fMzEd As Single
        Dim fMzRd As Single
        Dim fUtngrd As Single
        Dim fVEd As Single
        Dim fVRd As Single
        Dim szFormel As String = Nothing
        Dim sz1 As String
        Dim sz2 As String
        Dim sz3 As String
        Dim sz4 As String
        Dim sz5 As String
        Dim sz6 As String
        Dim sz7 As String
        Dim sz8 As String
        Dim tex As String

        tex = "Analys av pelar- och balkelement enligt SS EN 1995-1-1:2005...@"
        Dim t(17) As String
        t(0) = "Kerto..................................................@"
        t(1) = "Limträ.................................................@"
        t(2) = "Homogent trä...........................................@"
        t(3) = "Kvalitet.............................................. "
        t(4) = "Klimatklass........................................... -"
        t(5) = "kmod.................................................. -.-"
        t(6) = "kh.................................................... -.-"
        t(7) = "kcr................................................... -.-"
        t(8) = "Normalkraft parallellt fibrerna, fc0k................. -.--  MPa"
        t(9) = "Böjning parallellt fibrerna, fmk...................... -.--  MPa"
        t(10) = "Längsskjuvning, fvk................................... -.--  MPa"
        t(11) = "Elasticitetsmodul, E005............................... -.--  GPa"
        t(12) = "Elasticitetsmodul, E0,mean............................ -.--  GPa"
        t(13) = "Höjd.................................................. ---.- mm"
        t(14) = "Bredd................................................. ---.- mm"
        t(15) = "Stagning av tryckt fläns.............................. "
        t(16) = "Avstånd mellan stagpunkter tryckt fläns ÖK............ --.-  m"
        t(17) = "Avstånd mellan stagpunkter tryckt fläns UK............ --.-  m"

        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddRub(tex)

        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(t(eTvarsnitt))
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddWrite(New String() {"A", "T56", "A"}, t(3), szTraKval)
        ' The class is passed zero-based and printed one-based.
        cyraDex.Doc.AddWrite(New String() {"A", "T56", "I5"}, t(4), iServiceClass + 1)
        cyraDex.Doc.AddWrite(New String() {"A", "T56", "F5.2"}, t(5), fkmod)
        cyraDex.Doc.AddWrite(New String() {"A", "T56", "F5.2"}, t(6), fkh)
        cyraDex.Doc.AddWrite(New String() {"A", "T56", "F5.2"}, t(7), kcr)
        ' Strengths are divided by 1000 and moduli by 1e6 for display, and height and width are
        ' multiplied by 1000 to print in mm.
        cyraDex.Doc.AddWrite(New String() {"A", "T56", "F5.1"}, t(8), fc0k / tomm)
        cyraDex.Doc.AddWrite(New String() {"A", "T56", "F5.1"}, t(9), fmk / tomm)
        cyraDex.Doc.AddWrite(New String() {"A", "T56", "F5.1"}, t(10), fvk / tomm)
        cyraDex.Doc.AddWrite(New String() {"A", "T56", "F5.1"}, t(11), E005 / 10 ^ 6)
        cyraDex.Doc.AddWrite(New String() {"A", "T56", "F5.1"}, t(12), E0mean / 10 ^ 6)
        cyraDex.Doc.AddWrite(New String() {"A", "T56", "F5.1"}, t(13), fh * tomm)
        cyraDex.Doc.AddWrite(New String() {"A", "T56", "F5.1"}, t(14), fb * tomm)
        cyraDex.Doc.AddWrite(New String() {"A", "T56", "A"}, t(15), StagadVeka.cValueJN)
        ' Bracing distances are printed only for a braced flange.
        If StagadVeka.Value = True Then
            cyraDex.Doc.AddWrite(New String() {"A", "T56", "F5.1"}, t(16), fLv1)
            cyraDex.Doc.AddWrite(New String() {"A", "T56", "F5.1"}, t(17), fLv2)
        End If
        Log.Report()


        ' The same text array is reused for the interaction table headings.
        t(0) = "Interaktion.................................................@"
        t(1) = "                y-axeln......... z-axeln........... Totalt.........."
        t(2) = "Fack  NRd   E/R        MyRd E/R           MzRd E/R  Utngrd  Ekvation"
        t(3) = " nr    kN              kNm                kNm                      "
        cyraDex.Doc.BeginTable(5)
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(t(0))

        For i As Integer = 1 To lNoElement
            If cyraDex.Doc.PrintHeading(1) Then
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(t(1))
                cyraDex.Doc.AddText(t(2))
                cyraDex.Doc.AddText(t(3))
            End If
            Call Log.Ec_Log_M(i, fNEd, fNRd, fk1, fMyEd, fMyRd, fk2, fMzEd, fMzRd, fUtngrd, szFormel, "LOAD")

            sz1 = cyraDex.Doc.Format_Flyttal(fNRd, 7, 1)
            ' Ratios are printed only when the resistance is positive; otherwise blanks of the
            ' same width keep the columns aligned.
            If fNRd > 0 Then
                sz2 = cyraDex.Doc.Format_Flyttal(Math.Abs(fNEd / fNRd), 5, 2)
            Else
                sz2 = StrDup(5, " ")
            End If
            If (Math.Abs(fMyEd) > 0 And fMyRd > 0) Then
                sz4 = cyraDex.Doc.Format_Flyttal(fMyRd, 7, 1)
                sz3 = cyraDex.Doc.Format_Flyttal(fk1, 5, 2)
                sz5 = cyraDex.Doc.Format_Flyttal(Math.Abs(fMyEd / fMyRd), 5, 2)
            Else
                sz4 = StrDup(7, " ")
                sz3 = StrDup(5, " ")
                sz5 = StrDup(5, " ")
            End If

            If (Math.Abs(fMzEd) > 0 And fMzRd > 0) Then
                sz7 = cyraDex.Doc.Format_Flyttal(fMzRd, 7, 1)
                ' This field is 7 wide, unlike fk1 at 5, and its blank fill below matches that
                ' width.
                sz6 = cyraDex.Doc.Format_Flyttal(fk2, 7, 2)
                sz8 = cyraDex.Doc.Format_Flyttal(Math.Abs(fMzEd / fMzRd), 5, 2)
            Else
                sz7 = StrDup(7, " ")
                sz6 = StrDup(7, " ")
                sz8 = StrDup(5, " ")
            End If
            cyraDex.Doc.AddWrite(New String() {"I3", "A", "A", "A", "A", "A", "A", "A", "A", "F7.2", "2X", "A"},
                                                            i, sz1, sz2, sz3, sz4, sz5, sz6, sz7, sz8, fUtngrd, szFormel)
        Next
        cyraDex.Doc.EndTable()

        t(0) = "Tvärkraft..................................................@"
        t(1) = "Fack    VRd   Utngrd Ekvation"
        t(2) = "  nr    kN                "
        cyraDex.Doc.BeginTable(5)
        For i As Integer = 1 To lNoElement
            Call Log.Ec_Log_V(i, fVEd, fVRd, fUtngrd, szFormel, "LOAD")

            ' Only elements with a shear force above 0.001 get a row, and the heading is printed
            ' from inside that test.
            If Math.Abs(fVEd) > 0.001 Then
                If cyraDex.Doc.PrintHeading(1) Then
                    cyraDex.Doc.AddRows(2)
                    cyraDex.Doc.AddText(t(0))
                    cyraDex.Doc.AddRows(1)
                    cyraDex.Doc.AddText(t(1))
                    cyraDex.Doc.AddText(t(2))
                End If
                cyraDex.Doc.AddWrite(New String() {"I4", "F8.1", "F8.2", "1X", "A"}, i, fVRd, fUtngrd, szFormel)
            End If
        Next
        cyraDex.Doc.EndTable()

    End Sub

End Class
