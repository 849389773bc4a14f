Option Strict Off
Option Explicit On
Module basMdDim_Ec2
    Function FSTAKT(ByRef NFS As Integer, ByRef FS As Single(,), ByRef EST As Single) As Single
        '===============================================================================
        'Function returns steel fibre stress for strain EST
        ' NFS     = Anallowed number of points on stress/strain diagram
        ' FS(i,x) = x-coordinates for 'point' i on arm stress/strain diagram
        ' EST     = stain
        ' STRESS  = Stress for strain EST
        '===============================================================================
        Dim ESV As Single
        Dim SIGNST As Integer
        Dim N As Integer

        ' Stresses are looked up for the strain magnitude, and the sign is applied afterwards. A
        ' zero strain takes the negative branch.
        If EST > 0 Then
            SIGNST = 1
            ESV = EST
        Else
            SIGNST = -1
            ESV = -EST
        End If
        FSTAKT = 0
        For N = 1 To NFS
            ' FS(2, N) is the upper strain of segment N. The last segment serves any larger
            ' strain, so the diagram is extended past its last point. NFS = 0 returns 0.
            If ESV < FS(2, N) Or N = NFS Then
                FSTAKT = ((ESV - FS(1, N)) * FS(3, N) + FS(4, N)) * SIGNST
                Exit For
            End If
        Next N
        FSTAKT = FSTAKT
    End Function
    Public Sub DEFF(ByRef H As Single, ByRef ECT As Single, ByRef ECC As Single, ByRef ZTP() As Single, ByRef NJ As Single, ByRef JIL() As Single, ByRef NL As Integer, ByRef NFS As Integer, ByRef FS(,) As Single, ByRef D As Single, ByRef FST As Single)
        '===============================================================================
        'Routine calculates mean steel stress and centre of the rebars
        'for layers in compression.
        ' H           total height of cross section
        ' ECT         concr. strain in upper face
        ' ECC         concr. strain in lowerface
        ' ZTP()       Array containing non-dimensional c.o. arm. for each layer
        '               1...NL
        ' NJ          Total number off rebars in compression, in case NL > 1
        '               NJ is number off rebars in 'yngsta layer'
        ' JIL()      Array containing number of rebars in each layer
        '               j = 1...NL
        ' NL          Total number of layers in compression
        ' NFS             NO. of points for defining arm stress/strain diagram
        ' FS(i,x)         X-coordinates for 'point' number i on
        '                   arm stress/strain diagram (module Gem16)
        ' D           Total distance to lower most layer in compression
        ' FST         Total compression in rebars for current strain diagram
        '-------------------------------------------------------------------------------
        Dim SUMZ, A As Single
        Dim I As Integer
        FST = 0
        SUMZ = 0
        For I = 1 To NL
            ' Strain varies linearly from ECC at z = 0 to ECT at z = H. Each layer adds its bar
            ' count times the stress at its centroid.
            FST = FST + JIL(I) * FSTAKT(NFS, FS, ECC + (ECT - ECC) / H * ZTP(I))
            SUMZ = SUMZ + JIL(I) * ZTP(I)
        Next I
        ' With bars present, FST becomes the mean stress per bar and D the bar-weighted centroid;
        ' for example, 3 bars at 40 and 2 at 80 give D = 56. With NJ = 0 the incoming D is kept
        ' and only its stress is returned.
        If NJ > 0 Then
            D = SUMZ / NJ
            FST = FST / NJ
        Else
            FST = FSTAKT(NFS, FS, ECC + (ECT - ECC) / H * D)
        End If
    End Sub
    Function FNJIL(ByRef BALK As Boolean, ByRef lKant As Integer, ByRef TYP As Integer, ByRef lLager As Integer, ByRef ZTP() As Single, ByRef CM() As Single, ByRef FI As Single)
        Dim A As Object
        Dim N, NJ As Integer
        Dim STT As String
        Dim depth As Single

        ' lKant = 0 is queried as 1.
        If lKant = 0 Then
            N = 1
            Call MXJIL(N, lLager, NJ, "LOAD")
        Else
            Call MXJIL(lKant, lLager, NJ, "LOAD")
        End If
        If NJ <> 0 Then
            ' One more layer can be accommodated for this layers cover
            If BALK Then
                A = NJ
            Else
                A = BBZ(ZTP(1)) * 1000 / NJ
            End If
            Debug.Print("FNJIL" & vbTab & CStr(lKant) & vbTab & CStr(lLager) & vbTab & CStr(NJ) & vbTab & A & vbTab & BBZ(ZTP(1)))
        Else
            ' No layers can be added for this layers cover
            depth = Math.Min(BBZ(ZTP(lLager) + CM(1)), BBZ(ZTP(lLager) - CM(1)))
            ' The count is never below 2. Beams round it (halves to even) and slabs keep the
            ' fraction.
            depth = Math.Max((depth + CM(3) - 2 * CM(2)) / (TYP * (0.1 - CM(3)) / 4 + (FI + CM(3))), 2)
            If BALK Then
                A = Math.Round(depth)
            Else
                A = depth
            End If
        End If
        ' Returns Object, which callers convert to Single.
        FNJIL = A
    End Function
    Public Sub INLAS(ByRef BALK As Boolean, ByRef K As Integer, ByRef ZTP() As Single, ByRef FI As Single, ByRef CM() As Single, ByRef ArmArea As Single, ByRef NJ As Single, ByRef NL As Integer, ByRef JIL() As Single, ByRef eRebarStatusCode As enumRebarStatusCode_ec225)
        '===============================================================================
        'Determines number of (new) layers JIL(I), given number of rebars NJ.
        ' FI          Bar diameter
        ' K           0, layers may not stand on top of each other
        '             1, layers may stand on top off eachother
        '             2, layers will never stand upon each other
        ' ZTP(I)      c.o. arm for layer I

        'Note: Arm area is an input, i.e. not calculated in this subroutine
        'Called from CALASC
        'Calls FNJIL
        '-------------------------------------------------------------------------------
        Dim KI, TYP As Integer
        Dim NJR As Single  'No. of additional bars
        '===============================================================================

        If ArmArea < 0.000001 Then
            ' Areas below 1E-6 lay no layers.
            NL = 0
            NJ = 0
            Exit Sub
        End If
        If BALK Then            'Frame, bar
            ' Rounds up unless the fraction is below about 0.01: 3.2 bars gives 4, 3.005 gives 3.
            ' There is always at least one bar.
            NJ = Math.Max(Math.Round(ArmArea / (Math.Pow(FI, 2) * Math.PI / 4) + 0.49), 1)
        Else                   'Reinf. con.
            ' Slabs keep a fractional count, never below 1.
            NJ = Math.Max(ArmArea / (Math.Pow(FI, 2) * Math.PI / 4), 1)
        End If
        NJR = NJ
        NL = 1
        ' For K outside 0..2 the first-layer count is left as passed in, and later layers use the
        ' rule 0.
        If K = 1 Then
            'Layers may stand on top of each other
            JIL(NL) = FNJIL(BALK, K, 1, NL, ZTP, CM, FI)
            KI = 1                 'Layers may stand on top of each other
        ElseIf K = 2 Then
            'Layers will never stand upon each other (switching points)
            JIL(NL) = FNJIL(BALK, K, 0, NL, ZTP, CM, FI)
            KI = 1
        ElseIf K = 0 Then
            'Note that K=3 is reprocessed in CALASC
            JIL(NL) = FNJIL(BALK, K, 0, NL, ZTP, CM, FI)
            KI = 0                 'Layers may not stand on top of each other
        End If
        'Determine no. of layers needed
        NJR = NJR - JIL(1)
        ' The first layer takes everything when it has room. With K = 2, a remainder that fits
        ' within the first layer's count gives exactly two layers.
        If JIL(1) >= NJ Then
            JIL(1) = NJ
        ElseIf K = 2 And NJR <= JIL(1) Then                     'Plate 3
            'All rebars in top layer
            NL = 2
            JIL(2) = Math.Min(JIL(1), NJR)
        Else
            While True
                ' At most 10 layers, and the callers index JIL up to 10. Reaching the limit sets
                ' GT_10Layers, the only status written here, and leaves bars unplaced.
                If NL >= 10 Then
                    eRebarStatusCode = enumRebarStatusCode_ec225.GT_10Layers
                    Exit While
                End If
                If Not (NJR > 0.005) Then Exit While
                NL = NL + 1
                JIL(NL) = Math.Min(FNJIL(BALK, K, KI, NL, ZTP, CM, FI), NJR)
                ' Rounding to three decimals, together with the 0.005 threshold, keeps Single
                ' residue from adding a layer.
                NJR = Math.Round(NJR - JIL(NL), 3)
            End While
        End If
    End Sub
    Public Sub InlaggArm(ByRef BALK As Boolean, ByRef K As Integer, ByRef ZTP() As Single, ByRef FI1 As Single, ByRef FI2 As Single, ByRef CM() As Single, ByRef ArmArea As Single, ByRef NJ As Single, ByRef NL As Integer, ByRef JIL() As Single, ByRef eRebarStatusCode As enumRebarStatusCode_ec225)
        '===============================================================================
        'Determines no. or rows in layers JIL(I), and number active
        'rows NJ. Note that, for 'gaccha' wis different diameters may ocuur
        '-------------------------------------------------------------------------------
        Dim KI, TYP As Integer
        Dim NJR, ARM1, ARM2 As Single  'No. of additional bars
        '===============================================================================

        If ArmArea < 0.000001 Then
            NL = 0
            NJ = 0
            Exit Sub
        End If
        ARM1 = Math.Pow(FI1, 2) * Math.PI / 4
        ARM2 = Math.Pow(FI2, 2) * Math.PI / 4
        NL = 1
        If K = 1 Then
            'Layers may stand on top of each other
            JIL(NL) = FNJIL(BALK, K, 1, NL, ZTP, CM, FI1)
            KI = 1                 'Layers may stand on top of each other
        ElseIf K = 2 Then
            'Layers will never stand upon each other (switching points)
            JIL(NL) = FNJIL(BALK, K, 0, NL, ZTP, CM, FI1)
            KI = 1
        ElseIf K = 0 Then
            'Note that K=3 is reprocessed in CALASC
            JIL(NL) = FNJIL(BALK, K, 0, NL, ZTP, CM, FI1)
            KI = 0                 'Layers may not stand on top of each other
        End If

        If BALK Then            'Frame, bar
            NJ = Math.Max(Math.Round(ArmArea / ARM1 + 0.49), 1)
            ' The first layer uses FI1 and the rest FI2. For example, area 1000 with FI1 = 20
            ' (314.16), FI2 = 16 (201.06) and 2 first-layer bars gives 2 + round(1.85 + 0.49) = 4.
            If NJ > JIL(NL) Then NJ = Math.Round((ArmArea - ARM1 * JIL(NL)) / ARM2 + 0.49) + JIL(NL)
        Else                   'Reinf. con.
            NJ = Math.Max(ArmArea / ARM1, 1)
            ' The slab first-layer count is rounded to 3 decimals before the comparison.
            JIL(NL) = Math.Round(JIL(NL), 3)
            If NJ > JIL(NL) Then NJ = Math.Round((ArmArea - ARM1 * JIL(NL)) / ARM2 + JIL(NL), 3)
        End If
        'Determine no. of layers needed
        NJR = NJ
        NJR = NJR - JIL(1)
        If JIL(1) >= NJ Then
            JIL(1) = NJ
        ElseIf K = 2 And NJR <= JIL(1) Then                     'Plate 3
            'All rebars in top layer
            NL = 2
            JIL(2) = Math.Min(JIL(1), NJR)
        Else
            While True
                If NL >= 10 Then
                    eRebarStatusCode = enumRebarStatusCode_ec225.GT_10Layers
                    Exit While
                End If
                If Not (NJR > 0.005) Then Exit While
                NL = NL + 1
                JIL(NL) = Math.Min(FNJIL(BALK, K, KI, NL, ZTP, CM, FI2), NJR)
                NJR = Math.Round(NJR - JIL(NL), 3)
            End While
        End If
    End Sub
    Public Sub DimAsBP(ByRef BALK As Boolean, ByRef K As Integer, ByRef szComnd As String, ByRef MDIM As Single, ByRef NDIM As Single, ByRef NEXC As Single, ByRef FBTG() As Single, ByRef H As Single, ByRef BREDD() As Single, ByRef DZ As Single, ByRef CMTK() As Single, ByRef NFSTK As Integer, ByRef FSTK(,) As Single, ByRef FITK As Single, ByRef CMDK() As Single, ByRef NFSDK As Integer, ByRef FSDK(,) As Single, ByRef FIDK As Single, ByRef Z As Single, ByRef ASTK As Single, ByRef NJTK As Integer, ByRef DTK As Single, ByRef NLTK As Integer, ByRef JILTK() As Integer, ByRef ASDK As Single, ByRef NJDK As Integer, ByRef DDK As Single, ByRef NLDK As Integer, ByRef JILDK() As Integer, ByRef eStatusCode As enumRebarStatusCode_ec225)
        Dim NJT, NJD, ZINRE As Single
        Dim JILT(10), JILD(10) As Single
        Dim I As Integer
        'Reling
        NJT = NJTK              'No. of tension arms
        NJD = NJDK              'No. of compression arms
        Call CALASB(BALK, K, szComnd, MDIM, NDIM, NEXC, FBTG, H, BREDD, DZ, CMTK, NFSTK, FSTK, FITK, CMDK, NFSDK, FSDK, FIDK, Z, ZINRE, ASTK, NJT, DTK, NLTK, JILT, ASDK, NJD, DDK, NLDK, JILD, eStatusCode)


        ' Single counts are copied into Integer arrays, so fractional slab counts are rounded
        ' (halves to even). Both arrays need indexes 1..10.
        For I = 1 To 10
            JILTK(I) = JILT(I)
            JILDK(I) = JILD(I)
        Next I
        NJTK = NJT
        NJDK = NJD
    End Sub
    Public Sub DIMASB(ByRef K As Integer, ByRef szComnd As String, ByRef MDIM As Single, ByRef NDIM As Single, ByRef NEXC As Single, ByRef FBTG() As Single, ByRef H As Single, ByRef BREDD() As Single, ByRef DZ As Single, ByRef CMTK() As Single, ByRef NFSTK As Integer, ByRef FSTK(,) As Single, ByRef FITK As Single, ByRef CMDK() As Single, ByRef NFSDK As Integer, ByRef FSDK(,) As Single, ByRef FIDK As Single, ByRef ASTK As Single, ByRef NJTK As Integer, ByRef DTK As Single, ByRef NLTK As Integer, ByRef JILTK() As Integer, ByRef ASDK As Single, ByRef NJDK As Integer, ByRef DDK As Single, ByRef NLDK As Integer, ByRef JILDK() As Integer, ByRef eStatusCode As enumRebarStatusCode_ec225)
        '===============================================================================
        'Programmet benger MODIM = 1000*M  [knm], NDIM = 1000*N [kN]
        '===============================================================================
        Dim NJT, NJD, Z, ZINRE As Single
        Dim JILT(10), JILD(10) As Single
        Dim I As Integer
        'Reling
        NJT = NJTK              'No. of tension arms
        NJD = NJDK              'No. of compression arms
        ' Always lays out as a beam. Z and ZINRE are discarded.
        Call CALASB(True, K, szComnd, MDIM, NDIM, NEXC, FBTG, H, BREDD, DZ, CMTK, NFSTK, FSTK, FITK, CMDK, NFSDK, FSDK, FIDK, Z, ZINRE, ASTK, NJT, DTK, NLTK, JILT, ASDK, NJD, DDK, NLDK, JILD, eStatusCode)
        For I = 1 To 10
            JILTK(I) = JILT(I)
            JILDK(I) = JILD(I)
        Next I
        NJTK = NJT
        NJDK = NJD
    End Sub
    Public Sub CALASB(ByRef BALK As Boolean, ByRef K As Integer, ByRef szComnd As String, ByRef MDIM As Single, ByRef NDIM As Single, ByRef NEXC As Single, ByRef FBTG() As Single, ByRef H As Single, ByRef BREDD() As Single, ByRef DZ As Single, ByRef CMTK() As Single, ByRef NFSTK As Integer, ByRef FSTK(,) As Single, ByRef FITK As Single, ByRef CMDK() As Single, ByRef NFSDK As Integer, ByRef FSDK(,) As Single, ByRef FIDK As Single, ByRef Z As Single, ByRef ZINRE As Single, ByRef ASTK As Single, ByRef NJTK As Single, ByRef DTK As Single, ByRef NLTK As Integer, ByRef JILTK() As Single, ByRef ASDK As Single, ByRef NJDK As Single, ByRef DDK As Single, ByRef NLDK As Integer, ByRef JILDK() As Single, ByRef eStatusCode As enumRebarStatusCode_ec225)
        Dim esc As enumRebarStatusCode_ec225
        Dim I As Integer
        Dim FCT, MOMENT, MOLD, MY, Z1, MINRE, BTG, NBTG, ECC, ECT, FCC, NRE, KCK, TAKOLD, SIGTD As Single
        Dim SIGZ(4), STeg, TAK, SUMN, VLAST, ZMAX As Single
        Dim FST As Single
        Dim ITAK, NLOOPT, NLOOPD As Integer
        Dim NJTAX, NJDAX As Integer

        Dim SLUT, BALANS, FORSTA, ETLAG As Boolean
        Dim SVAg As Boolean
        Dim IRET As Integer
        Dim SYMAS As Boolean   '"Symmetrisk armering". Guarantees zero deflection for steel stress 'compr' >> 'tension' side

        Dim NY As Single
        Dim Z2() As Single
        Dim EC() As Single

        Dim SAMMA As Boolean

        ReDim Z2(10), EC(10)

        'Calculations valid only for MDIM, NDIM (and NEXC) condition set in DIMSET

        If K = 3 Then
            NJTAX = 0
            NJDAX = 0
        Else
            NJTAX = 3 - K
            NJDAX = K
        End If
        SYMAS = szComnd = "S"   'Symmetrisk armering

        SVAg = False            'Set if symmetrisl arm. starts in compression

        FORSTA = True

        ETLAG = False

        eStatusCode = enumRebarStatusCode_ec225.Ok

        SAMMA = False           'Trying to incr ef area to keep strain < 0.9d

        '** Rebars: Find z-coord
        Z2(1) = CMTK(1) + FITK / 2
        EC(1) = H - CMDK(1) - FIDK / 2
        For I = 2 To 10
            Z2(I) = Z2(I - 1) + CMTK(4) + FITK
            EC(I) = EC(I - 1) - CMDK(4) - FIDK
        Next I

        DDK = EC(1)
        DTK = Z2(1)

        ' Tension reinforcement is calculated here
        If szComnd = "G" Then
            ' "G" takes NJTK as a given bar count and turns it into an area before the layout.
            ASTK = NJTK * Math.Pow(FITK, 2) * Math.PI / 4
            Call INLAS(BALK, NJTAX, Z2, FITK, CMTK, ASTK, NJTK, NLTK, JILTK, eStatusCode)
            If eStatusCode = enumRebarStatusCode_ec225.GT_10Layers Then Exit Sub
            Call DEFF(H, ECT, ECC, Z2, NJTK, JILTK, NLTK, NFSTK, FSTK, DTK, FST)
            ETLAG = True          'Tension arms calculated
        Else
            NLTK = 0
            NJTK = 0
            ASTK = 0
            ETLAG = False
        End If

        ' Compression reinforcement
        NLDK = 0
        NJDK = 0
        ASDK = 0
        ' With neither moment nor axial force no compression steel is laid. A "G" tension layout
        ' from above is kept.
        If Math.Abs(MDIM) < 0.001 And Math.Abs(NDIM) < 0.001 Then Exit Sub

        'Determine plate effective thickness, do add possible reentering angles
        SIGZ(1) = 0
        TAK = H
        ' Scans the width table for the first change in width. TAK becomes the depth above that
        ' change and stays H when the width is constant. The bound round(H/DZ) - 2 keeps BREDD(I +
        ' 1) within the section's strips; for example, H = 500 and DZ = 10 give 48.
        SUMN = Math.Round(H / DZ) - 2              'max. possible layer
        For I = 1 To SUMN
            If Math.Abs(BREDD(I) - BREDD(I + 1)) > 0.00001 Then
                TAK = (I - 1) * DZ
                Exit For
            End If
        Next I
        ' A flange deeper than H/10 is integrated once at the strain limit and cached in SIGZ, so
        ' BTGBLK can reuse it while Z stays inside the flange.
        If TAK > H / 10 Then
            ECC = -FBTG(6)
            Call BTGBLK(FBTG, SIGZ, ECC, 0, TAK, H, BREDD, DZ, BTG, NBTG)
            SIGZ(1) = TAK
            SIGZ(2) = BTG
            SIGZ(3) = NBTG / TAK
        End If

        ' If dealing with eccentric normalforce, not equal zero, define reinforcement
        ' and section ecceccentricity to zero
        If NDIM < 0 Then
            ' Check if reinforcement is enough.
            Call OarmCheck(FBTG, H, DDK, BREDD, DZ, MDIM, NDIM, NEXC, Z1, MINRE, IRET)
            ' IRET = 0 comes back when the concrete block alone exceeds the reduced moment. Both
            ' areas are then returned as zero.
            If IRET = 0 Then                'Armering sämre än kravet
                ' Dimensioning not at all possible, to weak arm pos close to x.
                ASDK = 0
                ASTK = 0
                Exit Sub
            ElseIf IRET = 1 Then
                'BML:  Dimensionering alltid möjlig
                FORSTA = True              'Minst en lager oberoende av dimensionering
            End If
        ElseIf Not ETLAG Then
            ' Moment reduced to the compression steel level DDK. The tension area then uses the
            ' last stress of the tension diagram, FSTK(4, NFSTK).
            NRE = MDIM - NDIM * (DDK + NEXC)
            ASTK = -NRE / ((DDK - DTK) * FSTK(4, NFSTK))
            ' Direct layout is used only when more than one tension bar is needed. The compression
            ' area takes whatever axial force the tension steel leaves.
            If ASTK > Math.Pow(FITK, 2) * Math.PI / 4 Then
                Call INLAS(BALK, NJTAX, Z2, FITK, CMTK, ASTK, NJTK, NLTK, JILTK, esc)
                If esc = enumRebarStatusCode_ec225.GT_10Layers Then Exit Sub
                ASDK = (NDIM - ASTK * FSTK(4, NFSTK)) / FSDK(4, NFSDK)
                Call INLAS(BALK, NJDAX, EC, FIDK, CMDK, ASDK, NJDK, NLDK, JILDK, esc)
                If esc = enumRebarStatusCode_ec225.GT_10Layers Then Exit Sub
            Else
                'Tensile area < Ø16 --> Continue with ordinary dimensioning
                ASTK = 0
            End If
        End If
        '* * * * * * * * * * * * END CHECK REINFORCEMENT (Function DRAGOK()) * * *

        '* * * START OF LOOP * * * *  Choosing top of pos. strain zone Z
        While True  'START1
            If FORSTA Then
                'Initiate
                STeg = H / 10
                Z = STeg
                NRE = MDIM - NDIM * (DDK + NEXC)
            Else
                ' Pure bending
                ECT = -0.002
                STeg = 0.001
                Z = H
                NRE = MDIM - NDIM * (H / 2 + NEXC)
            End If  'IF FORSTA THEN
            SLUT = False
            BALANS = False
            ITAK = 1
            MOLD = 0
            TAKOLD = DDK
            ' Balanced neutral axis depth from similar strain triangles, with the concrete limit
            ' FBTG(6) at the face and FSDK(2,1) at DDK. For example, 0.003 and 0.002 give 0.6*DDK.
            SIGTD = FBTG(6) / (FBTG(6) + FSDK(2, 1)) * DDK

            If szComnd = "D" Then
                ZMAX = SIGTD
            Else
                ZMAX = 0.9 * DDK
            End If

            Do While True
                'STARTING THE ITERRATION....
                If FORSTA Then
                    'Trying to find strain in pos. strain zone, given Z.
                    Z = Math.Max(Z, DZ)
                    If ECC + (ECT - ECC) / H * DDK > FSDK(2, NFSDK) Then
                        ' Keeps the zero-strain depth at Z and puts the strain at DDK at exactly
                        ' FSDK(2, NFSDK). For example, Z = 100 and DDK = 400 give ECC = -FSDK(2,
                        ' NFSDK)/3. The test above uses the strains left by the previous pass.
                        ECC = -(Z / (DDK - Z)) * FSDK(2, NFSDK)
                    Else
                        ECC = -FBTG(6)
                    End If
                    ' With this ECT the linear profile ECC + (ECT - ECC)/H*z is zero at z = Z, so
                    ' Z is the neutral axis depth measured from the ECC face. Z was clamped to at
                    ' least DZ just above, so the division never sees zero.
                    ECT = -(H - Z) / Z * ECC
                Else
                    ECC = -FBTG(6)
                    'ECT as before this time
                    If ECC + (ECT - ECC) / H * Z1 < -0.002 Then ECC = (-0.002 - ECT * Z1 / H) / (1 - Z1 / H)
                End If	'(FORSTA)

                Call BTGBLK(FBTG, SIGZ, ECC, ECT, Z, H, BREDD, DZ, BTG, NBTG)
                ' Lever arm from the concrete resultant to DDK.
                ZINRE = DDK - BTG * Z
                'Keep 'norm' compressive force on stack
                NBTG = -NBTG

                'Compressive force due to tens. steel arm
                If ETLAG Then
                    FCT = ASTK * FSTAKT(NFSTK, FSTK, ECC + (ECT - ECC) / H * DTK)
                Else
                    FCT = 0
                End If


                If FORSTA And SYMAS Then
                    NY = -NBTG - FCT + NDIM
                    Call DASB3(ZMAX, 0, MOLD, NY, Z, STeg, ITAK, SVAg, SLUT)
                ElseIf FORSTA Then
                    'DIMENSIONERING MED ARMERING I TRYCKZON
                    'Equilibrium: sum M = 0
                    MY = -NBTG * (DDK - BTG * Z) - FCT * (DDK - DTK)
                    Call DASB1(szComnd, ZMAX, NRE, MOLD, MY, Z, STeg, ITAK, BALANS, SLUT)
                    ' Outside the "D" command, a neutral axis beyond ZMAX stops the routine with
                    ' eSectionError.
                    If Z > ZMAX And szComnd <> "D" Then
                        'Force local exit from routine
                        eStatusCode = enumRebarStatusCode_ec225.eSectionError
                        Exit Sub
                    End If
                Else
                    MY = -NBTG * (H / 2 - BTG * Z) - FCT * (H / 2 - DTK)
                    Call DASB2(NRE, MOLD, MY, ECT, STeg, ITAK, SLUT)
                End If
                If SLUT Then Exit Do
            Loop

            ' For symmetric reinforcement with a neutral axis shallower than 2*DTK, a required
            ' moment above the section moment drops symmetry and restarts the whole search from
            ' the first step.
            If SYMAS And Z < 2 * DTK Then
                'Fix: 18-02-09
                MY = -NBTG * (DDK - BTG * Z) - FCT * (DDK - DTK)
                If NRE > MY Then
                    'Sections strain in 'pos. strain' at this compr. arm location (Overly extensive area)
                    SYMAS = False
                    Continue While
                End If
            ElseIf SVAg Then
                'SYMMETRIC REINFORCEMENT NECCESSARY
                'It is kown that DDK in in pos. strain zone
                'Restart calulations with symmertig arm. and pos. strain at DDK
