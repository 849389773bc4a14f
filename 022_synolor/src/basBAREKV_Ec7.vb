' Computes a foundation's bearing capacity QB from a layered soil profile, load components and
' footing geometry. BAREQ packs one layer's soil values into one-element arrays and passes them to
' BAREKV, which does all the work. BAREKV first turns load eccentricity into effective footing
' dimensions. It then builds bearing factors from the friction angle and derives the overburden Q
' and an averaged unit weight YPR below the base. It combines these into QB, and when a cohesive,
' frictionless layer lies under a frictional first layer, it may lower QB further. Many ByRef
' arguments, such as LEF, BEF, NC, NQ, NY, Q, YPR, XIC, XIQ, XIY and CAKT, are also outputs.
Option Strict Off
Option Explicit On

Module basBAREKV_Ec7

    '---------------------------------------------------------------------------------------
    ' Procedure : BAREQ
    ' Syfte     : Beräknar bärförmågan och utbredningsarealen mha SE-EC7.
    '             Resultat: QB
    '---------------------------------------------------------------------------------------
    Sub BAREQ(ByRef DZ As Single, ByRef C As Single, ByRef FI As Single, ByRef Y As Single, ByRef YM As Single, ByRef PX As Single, ByRef PY As Single, ByRef PZ As Single, ByRef MX As Single, ByRef MY As Single, ByRef LX As Single, ByRef LY As Single, ByRef XPC As Single, ByRef YPC As Single, ByRef DMIN As Single, ByRef YDMIN As Single, ByRef YMDMIN As Single, ByRef ZGVY As Single, ByRef BETA As Single, ByRef LEF As Single, ByRef BEF As Single, ByRef NC As Single, ByRef XIC As Single, ByRef Q As Single, ByRef NQ As Single, ByRef XIQ As Single, ByRef YPR As Single, ByRef NY As Single, ByRef XIY As Single, ByRef QB As Single)

        ' The arrays are sized 0 to 1 and only index 1 is filled, which matches the 1-based layer
        ' indexing used by BAREKV.
        Dim Caktv(1) As Single, FIv(1) As Single, DZv(1) As Single, Yv(1) As Single, YMv(1) As Single
        Dim IJORD As Integer, NJORD As Integer, CAKT As Single

        DZv(1) = DZ
        Caktv(1) = C
        FIv(1) = FI
        Yv(1) = Y
        YMv(1) = YM
        ' With NJORD = 1 there is no layer below, so BAREKV never runs its lower-layer check from
        ' here, and the CAKT it sets stays local.
        IJORD = 1
        NJORD = 1

        Call BAREKV(IJORD, NJORD, DZv, Caktv, FIv, Yv, YMv, PX, PY, PZ, MX, MY, LX, LY, XPC, YPC, DMIN, YDMIN, YMDMIN, ZGVY, BETA, LEF, BEF, CAKT, NC, XIC, Q, NQ, XIQ, YPR, NY, XIY, QB)

    End Sub

    ''' <summary>
    ''' DZ, C, FI, Y and YM are indexed by layer from 1 to NJORD. FI and BETA go straight into Sin,
    ''' Cos and Tan, so they are in radians.
    ''' </summary>
    Sub BAREKV(ByRef IJORD As Integer, ByRef NJORD As Integer, ByRef DZ() As Single, ByRef C() As Single, ByRef FI() As Single, ByRef Y() As Single, ByRef YM() As Single, ByRef PX As Single, ByRef PY As Single, ByRef PZ As Single, ByRef MX As Single, ByRef MY As Single, ByRef fLx As Single, ByRef fLy As Single, ByRef XPC As Single, ByRef YPC As Single, ByRef DMIN As Single, ByRef YDMIN As Single, ByRef YMDMIN As Single, ByRef ZGVY As Single, ByRef BETA As Single, ByRef LEF As Single, ByRef BEF As Single, ByRef CAKT As Single, ByRef NC As Single, ByRef XIC As Single, ByRef Q As Single, ByRef NQ As Single, ByRef XIQ As Single, ByRef YPR As Single, ByRef NY As Single, ByRef XIY As Single, ByRef QB As Single)

        '     IJORD   : Skiktindex grundläggningsdjup
        '     NJORD   : Antal skikt
        '      BETA    : Lutning mot vågrätt (rad) i grundläggingplanet
        '      PX; PY; PZ : vektorkomponenter för last [kN]
        '     MX; MY     : momentkomponenter [kNm]
        '      fLx, fLy : grundkantens längder i x, y-led
        '      DMIN    : grundläggningsdjupet
        '      YMDMIN   : skiktets tyngd under ZGVY
        '      Q       : grundläggningsnivåns geostatiska jordtryck 
        '      CAKT    : Skjuvhållfastheten vid grundläggningsdjup
        '
        '      YPR     : Jordens tunghet under fundamentets underkant [kN/m3]

        Dim ZUD As Single = 2.7183 ' Naturliga logaritmens bas
        Dim FCL As Single = 10.0#
        Dim RH1 As Single, RH2 As Single, RH3 As Single
        Dim RV1 As Single, RV2 As Single
        Dim BARJZ As Boolean, BAYT As Boolean
        Dim DEFF As Single, EBELV As Single, DEFFV As Single, BEFV As Single
        Dim PH As Single, XI As Single, YI As Single, XX As Single, YY As Single, RVTn3 As Single
        Dim FIAKT As Single, DZAKT As Single, RVT1 As Single
        Dim REL1 As Single, REL2 As Single, RHSL As Single
        Dim RVM12 As Single, RVM12X As Single, RVM12T As Single
        Dim RIC As Single, RIQ As Single, RIY As Single, RBC As Single, RVHB1 As Single, RVHB2 As Single
        Dim RHIC As Single, NQKFak As Single, QE As Single
        Dim I As Integer

        ' Beräkna hjälpstorheter (BEF, etc)
        '
        ' BARJZ : Kontroll mot skiktet under (IJORD+1)
        ' BAYT  : Fi = 0 i skiktet vid grundläggningsplan 
        '
        If IJORD = 1 And (IJORD + 1) <= NJORD Then
            ' Rounding after multiplying by 1000 treats magnitudes below 0.0005 as zero. The
            ' lower-layer check is armed only when the foundation is in layer 1, layer 2 exists,
            ' layer 2 has cohesion but no friction, and layer 1 has friction.
            BARJZ = ((System.Math.Round(C(IJORD + 1) * 1000.0#) <> 0) And (System.Math.Round(FI(IJORD + 1) * 1000.0#) = 0)) And (System.Math.Round(FI(IJORD) * 1000.0#) <> 0)
        Else
            BARJZ = False
        End If


        ' Kraftkomponent i planet
        PH = System.Math.Sqrt(PX ^ 2 + PY ^ 2)

        ' Excentriciteter
        XI = (MY / PZ)
        ' Moment over vertical load shifts the load point away from (XPC, YPC): MY moves x up and
        ' MX moves y down.
        XX = XPC + XI
        YI = MX / PZ
        YY = YPC - YI
        RV1 = fLx
        ' A strip gets a length of 100 so that it behaves as a long strip; LEF is reset at the
        ' end.
        If cyraDex.Construction.Plattstrimla Then RV2 = 100 Else RV2 = fLy

        ' Grundareans bärande bredd och längd
        If cyraDex.Construction.Plattstrimla Then
            ' Strimla beräknas alltid som lång strimla
            LEF = RV2
            ' Effective width is twice the distance from the shifted load point to the nearer
            ' edge. Example: fLx = 2, XPC = 1, MY = 20, PZ = 100 gives XX = 1.2 and BEF = 2 ×
            ' min(0.8, 1.2) = 1.6.
            BEF = 2 * System.Math.Min(RV1 - XX, XX)
            ' In each branch, RVTn3 is the angle between the horizontal load and the effective
            ' length direction. A near-zero divisor yields π/2 instead of a division.
            If System.Math.Abs(PY) < 0.001 Then RVTn3 = System.Math.PI / 2 Else RVTn3 = System.Math.Atan(System.Math.Abs(PX / PY))
        ElseIf RV1 > RV2 Then
            ' The longer side becomes LEF, so here the length runs along x and the width along y.
            LEF = 2 * System.Math.Min(RV1 - XX, XX)
            BEF = 2 * System.Math.Min(RV2 - YY, YY)
            If System.Math.Abs(PX) < 0.001 Then RVTn3 = System.Math.PI / 2 Else RVTn3 = System.Math.Atan(System.Math.Abs(PY / PX))
        Else
            LEF = 2 * System.Math.Min(RV2 - YY, YY)
            BEF = 2 * System.Math.Min(RV1 - XX, XX)
            If System.Math.Abs(PY) < 0.001 Then RVTn3 = System.Math.PI / 2 Else RVTn3 = System.Math.Atan(System.Math.Abs(PX / PY))
        End If


        FIAKT = FI(IJORD)
        DZAKT = DZ(IJORD)
        CAKT = C(IJORD)

        ' BAYT flags a frictionless layer at foundation level and selects the alternative forms of
        ' NC, Q, RH1, RIC and RBC further down.
        BAYT = FIAKT < 0.001
        RVT1 = (1 / System.Math.Tan(FIAKT))
        NQ = ((1 + System.Math.Sin(FIAKT)) / (1 - System.Math.Sin(FIAKT))) * ZUD ^ (System.Math.PI * System.Math.Tan(FIAKT))
        NY = (0.08705 + 0.3231 * System.Math.Sin(2 * FIAKT) - 0.04836 * (System.Math.Sin(2 * FIAKT)) ^ 2)
        NY = NY * (((1 + System.Math.Sin(FIAKT)) / (1 - System.Math.Sin(FIAKT))) * ZUD ^ (1.5 * System.Math.PI * System.Math.Tan(FIAKT)) - 1)
        ' For a frictionless layer NC is fixed at 2 + π, so the cotangent of zero is not used.
        If BAYT Then NC = 2 + System.Math.PI Else NC = (NQ - 1) * 1 / System.Math.Tan(FIAKT)

        ' Q
        If BAYT Then
            Q = DMIN * YDMIN
        Else
            ' ZGVY > 0 keeps the whole depth at YDMIN. Otherwise the depth is split at |ZGVY|, and
            ' the part below uses YMDMIN minus FCL. Example: DMIN = 2, ZGVY = -0.5 gives DEFF =
            ' 1.5 and EBELV = 0.5.
            If ZGVY > 0 Then
                DEFF = DMIN : EBELV = 0.0
            Else
                DEFF = System.Math.Max(DMIN - System.Math.Abs(ZGVY), 0.0F)
                EBELV = DMIN - DEFF
            End If
            Q = YDMIN * DEFF + (YMDMIN - FCL) * EBELV  'Q  Överlagring
        End If

        'Jordens tunghet under fundamentets underkant
        BEFV = 0 : YPR = 0
        For I = 1 To NJORD
            DEFFV = System.Math.Min(System.Math.Max(BEF - BEFV, 0.0F), DZ(I))
            If ZGVY < BEFV Then
                DEFF = 0.0 : EBELV = DEFFV
            ElseIf ZGVY > BEFV + DZ(I) Then
                DEFF = DEFFV : EBELV = 0.0
            Else
                EBELV = DEFFV
                DEFF = System.Math.Min(ZGVY - BEFV, DEFFV)
                EBELV = EBELV - DEFF
            End If
            YPR = YPR + Y(I) * DEFF / BEF + (YM(I) - FCL) * EBELV / BEF
            ' q grundläggningsnivåns geostatiska jordtryck
            If I < IJORD Then
                If BAYT Then Q = Q + DEFFV * YM(I) Else Q = Q + Y(I) * DEFF + (YM(I) - FCL) * EBELV
            End If
            BEFV = BEFV + DZ(I)
        Next
        ' Q som funktion av BETA
        If Not BAYT Then Q = Q * System.Math.Cos(BETA)

        ' The depth factor grows with DMIN/BEF and is capped at 1.7. It is reused for the
        ' overburden term, while the self-weight term uses 1.
        REL1 = System.Math.Min(1 + 0.35 * DMIN / BEF, 1.7)
        RHSL = REL1
        REL2 = 1
        If BAYT Then RH1 = 1 + 0.2 * BEF / LEF Else RH1 = 1 + NQ / NC * BEF / LEF
        RH2 = (1 + System.Math.Tan(FIAKT) * BEF / LEF)
        RH3 = (1 - 0.4 * BEF / LEF)


        RVM12 = (2 + BEF / LEF) / (1 + BEF / LEF)
        RVM12X = (2 + LEF / BEF) / (1 + LEF / BEF)
        ' The inclination exponent blends the two side-ratio values by cos² and sin² of RVTn3, so
        ' a load along the length uses RVM12X and a load across it uses RVM12.
        RVM12T = RVM12X * (System.Math.Cos(RVTn3) ^ 2) + RVM12 * (System.Math.Sin(RVTn3) ^ 2)

        RIQ = (1 - PH / (PZ + BEF * LEF * CAKT * RVT1)) ^ RVM12T
        RIY = (1 - PH / (PZ + BEF * LEF * CAKT * RVT1)) ^ (RVM12T + 1.0#)

        If BAYT Then
            RIC = 1 - RVM12T * PH / (BEF * LEF * CAKT * NC)

        Else
            RIC = (RIQ - (1 - RIQ) / (NC * System.Math.Tan(FIAKT)))
        End If

        If BAYT Then
            RBC = (1 - 2 * BETA / NC)

        Else
            RBC = ZUD ^ (-2 * BETA * System.Math.Tan(FIAKT))

        End If

        RVHB1 = (1 - 0.7 * System.Math.Tan(BETA)) ^ 3
        RVHB2 = (1 - 0.7 * System.Math.Tan(BETA)) ^ 3

        XIC = REL1 * RH1 * RIC * RBC
        XIQ = RHSL * RH2 * RIQ * RVHB1
        XIY = REL2 * RH3 * RIY * RVHB2

        ' The sum has three terms (cohesion, overburden and self-weight), each with its bearing
        ' factor and its combined correction factor.
        QB = CAKT * NC * XIC + Q * NQ * XIQ + 0.5 * YPR * BEF * NY * XIY

        If (Not BARJZ) Then GoTo SLUT

        ' From here on, CAKT holds the lower layer's cohesion and is returned as such even when QB
        ' is not replaced.
        CAKT = C(IJORD + 1)

        '    dz/b < 1,5 
        If (DZAKT / BEF) < 1.5 Then

            ' For a top layer that is thin relative to BEF, the lower layer's cohesion alone gives
            ' QE. Example: DZAKT = 1, BEF = 1.6 gives RHIC = 4 × (1 + 1/2.4) ≈ 5.67.
            RHIC = 4 * (1 + DZAKT / (1.5 * BEF))

            QE = CAKT * RHIC * XIC

            ' QB is replaced only by a lower value, and NC, NQ and NY are then overwritten to
            ' describe that governing case.
            If QB > QE Then

                QB = QE
                NC = RHIC
                NQ = 0
                NY = 0

            End If

            '   1,5 < dz/b < 3,5 

        ElseIf (DZAKT / BEF) < 3.5 Then

            ' For DZAKT/BEF from 1.5 up to 3.5, a reduced factor derived from NQ adds a
            ' self-weight term. At 3.5 or more the lower layer is not checked.
            NQKFak = 1.38 * (System.Math.Sqrt(DZAKT / BEF) - 1.23) * NQ
            RHIC = 4.5 * (3.5 - DZAKT / BEF)
            QE = CAKT * RHIC * XIC + 0.5 * YPR * BEF * NQKFak * XIY

            If QB > QE Then

                QB = QE
                NC = RHIC
                NQ = 0
                NY = NQKFak


            End If


        End If

SLUT:

        ' A strip reports LEF as 1 rather than the 100 used in the calculation.
        If cyraDex.Construction.Plattstrimla Then LEF = 1

    End Sub

End Module