SOKNING:
                MOLD = 1
                Z = SIGTD
                STeg = H / 10
                ITAK = 1
                SLUT = False
            End If
            '-------------------------------------------------------------------------------
            '*** Main loop: Start iteration with ductile rebars
            NLOOPD = 1
            Do
                ' Balanced mode pins Z to the balanced depth, and the strains and concrete block
                ' are recomputed from it.
                If BALANS Then Z = (FBTG(6) / (FBTG(6) + FSDK(2, 1))) * DDK
                If BALANS Or SVAg Then
                    'Tension arm already calculated, find FCT, etc
                    ECC = -FBTG(6)
                    ECT = -(H - Z) / Z * ECC
                    Call BTGBLK(FBTG, SIGZ, ECC, ECT, Z, H, BREDD, DZ, BTG, NBTG)
                    NBTG = -NBTG
                End If

                'Find coord for first arm (from top, ie last ) row in tension
                If SYMAS Or SVAg Or BALANS Or Not FORSTA Then
                    'Find tension rebars, given Z. the size of ASTK

                    FST = FSTAKT(NFSTK, FSTK, ECC + (ECT - ECC) / H * DTK)

                    'STARTA ITERRATION...
                    KCK = 0
                    NRE = MDIM - NDIM * (DDK + NEXC)
                    ' Repeats until the tension centroid DTK moves less than H/1000, with at most
                    ' 11 passes. DEFF updates DTK and the mean stress FST for each new layout.
                    Do
                        KCK = KCK + 1                    ' iteration count
                        TAK = DTK
                        ' Try to find maximum cross section area needed
                        ASTK = Math.Max(-(NRE + (DDK - BTG * Z) * NBTG) / ((DDK - DTK) * FST), 0)
                        Call INLAS(BALK, NJTAX, Z2, FITK, CMTK, ASTK, NJTK, NLTK, JILTK, esc)
                        If esc = enumRebarStatusCode_ec225.GT_10Layers Then Exit Sub
                        Call DEFF(H, ECT, ECC, Z2, NJTK, JILTK, NLTK, NFSTK, FSTK, DTK, FST)
                    Loop Until Math.Abs(TAK - DTK) < H * 0.001 Or KCK > 10
                    'Find total tension in arm
                    FCT = ASTK * FST               'Tension in tension rebars
                End If

                ' The compression steel stress comes from the strain diagram only on the first
                ' outer pass. Later passes keep the value from DEFF or from the back-calculation
                ' below.
                If NLOOPD = 1 Then
                    If FORSTA Then
                        FCC = FSTAKT(NFSDK, FSDK, ECC + (ECT - ECC) / H * DDK)
                    Else
                        'Different positive strain zones...
                        'Find compression strees at rebar
                        FCC = FSTAKT(NFSTK, FSTK, ECC + (ECT - ECC) / H * DDK)
                    End If
                End If

                'Find compr rebars, given no. Z. The size of ASDK
                KCK = 0
                ' Balanced and "D" runs allow two passes of the compression loop, others up to
                ' eleven.
                If BALANS Or szComnd = "D" Then
                    NLOOPT = 1
                Else
                    NLOOPT = 10
                End If
                Do
                    'ITERRATION...
                    MY = -NBTG * (DDK - BTG * Z) - FCT * (DDK - DTK)
                    KCK = KCK + 1
                    TAK = DDK      'Save previuos value
                    ' Branches are tried in order. From the ninth pass on, the area is never
                    ' reduced.
                    If SVAg And ITAK = 4 Then
                        ' Search for first sucessful compr. area in 'swedish dimensioning
                        ASDK = ASTK
                    ElseIf SYMAS And Z > 0.9 * DDK Then
                        ' Symmetrical arm, already located in negative strain zone
                        ASDK = ASTK
                    ElseIf KCK >= 9 Then
                        ' Determine ASDK having been unable to find it in other ways
                        ASDK = Math.Max((-NBTG - FCT + NDIM) / FCC, ASDK)
                    ElseIf NRE < MY * 0.98 Then
                        'If N-resf is less than M-resf, reinf. is needed to find
                        'a 'N-equilibrium', ie we try to place this 'extra arm'
                        'as close to x0 as possible --> Ensures that 'ASDK = 0'
                        NBTG = -NRE / (DDK - BTG * Z)
                        ' NBTG is overwritten with the concrete force that balances NRE about DDK.
                        ' This value is also used by the checks after the loop.
                        ASDK = Math.Max((-NBTG + NDIM) / FCC, 0)
                    Else
                        'Normal case. If ASDK<0, the ASTK is to small
                        'Then the M - NORMAL should be0. Should ASDK<0,
                        'then ASTK probably was negative.
                        ASDK = Math.Max((-NBTG - FCT + NDIM) / FCC, 0)
                    End If
                    Call INLAS(BALK, NJDAX, EC, FIDK, CMDK, ASDK, NJDK, NLDK, JILDK, eStatusCode)
                    If eStatusCode = enumRebarStatusCode_ec225.GT_10Layers Then
                        ' Force exit from routine
                        Exit Sub
                    End If
                    If FORSTA Then
                        Call DEFF(H, ECT, ECC, EC, NJDK, JILDK, NLDK, NFSDK, FSDK, DDK, FCC)
                    Else
                        Call DEFF(H, ECT, ECC, EC, NJDK, JILDK, NLDK, NFSTK, FSTK, DDK, FCC)
                    End If
                Loop Until Math.Abs(TAK - DDK) < H * 0.001 Or KCK > NLOOPT

                ' Back-calculates the compression steel stress so that -NBTG - FCT + NDIM =
                ' FCC*ASDK holds exactly for the area just laid out. With ASDK at or below 1E-6
                ' the stress from DEFF is kept.
                If ASDK > 0.000001 Then FCC = (-NBTG - FCT + NDIM) / ASDK

                If SVAg Then
                    'DEL4 *****************************************************************************
                    'BASE CALCULATIONS ON DTK, need to switch position of Z.
                    Call DASB4(H, DTK, DDK, ASTK - ASDK, MOLD, Z, STeg, ITAK, SLUT, SAMMA)

                    If ASTK < 0.000001 And ASDK < 0.000001 Then
                        ASTK = 0
                        ASDK = 0
                    ElseIf Not SLUT Then
                        NLOOPD = NLOOPD + 1
                        ' At most 19 repeats. After that, or when DASB4 finishes, the outer loop
                        ' is left with the current areas.
                        If NLOOPD < 20 Then Continue Do '2009-03-02
                    ElseIf SAMMA Then
                        'COMPR AREA JUST IN FRONT OF SPACING CONDITION
                        ASDK = ASTK                'ARM OVERLAPPED TO KEEP STRAIN < 0.9d
                    End If
                    Exit While                   'LOOP OUT FROM ITERRATION
                    '	DEL4 *********************************************************************
                Else
                    'Test if apropriate value for d might has been achieved
                    If Not (Math.Abs(TAKOLD - DDK) > (H / 200)) Then
                        Exit While
                    ElseIf SYMAS Or BALANS Or Not FORSTA Then
                        ' Averages the old and new DDK, e.g. 450 and 430 give 440. Convergence is
                        ' a change under H/200.
                        DDK = (TAKOLD + DDK) / 2
                        TAKOLD = DDK
                        'NOTE: DDK>0.9*HF
                        NLOOPD = NLOOPD + 1
                        If NLOOPD < 20 Then Continue Do '2009-03-02
                        Exit While
                    Else
                        ' Leaving the Do restarts the outer loop with TAKOLD set to the new DDK.
                        Exit Do
                    End If
                End If            'DEL4
            Loop             'LOOP TO 15000
            TAKOLD = DDK
        End While
        '******* END 15000********************
        ' Find how much reamains to be added of reinf.
        NRE = MDIM - NDIM * (TAKOLD + NEXC)
        MOMENT = -NBTG * (TAKOLD - BTG * Z) - FCT * (TAKOLD - DTK)
        VLAST = -NBTG - FCT + NDIM - FCC * ASDK
        If SAMMA Then    'When checking Swe Arm this is ok!
            eStatusCode = enumRebarStatusCode_ec225.Ok
        ElseIf MOMENT > NRE And Math.Abs(VLAST) < Math.Abs(NBTG * 0.15) Then
            eStatusCode = enumRebarStatusCode_ec225.Ok
        ElseIf Math.Abs(NRE - MOMENT) < Math.Abs(NRE) * 0.05 And Math.Abs(VLAST) < Math.Abs(NBTG * 0.15) Then
            eStatusCode = enumRebarStatusCode_ec225.Ok
        ElseIf NDIM < 0 And MOMENT > NRE Then
            eStatusCode = enumRebarStatusCode_ec225.Ok
            'Minsta tryckarmeringsmängd
            ASDK = -(NDIM - NBTG) / FSDK(4, NFSDK)
            Call INLAS(BALK, NJDAX, EC, FIDK, CMDK, ASDK, NJDK, NLDK, JILDK, esc)
        Else
            'Required strain c.o. 'extra reinforcement' not outside of data tabele
            eStatusCode = enumRebarStatusCode_ec225.eSectionError
        End If
    End Sub
    Public Sub DASB1(ByRef szComnd As String, ByRef ZMAX As Single, ByRef MY As Single, ByRef MOLD As Single, ByRef MI As Single, ByRef Z As Single, ByRef Steg As Single, ByRef NLOOP As Integer, ByRef BALANS As Boolean, ByRef SLUT As Boolean)
        ' MY here is the required moment (NRE at the call). While it exceeds the section moment
        ' MI, Z grows by Steg. Otherwise DASB5 interpolates back with a tenth of the step. Passing
        ' ZMAX ends the search, and BALANS is set only for the commands "D" and "S".
        If MY > MI Then
            If Z > ZMAX Then      'Balansläge
                BALANS = (szComnd = "D" Or szComnd = "S")
                SLUT = True
            End If
            MOLD = MI
            Z = Z + Steg
        ElseIf NLOOP = 4 Then
            'Obalanserad
            SLUT = True
        Else
            Call DASB5(MY, MOLD, MI, Z, Steg, NLOOP)
        End If
    End Sub
    Public Sub DASB2(ByRef MY As Single, ByRef MOLD As Single, ByRef MI As Single, ByRef ECT As Single, ByRef Steg As Single, ByRef NLOOP As Integer, ByRef SLUT As Boolean)
        If MY > MI Then
            MOLD = MI
            ECT = ECT + Steg
            ' The bending search raises ECT instead of Z and stops once ECT passes 0.0004.
            If ECT > 0.0004 Then SLUT = True
        ElseIf NLOOP = 4 Then
            SLUT = True
        Else
            Call DASB5(MY, MOLD, MI, ECT, Steg, NLOOP)
        End If
    End Sub
    Public Sub DASB3(ByRef ZMAX As Single, ByRef NY As Single, ByRef NOLD As Single, ByRef NI As Single, ByRef Z As Single, ByRef STeg As Single, ByRef NLOOP As Integer, ByRef SYMAS As Boolean, ByRef SLUT As Boolean)
        ' NY receives 0 and NI the axial residual, so Z grows while the residual is negative.
        ' Passing ZMAX sets the caller's SVAg.
        If NY > NI Then
            If Z > ZMAX Then
                SYMAS = True
                SLUT = True
            End If
            NOLD = NI
            Z = Z + STeg
        ElseIf NLOOP = 3 Then
            'balanserad
            SLUT = True
        Else
            Call DASB5(NY, NOLD, NI, Z, STeg, NLOOP)
        End If
    End Sub
    Public Sub DASB4(ByRef H As Single, ByRef DTK As Single, ByRef DDK As Single, ByRef DAS As Single, ByRef DASOLD As Single, ByRef Z As Single, ByRef Steg As Single, ByRef NLOOP As Integer, ByRef SLUT As Boolean, ByRef SAMMA As Boolean)
        Dim MEDLser As Boolean
        If NLOOP <= 2 Then
            ' For the first two search levels DDK is mirrored from the tension centroid (H - DTK),
            ' giving a symmetric layout.
            DDK = H - DTK
        End If
        ' MEDLser flags that the next step would put Z past 0.9*DDK. At the first level this
        ' shrinks the step tenfold instead.
        MEDLser = Z + Steg > 0.9 * DDK
        SAMMA = False
        ' Replaces GOTO 20000 when ASTK(new) = ASTK(old) = 0
        If NLOOP = 4 Then
            'No satisfactory value of ASDK could be located --> step by step
            SLUT = True
        ElseIf NLOOP = 3 And MEDLser Then
            ' Still at the 0.9*DDK limit after two refinements, so the search stops and the caller
            ' sets equal areas.
            SLUT = True : SAMMA = True
        ElseIf DAS > 0 Then
            '18-02-09!
            If NLOOP = 1 And MEDLser Then
                'Increase strain in concrete if strain at DDK
                Steg = Steg / 10
                NLOOP = NLOOP + 1
            End If
            Z = Z + Steg
            DASOLD = DAS
        Else                       'Brytpunkt 5
            Call DASB5(0, DASOLD, DAS, Z, Steg, NLOOP)
        End If
        ' Z never exceeds 0.95*DDK.
        Z = Math.Min(Z, 0.95 * DDK)
    End Sub
    Public Sub OarmCheck(ByRef FBTG() As Single, ByRef H As Single, ByRef DDK As Single, ByRef BREDD() As Single, ByRef DZ As Single, ByRef MDIM As Single, ByRef NDIM As Single, ByRef NEXC As Single, ByRef ZTP As Single, ByRef NASDK As Single, ByRef iRet As Integer)
        '===============================================================================
        'Routine defines minimum ammount of reinforcement and
        'checks whether it is enough:
        '   NDIM < 0
        ' Returnerar..
        ' ZTP        Tyngdpunkt for minimiarmering
        ' NASDK      Minsta arm area
        ' iRet      Resultat, OK ?
        '-------------------------------------------------------------------------------
        Dim MRE As Single    'Reducered moment at tension side of reinforcement
        Dim MNRE As Single   'Moment reduced to a point close to x=0
        Dim M As Single 'Result moment
        Dim N As Single 'Result normal force
        Dim ECG As Single
        Dim BTG As Single
        Dim ECC As Single 'Strain lower face
        Dim ECT As Single 'Strain upper face
        Dim SIGZ(4) As Single
        Dim Z As Single
        Dim ECS As Single
        Dim I, K As Integer
        Dim YIT As Boolean
        '===============================================================================

        '***** Check upper pos strain zone ******************************
        MRE = MDIM - NDIM * (0.5 * H + NEXC)
        ECC = -FBTG(6)
        K = 0
        Z = H / 10
        ECT = 0
        N = Z
        ' Zero strain at depth N with ECC at -FBTG(6).
        ECS = -ECC * (H / N - 1)
        ' The BETA and NBTG outputs land in ECG and BTG, so below BTG is the concrete force and
        ' ECG the centroid factor.
        Call BTGBLK(FBTG, SIGZ, ECC, ECS, N, H, BREDD, DZ, ECG, BTG)
        ' If the block at H/10 already exceeds |NDIM|, the search steps by H/100.
        If Math.Abs(NDIM) < BTG Then Z = H / 100

        N = 0
        I = 0
        ' Deepens the block until its force matches -NDIM, stopping after 7 refinements or 51
        ' passes. ECT holds the previous force for DASB5.
        Do         'Start do
            N = N + Z
            ECS = -ECC * (H / N - 1)
            Call BTGBLK(FBTG, SIGZ, ECC, ECS, N, H, BREDD, DZ, ECG, BTG)
            If Math.Abs(NDIM) < BTG Then
                Call DASB5(-NDIM, ECT, BTG, N, Z, K)
            Else
                ECT = BTG
            End If
            '***** End check upper *****
            I = I + 1
            'Terminate if it seems impossible to satisfy lower safety
            YIT = I > 50
        Loop Until K > 6 Or YIT      'End do
        'Result from check upper:
        ' Reduced moment at tension side
        M = BTG * (0.5 * H - ECG * N)
        ' Only a converged force with M > MRE returns 0.
        If YIT Then
            iRet = 1
        ElseIf BTG / Math.Abs(NDIM) > 1.05 Then
            'Terminated via k>6
            iRet = 1
        ElseIf M > MRE Then
            iRet = 0
        Else
            iRet = 1
        End If
    End Sub
    Public Sub DASB5(ByRef YCAL As Single, ByRef YOLD As Single, ByRef YNEW As Single, ByRef X As Single, ByRef Steg As Single, ByRef NLOOP As Integer)
        '===============================================================================
        'Subrutinen bestämmer en X-koordinat som är närmare det
        'sökta värdet (X)
        'YCAL är den störda funktionen
        'YOLD är funktionsvärdet före förändringen
        'YNEW är funktionsvärdet efter förändringen
        'Steg är den senaste ändringen i X
        '-------------------------------------------------------------------------------
        X = X - Steg
        ' X goes back to the previous point, moves toward YCAL in proportion, then a further
        ' Steg/10 back, so the next forward steps approach from below. For example, X = 0.3, Steg
        ' = 0.1, YOLD = 10, YNEW = 30 and YCAL = 20 give X = 0.24 and Steg = 0.01. The 1E-10 guard
        ' skips the interpolation when the two values coincide.
        If Math.Abs(YNEW - YOLD) > 0.0000000001 Then X = X + Steg * (YCAL - YOLD) / (YNEW - YOLD) - Steg / 10
        Steg = Steg / 10
        ' Callers stop after a fixed count of these refinements: NLOOP 4 in DASB1, DASB2 and
        ' DASB4, 3 in DASB3, and K > 6 in OarmCheck.
        NLOOP = NLOOP + 1
        YOLD = YCAL
        '===============================================================================
    End Sub
    Public Sub BTGBLK(ByRef FBTG() As Single, ByRef REKT() As Single, ByRef ECC As Single, ByRef ECT As Single, ByRef Z As Single, ByRef H As Single, ByRef BREDD() As Single, ByRef DZ As Single, ByRef BETA As Single, ByRef NBTG As Single)
        '===============================================================================
        'Subroutine finds coordinates c.o.gravity for block
        'Takes into account possible reentering angles
        ' FBTG      common area Stress/Strain coords (input)
        ' REKT  transf. special case (input)
        ' ECC   strain lower
        ' ECT   strain upper
        ' Z     parametr varied (input)
        ' BREDD modul. envelops cross section width
        ' DZ    Module width for BREDD
        'Returns: C.O. Gravity BETA, and concrete area in compr. NBTG
        '-------------------------------------------------------------------------------
        Static FBT(40) As Single 'Tabell med Stress/Strain samband
        Static FBTOLD As Single 'Tidigare värde för FBTG(4)
        Dim I As Integer
        Dim YP As Single 'Y-Uppstickningskoord,zitnr.
        Dim DEL As Single 'Delarea
        Dim SUMZD As Single 'SUMMA MOMENTAVSTAND*AREA
        Dim MTNCZE As Single 'See below
        Dim ECS As Single 'Stukning i aktuellt lager
        '===============================================================================

        If Z < REKT(1) And ECT > 0.00005 Then
            BETA = REKT(2)
            NBTG = REKT(3) * Z
            Exit Sub
        End If
        ' The table sits in Static storage shared by every call and is rebuilt only when FBTG(4)
        ' differs from the cached value. A change to FBTG(8) or FBTG(7) alone reuses the old
        ' table.
        If FBTOLD <> FBTG(4) Then
            'Set up stress table for the concrete curve
            For I = 1 To 39
                MTNCZE = (I * 1 / 40)
                ' Parabolic rise to FBTG(4) with exponent FBTG(8), over 40 equal strain steps.
                ' With exponent 2, step 20 gives 0.75*FBTG(4).
                FBT(I) = (1 - ((1 - MTNCZE) ^ FBTG(8))) * FBTG(4)
            Next I
            FBT(0) = 0
            FBT(40) = FBTG(4)
            FBTOLD = FBTG(4)
        End If

        'Start program
        NBTG = 0      'Area concrete
        SUMZD = 0                               'Distance
        'T.o.r. noll-linjen, enh kvadratm.
        I = 0       'Var number
        Do
            I = I + 1                        'new 'variabel'
            ' Each strip is evaluated at its mid-depth and counted whole while that point is less
            ' than both Z and H.
            YP = (I - 0.5) * DZ               'Beq layer, start
            'If all cross section depth has been covered
            If Not (YP < Z And YP < H) Then Exit Do
            ECS = -(ECC + (ECT - ECC) / H * YP)
            'Konvertera tryckstress till arealkoord.
            If ECS <= FBTG(7) Then
                ' The Single index is converted to Integer by rounding, so strains snap to the
                ' nearest of the 41 table points. ECS up to FBTG(7) stays within 0..40.
                DEL = FBT(ECS / FBTG(7) * 40)
            Else
                DEL = FBTG(4)
            End If
            DEL = DEL * DZ * BREDD(I)
            NBTG = NBTG + DEL
            'Strain into ' varde '
            SUMZD = SUMZD + DEL * YP
        Loop
        'Determine BETA, cm baserat pa 'larger area'
        If NBTG = 0 Or Z = 0 Then
            ' No compressed area gives a fixed centroid factor of 0.4 instead of a division by
            ' zero.
            BETA = 0.4
        Else
            ' BETA is the depth of the compression resultant as a fraction of Z. Callers take the
            ' lever arm to DDK as DDK - BETA*Z.
            BETA = SUMZD / NBTG / Z
        End If
        '--------------------------------------------------------

    End Sub
    Public Sub BTGICA(ByRef H As Single, ByRef BREDD() As Single, ByRef DZ As Single, ByRef IC As Single, ByRef AC As Single, ByRef ZTP As Single)
        '===============================================================================
        'Subrutinen bestämmer tyngdpunkt och tröghetsmoment för ett
        'modulliknande betongtvärsnitt.
        ' Parameter       Kort förklaring
        'IC             Tröghetsmoment
        'AC       Tvärsnittsarea
        'ZTP        Tp-koordinatfrån overkant TF
        'H             Höjd tvärsnitt
        'BREDD (I)     Modulbredd i position i
        'DZ            Moduldjup
        '-------------------------------------------------------------------------------
        Dim I As Integer      'Index i (cell)
        Dim Z As Single       'Uppstickning från '0-läge' för I
        Dim M As Single       'Area i del i
        Dim DM, TP, M2 As Single 'Summa A.z , A.z^2
        Dim N As Integer       'Antal del i admissibelt tvärsnitt
        ' ------------------------------------------------------------------------------

        N = H / DZ
        AC = 0 'Area i uppdelad
        DM = 0 'Moment relativ noll-stationen
        M2 = 0 'Diverse moment

        For I = 1 To N
            Z = (I - 0.5) * DZ
            M = BREDD(I) * DZ
            AC = AC + M
            DM = DM + Z * M         ' Sum a.z ( b.e )
            M2 = M2 + (Z ^ 2) * M   'Sum a.z^2

        Next I
        ' Strip midpoint sums omit each strip's own inertia. For example, width 1, H = 2 and DZ =
        ' 1 give AC = 2, ZTP = 1 and IC = 0.5, against an exact 2/3. Zero total width gives AC = 0
        ' and a NaN centroid.
        ZTP = DM / AC         'Tyngdpunktskoorden från overkant TF
        IC = M2 - AC * (ZTP ^ 2)    'Tröghetsmoment
        Return
        '===============================================================================
    End Sub
    Function DRAGOK(ByRef ND As Single, ByRef MD As Single, ByRef H As Single, ByRef NEXC As Single) As Boolean
        ' True when ND*(H/2 + NEXC) exceeds MD.
        Return -MD + ND * (H / 2 + NEXC) > 0
    End Function
    Function ARMER(ByRef MDIM As Single, ByRef D As Single, ByRef BW As Single, ByRef FCC As Single, ByRef FST As Single, ByRef WBAL As Single, ByRef ArmArea As Single) As Object
        ' Uses formulas based on general theory.
        ' The calculation is straight forfard and therfore nearly
        'unrestricted stress-strain relations may be applied

        Dim WX As Single
        Dim WY As Single

        WX = MDIM / (BW * D ^ 2 * FCC)
        ' WX from 0.5 upward is rejected; above 0.5 the root would be negative.
        If WX >= 0.5 Then
            ARMER = False
        Else
            ' Relative compression depth of a rectangular block; for example, WX = 0.18 gives WY =
            ' 0.2.
            WY = 1 - Math.Sqrt(1 - 2 * WX)
            ' Above WBAL the result is rejected. ArmArea is written only when True is returned.
            If Not (WY > WBAL) Then
                ArmArea = WY * BW * D * FCC / FST
                ARMER = True
            Else
                ARMER = False
            End If
        End If
    End Function
End Module
