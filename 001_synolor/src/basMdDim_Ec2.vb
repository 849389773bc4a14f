''' <summary>
''' Sizes the reinforcement of a concrete section under moment MDIM and normal force NDIM by
''' iterating the compression-zone depth Z. CALASB drives the work and is reached through the DIMASB
''' and DimAsBP wrappers. Inside it, BTGBLK sums the concrete force strip by strip, FSTAKT reads
''' steel stress off a piecewise-linear curve, INLAS spreads a required area over bars and layers
''' through FNJIL, and DEFF turns a layout into a centroid depth and mean stress. DASB1 to DASB5
''' advance or interpolate the iteration variable, and DASB5 cuts the step tenfold at each crossing.
''' BTGBLK keeps a static stress table that persists between calls.
''' </summary>
Module basMdDim_Ec2
    ''' <summary>
    ''' Each column i of FS is one sector: FS(1,i) is the strain where its line starts, FS(2,i) the
    ''' strain where the next sector takes over, FS(3,i) the slope and FS(4,i) the stress at
    ''' FS(1,i). Example: column 1 = 0, 0.002, 200000, 0 and EST = -0.001 give (0.001 - 0) * 200000
    ''' + 0 = 200, returned as -200. With NFS = 0 the result is 0.
    ''' </summary>
    Public Function FSTAKT(ByRef NFS As Integer, ByRef FS(,) As Single, ByRef EST As Single) As Single
        Dim ost As Single
        Dim nest As Integer
        Dim i As Integer
        ' *********************************************************
        ' * Stålspänning ur arbetskurvan för given töjning EST    *
        ' *********************************************************
        ' tecken och absolutvärde av töjningen
        If EST > 0 Then
            nest = 1
            ost = EST
        Else
            nest = -1
            ost = -EST
        End If
        ' varje sektor av arbetskurvan -------------------------
        FSTAKT = 0
        For i = 1 To NFS
            ' Sectors must be in ascending order of FS(2, i). The i = NFS test makes the last
            ' sector the catch-all, so strains past the curve are extrapolated along its last
            ' line.
            If ost < FS(2, i) Or i = NFS Then
                FSTAKT = ((ost - FS(1, i)) * FS(3, i) + FS(4, i)) * nest
                Exit For
            End If
        Next i
    End Function

    ''' <summary>
    ''' Strain is linear over the height, ECC at z = 0 and ECT at z = H, and is read at each layer
    ''' depth ZTP(F). FST and D are bar-weighted means divided by NJ, not by the sum of JIL, so they
    ''' are true means only when the layers hold all NJ bars. Example: JIL = 3, 2 at ZTP = 450, 410
    ''' with NJ = 5 gives D = (1350 + 820) / 5 = 434. H must be nonzero.
    ''' </summary>
    Public Sub DEFF(ByRef H As Single, ByRef ECT As Single, ByRef ECC As Single, ByRef ZTP() As Single, ByRef NJ As Single, ByRef JIL() As Single, ByRef NL As Integer, ByRef NFS As Integer, ByRef FS(,) As Single, ByRef D As Single, ByRef FST As Single)
        Dim F As Integer
        Dim SUMZJI As Single
        Dim EST As Single
        ' *********************************************************
        ' * Beräknar medelspänning D och resulterande sträckgräns *
        ' * för armeringen med hänsyn till linjär tvärsnittstöj-  *
        ' * ning över tvärsnittet                                 *
        ' *********************************************************
        SUMZJI = 0
        FST = 0
        For F = 1 To NL
            EST = ECC + (ECT - ECC) / H * ZTP(F)
            FST = FST + JIL(F) * FSTAKT(NFS, FS, EST)
            SUMZJI = SUMZJI + JIL(F) * ZTP(F)
        Next F
        ' With no bars, D keeps the value passed in and FST is the stress at that depth, so
        ' callers still get a usable depth and stress for an empty side.
        If NJ > 0 Then
            D = SUMZJI / NJ
            FST = FST / NJ
        Else
            EST = ECC + (ECT - ECC) / H * D
            FST = FSTAKT(NFS, FS, EST)
        End If
    End Sub

    ''' <summary>
    ''' Returns how many bars fit in layer lLager (1-based) at the width found at depth ztp. lKant = 0
    ''' or 1 (InlaggArm's K = 1 = top) selects the top rebar, any other value the bottom rebar.
    ''' </summary>
    Public Function FNJIL(ByRef lKant As Integer,
                          ByRef lLager As Integer, ByVal ztp As Single)
        Dim bw As Single
        ' *********************************************************
        ' * Givet avståndet Z från L-plan till mitten på lagret J *
        ' * bestäms pga av kanten K platsen NJIL                  *
        ' *********************************************************

        bw = cyraDex.Construction.Tvarsnitt.getbw(ztp)

        ' Layers are numbered from 1 here, but BarsLayer takes a zero-based index, hence lLager -
        ' 1. Any lKant at or below 1, negatives included, selects AsTop.
        If lKant <= 1 Then
            Return cyraDex.Construction.AsTop.BarsLayer(lLager - 1, bw)
        Else
            Return cyraDex.Construction.AsBottom.BarsLayer(lLager - 1, bw)
        End If
    End Function

    ''' <summary>
    ''' Converts ArmArea into a count NJ of bars of diameter FI and distributes it over at most ten
    ''' layers, writing the counts to JIL(1..NL). JIL and ZTP are indexed from 1, so arrays declared
    ''' (10) hold exactly ten layers. If K is not 0, 1 or 2, JIL(1) keeps whatever the caller left
    ''' in it.
    ''' </summary>
    Public Sub INLAS(ByRef BALK As Boolean, ByRef K As Integer, ByRef ZTP() As Single, ByRef FI As Single,
                 ByRef CM() As Single, ByRef ArmArea As Single, ByRef NJ As Single, ByRef NL As Integer, ByRef JIL() As Single,
                 ByRef eRebarStatusCode As enumRebarStatusCode_ec225)

        ' *********************************************************
        ' * Inläggning av armering med given area ArmArea i      *
        ' * lager med avståndet ZTP från L-planet och till-        *
        ' * hörande täckskiktsmått CM i kanten K                  *
        ' *                                                       *
        ' Notering:    Denna rutin används i väggar och balkar.
        '              Vid beräkning av balkar anges arean av armering
        '              och inte metervis area.
        ' *********************************************************
        '
        ' N.A.F => NL=0 => inga spänningar
        If ArmArea < 0.000001 Then
            NL = 0
            NJ = 0
            Exit Sub
        End If

        ' vid balkberäkning avrundas antalet järn uppåt
        If BALK Then
            ' Round(x + 0.49) rounds up unless the fraction is under 0.01. A ratio of 4.2 gives
            ' Round(4.69) = 5, and a ratio of 4.005 gives Round(4.495) = 4. Walls keep a
            ' fractional count. Both cases give at least 1.
            NJ = Math.Max(Math.Round(ArmArea /
                    (System.Math.Pow(FI, 2) * System.Math.PI / 4) + 0.49), 1.0)
        Else
            NJ = Math.Max(ArmArea / (System.Math.Pow(FI, 2) * System.Math.PI / 4), 1.0)
        End If
        Dim NJAG As Integer
        Dim NJILBK As Single = NJ
        NL = 1

        If K = 1 Then
            JIL(NL) = FNJIL(K, NL, ZTP(NL))
            NJAG = 1
        ElseIf K = 2 Then
            JIL(NL) = FNJIL(K, NL, ZTP(NL))
            NJAG = 1
        ElseIf K = 0 Then
            JIL(NL) = FNJIL(K, NL, ZTP(NL))
            NJAG = 0
        End If
        ' JIL mindre än bestämd area ?
        NJILBK = NJILBK - JIL(1)
        If JIL(1) >= NJ Then
            JIL(1) = NJ
        Else
            ' For edge code 2, a remainder that fits in one more layer of layer 1's size goes to
            ' layer 2 without asking FNJIL for that layer's own capacity.
            If K = 2 And NJILBK <= JIL(1) Then
                NL = 2
                JIL(2) = Math.Min(JIL(1), NJILBK)
            Else
                ' Uppräkning av NJIL så länge maximalt antal lager ej överskrids
                Do
                    ' Each pass opens the next layer and fills it with the smaller of its FNJIL
                    ' capacity and the remainder. The remainder is rounded to three decimals so
                    ' fractional wall counts end cleanly, and the loop stops at 0.005 or less.
                    ' Example: NJ = 7 with four bars per layer gives JIL = 4, 3 and NL = 2.
                    If Not NL < 10 Then
                        eRebarStatusCode = enumRebarStatusCode_ec225.GT_10Layers
                        Exit Do
                    End If
                    If Not NJILBK > 0.005 Then Exit Do

                    NL = NL + 1
                    JIL(NL) = Math.Min(FNJIL(K, NL, ZTP(NL)), NJILBK)
                    NJILBK = Math.Round(NJILBK - JIL(NL), 3)

                Loop
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works like INLAS, but the count mixes two diameters. FI1 bars fill the first layer up to its
    ''' FNJIL capacity, and FI2 bars make up the remaining area. Layers beyond the first are then
    ''' filled by count only, whatever diameter they hold.
    ''' </summary>
    Public Sub InlaggArm(ByRef BALK As Boolean, ByRef K As Integer, ByRef ZTP() As Single, ByRef FI1 As Single, ByRef FI2 As Single,
                ByRef CM() As Single, ByRef ArmArea As Single, ByRef NJ As Single, ByRef NL As Integer, ByRef JIL() As Single,
                ByRef eRebarStatusCode As enumRebarStatusCode)
        '
        ' *********************************************************
        ' * Inläggning av armering med given area ArmArea i      *
        ' * lager med avståndet ZTP från L-planet och till-        *
        ' * hörande täckskiktsmått CM i kanten K (K=1=Topp)       *
        ' * Notering:    Denna rutin används i väggar och balkar. *
        ' *              Vid beräkning av balkar anges arean av armering *
        ' * Balkberäkning: antalet järn avrundas till heltal      *
        Dim NJILBK As Single
        Dim FIARM1 As Single
        Dim FIARM2 As Single
        Dim NJAG As Integer
        ' *********************************************************
        ' N.A.F => NL=0 => inga spänningar
        If ArmArea < 0.000001 Then
            NL = 0
            NJ = 0
            Exit Sub
        End If

        '  area för en stång av varje diameter
        FIARM1 = FI1 ^ 2 * System.Math.PI / 4
        FIARM2 = FI2 ^ 2 * System.Math.PI / 4
        NL = 1
        If K = 1 Then
            JIL(NL) = FNJIL(K, NL, ZTP(NL))
            NJAG = 1
        ElseIf K = 2 Then
            JIL(NL) = FNJIL(K, NL, ZTP(NL))
            NJAG = 1
        ElseIf K = 0 Then
            JIL(NL) = FNJIL(K, NL, ZTP(NL))
            NJAG = 0
        End If
        If BALK = True Then
            ' When the rounded-up count of FI1 bars exceeds layer 1, the area left after JIL(1)
            ' FI1 bars is rounded up in FI2 bars. Example: ArmArea = 2000, FI1 = 20 (314.16), FI2
            ' = 16 (201.06) and JIL(1) = 4. Then 6.37 rounds to 7 > 4, so NJ = Round((2000 -
            ' 1256.6) / 201.06 + 0.49) + 4 = 4 + 4 = 8.
            NJ = System.Math.Max(System.Math.Round(ArmArea / FIARM1 + 0.49), 1)
            If NJ > JIL(NL) Then
                NJ = Math.Round((ArmArea - FIARM1 * JIL(NL)) / FIARM2 + 0.49) + JIL(NL)
            End If
        Else
            ' Walls keep fractional counts of at least 1, rounded to three decimals once the
            ' second diameter is added.
            NJ = Math.Max(ArmArea / FIARM1, 1)
            JIL(NL) = Math.Round(JIL(NL), 3)
            If NJ > JIL(NL) Then
                NJ = Math.Round((ArmArea - FIARM1 * JIL(NL)) / FIARM2 + JIL(NL), 3)
            End If
        End If
        NJILBK = NJ
        '  JIL mindre än bestämd area ?
        NJILBK = NJILBK - JIL(1)
        If JIL(1) >= NJ Then
            JIL(1) = NJ
        Else
            If K = 2 And NJILBK <= JIL(1) Then
                NL = 2
                JIL(2) = Math.Min(JIL(1), NJILBK)
            Else
                '  uppräkning av NJIL så länge maximalt antal lager ej överskrids
                Do
                    If Not NL < 10 Then
                        eRebarStatusCode = enumRebarStatusCode.ToManyLayers
                        Exit Do
                    End If
                    If Not NJILBK > 0.005 Then Exit Do
                    NL = NL + 1
                    JIL(NL) = Math.Min(FNJIL(K, NL, ZTP(NL)), NJILBK)
                    NJILBK = Math.Round(NJILBK - JIL(NL), 3)
                Loop
            End If
        End If

    End Sub

    ''' <summary>
    ''' Copies integer counts into Single locals and runs CALASB with a local eleven-element table
    ''' per side. Entries 1 to 10 are then copied back, so JILTK and JILDK need at least eleven
    ''' elements. Assigning a Single to an Integer rounds to the nearest whole number, with ties
    ''' going to even. Z receives the final compression depth, and ZINRE is discarded. The incoming
    ''' NJTK matters only for szComnd = "G".
    ''' </summary>
    Public Sub DimAsBP(ByRef BALK As Boolean, ByRef K As Integer, ByRef szComnd As String, ByRef MDIM As Single, ByRef NDIM As Single,
                       ByRef NEXC As Single, ByRef FBTG() As Single, ByRef H As Single, ByRef BREDD() As Single, ByRef DZ As Single,
                       ByRef CMTK() As Single, ByRef NFSTK As Integer, ByRef FSTK(,) As Single, ByRef FITK As Single,
                       ByRef CMDK() As Single, ByRef NFSDK As Integer, ByRef FSDK(,) As Single, ByRef FIDK As Single, ByRef Z As Single,
                       ByRef ASTK As Single, ByRef NJTK As Integer, ByRef DTK As Single, ByRef NLTK As Integer, ByRef JILTK() As Integer,
                       ByRef ASDK As Single, ByRef NJDK As Integer, ByRef DDK As Single, ByRef NLDK As Integer, ByRef JILDK() As Integer,
                       ByRef eStatusCode As enumRebarStatusCode)

        'wrapper for single to BP case
        Dim ZINRE As Single
        Dim NJTKCalasb As Single = NJTK
        Dim NJDKCalasb As Single = NJDK
        Dim JILTKCAL(10), JILDKCAL(10) As Single

        CALASB(BALK, K, szComnd, MDIM, NDIM, NEXC, FBTG, H, BREDD, DZ, CMTK, NFSTK, FSTK, FITK, CMDK, NFSDK, FSDK, FIDK, Z, ZINRE, ASTK, NJTKCalasb, DTK, NLTK, JILTKCAL, ASDK, NJDKCalasb, DDK, NLDK, JILDKCAL, eStatusCode)

        For i As Integer = 1 To 10
            JILTK(i) = JILTKCAL(i)
            JILDK(i) = JILDKCAL(i)
        Next
        NJTK = NJTKCalasb
        NJDK = NJDKCalasb

    End Sub

    ''' <summary>
    ''' Performs the same adaptation as DimAsBP with BALK fixed to True, so counts are whole bars.
    ''' The final compression depth goes to the local dZMAX and is not returned.
    ''' </summary>
    Public Sub DIMASB(ByRef K As Integer, ByRef szComnd As String, ByRef MDIM As Single, ByRef NDIM As Single,
                      ByRef NEXC As Single, ByRef FBTG() As Single, ByRef H As Single, ByRef BREDD() As Single, ByRef DZ As Single,
                      ByRef CMTK() As Single, ByRef NFSTK As Integer, ByRef FSTK(,) As Single, ByRef FITK As Single,
                      ByRef CMDK() As Single, ByRef NFSDK As Integer, ByRef FSDK(,) As Single, ByRef FIDK As Single,
                      ByRef ASTK As Single, ByRef NJTK As Integer, ByRef DTK As Single, ByRef NLTK As Integer, ByRef JILTK() As Integer,
                      ByRef ASDK As Single, ByRef NJDK As Integer, ByRef DDK As Single, ByRef NLDK As Integer, ByRef JILDK() As Integer,
                      ByRef eStatusCode As enumRebarStatusCode)
        Dim dZMAX As Single
        ' variables for calasb
        Dim ZINRE, NJTKCalasb, NJDKCalasb As Single
        Const BALK As Boolean = True

        NJTKCalasb = NJTK
        NJDKCalasb = NJDK
        Dim JILTKCAL(10), JILDKCAL(10) As Single


        CALASB(BALK, K, szComnd, MDIM, NDIM, NEXC, FBTG, H, BREDD, DZ, CMTK, NFSTK, FSTK, FITK, CMDK, NFSDK, FSDK, FIDK, dZMAX, ZINRE, ASTK, NJTKCalasb, DTK, NLTK, JILTKCAL, ASDK, NJDKCalasb, DDK, NLDK, JILDKCAL, eStatusCode)

        For i As Integer = 1 To 10
            JILTK(i) = JILTKCAL(i)
            JILDK(i) = JILDKCAL(i)
        Next
        NJTK = NJTKCalasb
        NJDK = NJDKCalasb

    End Sub

    ''' <summary>
    ''' FBTG holds the concrete parameters read by BTGBLK, and BREDD holds the width of each DZ
    ''' strip. TK bars sit at ZTPDK depths measured from z = 0, DK bars at ZTPTK depths measured
    ''' back from H, and DTK and DDK are their centroid depths after DEFF. szComnd "G" keeps the
    ''' given NJTK bars, "S" sets BRUKS (force equilibrium) and "D" limits Z to the balanced depth.
    ''' </summary>
    Public Sub CALASB(ByRef BALK As Boolean, ByRef K As Integer, ByRef szComnd As String, ByRef MDIM As Single, ByRef NDIM As Single,
                      ByRef NEXC As Single, ByRef FBTG() As Single, ByRef H As Single, ByRef BREDD() As Single, ByRef DZ As Single,
                      ByRef CMTK() As Single, ByRef NFSTK As Integer, ByRef FSTK(,) As Single, ByRef FITK As Single,
                      ByRef CMDK() As Single, ByRef NFSDK As Integer, ByRef FSDK(,) As Single, ByRef FIDK As Single, ByRef Z As Single, ByRef ZINRE As Single,
                      ByRef ASTK As Single, ByRef NJTK As Single, ByRef DTK As Single, ByRef NLTK As Integer, ByRef JILTK() As Single,
                      ByRef ASDK As Single, ByRef NJDK As Single, ByRef DDK As Single, ByRef NLDK As Integer, ByRef JILDK() As Single,
                      ByRef eStatusCode As enumRebarStatusCode_ec225)
        Dim RET As enumRebarStatusCode
        Dim BETA, ECC, ECT, ELP, FSTKDT, FSDKDD, MI, MY, NASDK, NBTG, NY, MOLD, SUMAST, ZOARM As Single
        Dim IDAG As Integer
        Dim REKT(4) As Single
        Dim ZMAX, DOLD, STeg, ZGRANS, ZBAL As Single
        Dim ZTPTK(10), ZTPDK(10) As Single
        Dim I, JAG2, NDSTK, NDSDK As Integer
        Dim BVLOOP, NLOOP, JAG, JAG3 As Integer
        Dim BALANS, DRAG, SLUT As Boolean
        Const BWFFS As Double = 0.001

        ' *******************************************************************
        ' ****** Dimensionering av balkar med drag- och tryckarmering *******
        ' *******************************************************************
        If K = 3 Then
            NDSTK = 0
            NDSDK = 0
        Else
            NDSTK = 3 - K
            NDSDK = K
        End If

        ' balk i bruksgränstillstånd
        Dim BRUKS As Boolean = szComnd = "S"
        Dim SYMAS As Boolean = False
        DRAG = True
        BALANS = False
        eStatusCode = enumRebarStatusCode_ec225.Ok
        Dim ENARMERING As Boolean
        Dim SAMMA As Boolean = False
        ' lagrens avstånd från överkant
        ZTPDK(1) = CMTK(1) + FITK / 2
        ZTPTK(1) = H - CMDK(1) - FIDK / 2
        For I = 2 To 10
            ZTPDK(I) = ZTPDK(I - 1) + CMTK(4) + FITK
            ZTPTK(I) = ZTPTK(I - 1) - CMDK(4) - FIDK
        Next I
        ' Until DEFF runs, each centroid depth is its first layer's depth.
        DDK = ZTPTK(1)
        DTK = ZTPDK(1)

        '  given armering i överkant med NJTK järn
        If szComnd = "G" Then
            ASTK = NJTK * FITK ^ 2 * System.Math.PI / 4
            INLAS(BALK, NDSTK, ZTPDK, FITK, CMTK, ASTK, NJTK, NLTK, JILTK, eStatusCode)
            If eStatusCode = enumRebarStatusCode_ec225.GT_10Layers Then Exit Sub
            DEFF(H, ECT, ELP, ZTPDK, NJTK, JILTK, NLTK, NFSTK, FSTK, DTK, FSTKDT)
            ENARMERING = True
        Else
            NLTK = 0
            NJTK = 0
            ASTK = 0
            ENARMERING = False
        End If

        NLDK = 0
        NJDK = 0
        ASDK = 0

        ' inga laster
        If System.Math.Abs(MDIM) < BWFFS And System.Math.Abs(NDIM) < BWFFS Then
            Exit Sub
        End If

        ' flänsens höjd, där bredden först ändras
        REKT(1) = 0
        ZMAX = H
        BVLOOP = Math.Round(H / DZ) - 2
        For I = 1 To BVLOOP
            If Math.Abs(BREDD(I) - BREDD(I + 1)) > 0.00001 Then
                ZMAX = (I - 1) * DZ
                Exit For
            End If
        Next I
        ' betongkraft i flänsen beräknas i förväg
        If ZMAX > H / 10 Then
            ELP = -FBTG(6)
            BTGBLK(FBTG, REKT, ELP, 0, ZMAX, H, BREDD, DZ, BETA, NBTG)
            REKT(1) = ZMAX
            REKT(2) = BETA
            REKT(3) = NBTG / ZMAX
        End If
        ' OarmCheck decides whether the concrete alone carries the compression. IDAG = 0 returns
        ' with no steel on either side.
        If NDIM < 0 Then
            ' tryckande normalkraft
            OarmCheck(FBTG, H, DDK, BREDD, DZ, MDIM, NDIM, NEXC, ZOARM, NASDK, IDAG)
            If IDAG = 0 Then
                ' ingen armering behövs
                ASDK = 0
                ASTK = 0
                Exit Sub
            ElseIf IDAG = 1 Then
                DRAG = True
            End If
        ElseIf Not ENARMERING Then
            MI = MDIM - NDIM * (DDK + NEXC)
            ASTK = -MI / ((DDK - DTK) * FSTK(4, NFSTK))
            If ASTK > FITK ^ 2 * System.Math.PI / 4 Then
                INLAS(BALK, NDSTK, ZTPDK, FITK, CMTK, ASTK, NJTK, NLTK, JILTK, RET)
                If RET = enumRebarStatusCode.ToManyLayers Then Exit Sub 'antal NL > 10
                ASDK = (NDIM - ASTK * FSTK(4, NFSTK)) / FSDK(4, NFSDK)
                INLAS(BALK, NDSDK, ZTPTK, FIDK, CMDK, ASDK, NJDK, NLDK, JILDK, RET)
                If RET = enumRebarStatusCode.ToManyLayers Then Exit Sub 'antal NL > 10
            Else
                ASTK = 0
            End If
        End If
' This is the restart point of the iteration. MI is the design moment moved to the DK centroid.
' When DRAG is False, the edge strain ECT is iterated instead of Z, starting at -0.002 with the
' moment about mid-height.
REGLERA:
        If DRAG Then
            STeg = H / 10
            Z = STeg
            MI = MDIM - NDIM * (DDK + NEXC)
        Else
            ECT = -0.002
            STeg = 0.001
            Z = H
            MI = MDIM - NDIM * (H / 2 + NEXC)
        End If
        SLUT = False
        BALANS = False
        NLOOP = 1
        MOLD = 0
        ECC = DDK
        ' ZBAL is where the edge strain FBTG(6) and the steel strain FSDK(2, 1) at DDK lie on one
        ' line. Example: 0.003 / (0.003 + 0.002) * 450 = 270. ZGRANS is the upper limit for Z.
        ZBAL = FBTG(6) / (FBTG(6) + FSDK(2, 1)) * DDK
        If szComnd = "D" Then
            ZGRANS = ZBAL
        Else
            ZGRANS = 0.9 * DDK
        End If

        ' iteration av tryckzonens höjd Z
        Do
            ' Strain is zero at Z because ECT = -(H - Z) / Z * ELP. If the previous strain at DDK
            ' exceeds FSDK(2, NFSDK), ELP is chosen so that ELP * (Z - DDK) / Z equals that limit
            ' exactly. Otherwise the edge strain is FBTG(6).
            If DRAG Then
                Z = System.Math.Max(Z, DZ)
                If ELP + (ECT - ELP) / H * DDK > FSDK(2, NFSDK) Then
                    ELP = -Z / (DDK - Z) * FSDK(2, NFSDK)
                Else
                    ELP = -FBTG(6)
                End If
                ECT = -(H - Z) / Z * ELP
            Else
                ELP = -FBTG(6)
                If ELP + (ECT - ELP) / H * ZOARM < -0.002 Then
                    ELP = (-0.002 - ECT * ZOARM / H) / (1 - ZOARM / H)
                End If
            End If
            ' BTGBLK returns compression as positive. It is negated so it enters the sums as
            ' negative, and ZINRE is its lever arm to DDK.
            BTGBLK(FBTG, REKT, ELP, ECT, Z, H, BREDD, DZ, BETA, NBTG)
            ZINRE = DDK - BETA * Z
            NBTG = -NBTG

            If ENARMERING Then
                SUMAST = ASTK * FSTAKT(NFSTK, FSTK, (ELP + (ECT - ELP) / H * DTK))
            Else
                SUMAST = 0
            End If

            ' BRUKS iterates Z until the axial residual NY reaches 0. Otherwise the moment MY
            ' about DDK is driven to MI. Passing ZGRANS is a section error unless szComnd is "D".
            If DRAG And BRUKS Then
                NY = -NBTG - SUMAST + NDIM
                DASB3(ZGRANS, 0, MOLD, NY, Z, STeg, NLOOP, SYMAS, SLUT)
            ElseIf DRAG Then
                MY = -NBTG * (DDK - BETA * Z) - SUMAST * (DDK - DTK)
                DASB1(szComnd, ZGRANS, MI, MOLD, MY, Z, STeg, NLOOP, BALANS, SLUT)
                If Z > ZGRANS And szComnd <> "D" Then
                    eStatusCode = enumRebarStatusCode_ec225.eSectionError
                    Exit Sub
                End If
            Else
                MY = -NBTG * (H / 2 - BETA * Z) - SUMAST * (H / 2 - DTK)
                DASB2(MI, MOLD, MY, ECT, STeg, NLOOP, SLUT)
            End If
        Loop Until SLUT

        ' A BRUKS zone shallower than 2 * DTK stands only if MI is covered; otherwise the
        ' iteration restarts as a moment iteration. SYMAS starts the equal-area search from ZBAL
        ' with step H/10.
        If BRUKS And Z < 2 * DTK Then
            MY = -NBTG * (DDK - BETA * Z) - SUMAST * (DDK - DTK)
            If MI > MY Then
                BRUKS = False
                GoTo REGLERA
            End If
        ElseIf SYMAS Then
            MOLD = 1
            Z = ZBAL
            STeg = H / 10
            NLOOP = 1
            SLUT = False
        End If
        JAG = 1
' This is the re-entry point for steel sizing. BALANS fixes Z at the balanced depth, and BALANS or
' SYMAS recompute the strains and concrete force at edge strain FBTG(6).
TUFFARE3:
        If BALANS Then
            Z = FBTG(6) / (FBTG(6) + FSDK(2, 1)) * DDK
        End If
        If BALANS Or SYMAS Then
            ELP = -FBTG(6)
            ECT = -(H - Z) / Z * ELP
            BTGBLK(FBTG, REKT, ELP, ECT, Z, H, BREDD, DZ, BETA, NBTG)
            NBTG = -NBTG
        End If
        ' The moment not carried by the concrete about DDK goes to the TK bars with lever DDK -
        ' DTK, and is never negative. Laying out the bars moves DTK and its stress, so the loop
        ' repeats until DTK moves less than H/1000, at most eleven passes.
        If BRUKS Or SYMAS Or BALANS Or Not DRAG Then
            ' dragarmering i överkant
            FSTKDT = FSTAKT(NFSTK, FSTK, (ELP + (ECT - ELP) / H * DTK))
            JAG2 = 0
            MI = MDIM - NDIM * (DDK + NEXC)
            Do
                JAG2 = JAG2 + 1
                DOLD = DTK
                ASTK = Math.Max(-(MI + NBTG * (DDK - BETA * Z)) / ((DDK - DTK) * FSTKDT), 0)
                INLAS(BALK, NDSTK, ZTPDK, FITK, CMTK, ASTK, NJTK, NLTK, JILTK, RET)
                If RET = enumRebarStatusCode.ToManyLayers Then Exit Sub 'antal NL > 10
                DEFF(H, ECT, ELP, ZTPDK, NJTK, JILTK, NLTK, NFSTK, FSTK, DTK, FSTKDT)
            Loop Until System.Math.Abs(DOLD - DTK) < H * 0.001 Or JAG2 > 10
            SUMAST = ASTK * FSTKDT
        End If

        ' The DK stress is read at DDK only on the first pass. Later passes reuse the value left
        ' by DEFF and by the recomputation after the DK loop.
        If JAG = 1 Then
            If DRAG Then
                FSDKDD = FSTAKT(NFSDK, FSDK, (ELP + (ECT - ELP) / H * DDK))
            Else
                FSDKDD = FSTAKT(NFSTK, FSTK, (ELP + (ECT - ELP) / H * DDK))
            End If
        End If

        ' armering i underkant
        JAG2 = 0
        If BALANS Or szComnd = "D" Then
            JAG3 = 1
        Else
            JAG3 = 10
        End If
        Do
            MY = -NBTG * (DDK - BETA * Z) - SUMAST * (DDK - DTK)
            JAG2 = JAG2 + 1
            DOLD = DDK
            If SYMAS And NLOOP = 4 Then
                ASDK = ASTK
            ElseIf BRUKS And Z > 0.9 * DDK Then
                ASDK = ASTK
            ElseIf JAG2 >= 9 Then
                ASDK = Math.Max((-NBTG - SUMAST + NDIM) / FSDKDD, ASDK)
            ElseIf MI < MY * 0.98 Then
                NBTG = -MI / (DDK - BETA * Z)
                ASDK = Math.Max((-NBTG + NDIM) / FSDKDD, 0)
            Else
                ASDK = Math.Max((-NBTG - SUMAST + NDIM) / FSDKDD, 0)
            End If
            INLAS(BALK, NDSDK, ZTPTK, FIDK, CMDK, ASDK, NJDK, NLDK, JILDK, eStatusCode)
            If eStatusCode = enumRebarStatusCode_ec225.GT_10Layers Then Exit Sub
            If DRAG Then
                DEFF(H, ECT, ELP, ZTPTK, NJDK, JILDK, NLDK, NFSDK, FSDK, DDK, FSDKDD)
            Else
                DEFF(H, ECT, ELP, ZTPTK, NJDK, JILDK, NLDK, NFSTK, FSTK, DDK, FSDKDD)
            End If
        Loop Until System.Math.Abs(DOLD - DDK) < H * 0.001 Or JAG2 > JAG3

        ' Resetting the stress from the final area makes -NBTG - SUMAST + NDIM = FSDKDD * ASDK
        ' hold despite whole-bar rounding, so NY at KONTROLL is zero here.
        If ASDK > 0.000001 Then
            FSDKDD = (-NBTG - SUMAST + NDIM) / ASDK
        End If
        ' Two negligible areas end with no steel. An unfinished search returns to TUFFARE3 while
        ' JAG is below 20, and SAMMA forces DK equal to TK.
        If SYMAS Then
            DASB4(H, DTK, DDK, ASTK - ASDK, MOLD, Z, STeg, NLOOP, SLUT, SAMMA)
            If ASTK < 0.000001 And ASDK < 0.000001 Then
                ASTK = 0
                ASDK = 0
            ElseIf SLUT = False Then
                JAG = JAG + 1
                If JAG < 20 Then GoTo TUFFARE3
            ElseIf SAMMA = True Then
                ASDK = ASTK
            End If
            GoTo KONTROLL
        End If
        ' ECC is the DK centroid the strains were computed with. If DEFF moved DDK more than H/200
        ' away, the pass repeats at the averaged depth while JAG is below 20, or through a full Z
        ' iteration from REGLERA.
        If Not Math.Abs(ECC - DDK) > H / 200 Then GoTo KONTROLL
        If BRUKS Or BALANS Or Not DRAG Then
            DDK = (ECC + DDK) / 2
            ECC = DDK
            JAG = JAG + 1
            If JAG < 20 Then GoTo TUFFARE3
            GoTo KONTROLL
        End If
        ECC = DDK
        GoTo REGLERA

' The check takes moments about ECC. It accepts when MY covers MI, or MY is within 5% of MI, with
' the axial residual under 15% of the concrete force in both cases, or when SAMMA forced equal
' areas. Under compression with capacity to spare, DK is resized from the normal force the
' concrete leaves over.
KONTROLL:
        ' kontroll av jämvikten
        MI = MDIM - NDIM * (ECC + NEXC)
        MY = -NBTG * (ECC - BETA * Z) - SUMAST * (ECC - DTK)
        NY = -NBTG - SUMAST + NDIM - FSDKDD * ASDK

        If SAMMA = True Then
            eStatusCode = enumRebarStatusCode_ec225.Ok
        ElseIf MY > MI And Math.Abs(NY) < Math.Abs(NBTG * 0.15) Then
            eStatusCode = enumRebarStatusCode_ec225.Ok
        ElseIf Math.Abs(MI - MY) < Math.Abs(MI) * 0.05 And Math.Abs(NY) < Math.Abs(NBTG * 0.15) Then
            eStatusCode = enumRebarStatusCode_ec225.Ok
        ElseIf NDIM < 0 And MY > MI Then
            ' tryck
            eStatusCode = enumRebarStatusCode_ec225.Ok
            ASDK = -(NDIM - NBTG) / FSDK(4, NFSDK)
            INLAS(BALK, NDSDK, ZTPTK, FIDK, CMDK, ASDK, NJDK, NLDK, JILDK, RET)
        Else
            eStatusCode = enumRebarStatusCode_ec225.eSectionError
        End If
    End Sub

    ''' <summary>
    ''' CALASB passes its load moment in the MY slot and its capacity in the MI slot, so MY here is
    ''' the target. While the capacity is short, Z grows by Steg and MOLD keeps the last value. Once
    ''' the target is reached, DASB5 interpolates, and the crossing after three refinements ends the
    ''' iteration. Passing ZMAX while short also ends it, and sets BALANS for "D" and "S".
    ''' </summary>
    Public Sub DASB1(ByRef szComnd As String, ByRef ZMAX As Single, ByRef MY As Single, ByRef MOLD As Single, ByRef MI As Single,
ByRef Z As Single, ByRef Steg As Single, ByRef NLOOP As Integer, ByRef BALANS As Boolean, ByRef SLUT As Boolean)
        ' *********************************************************
        ' * Moment - iteration av tryckzonens höjd Z              *
        ' *********************************************************
        If MY > MI Then
            If Z > ZMAX Then
                BALANS = szComnd = "D" Or szComnd = "S"
                SLUT = True
            End If
            MOLD = MI
            Z = Z + Steg
        ElseIf NLOOP = 4 Then
            SLUT = True
        Else
            DASB5(MY, MOLD, MI, Z, Steg, NLOOP)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same scheme with ECT as the variable. The iteration also ends once ECT passes
    ''' 0.0004 while still short.
    ''' </summary>
    Public Sub DASB2(ByRef MY As Single, ByRef MOLD As Single, ByRef MI As Single, ByRef ECT As Single, ByRef Steg As Single,
ByRef NLOOP As Integer, ByRef SLUT As Boolean)
        ' *********************************************************
        ' * Moment - iteration av töjningen ECT                   *
        ' *********************************************************
        If MY > MI Then
            MOLD = MI
            ECT = ECT + Steg
            If ECT > 0.0004 Then SLUT = True
        ElseIf NLOOP = 4 Then
            SLUT = True
        Else
            DASB5(MY, MOLD, MI, ECT, Steg, NLOOP)
        End If
    End Sub

    ''' <summary>
    ''' Uses the same scheme for forces. NY is the target (CALASB passes 0) and NI is the residual
    ''' reached. The iteration ends after two refinements. Passing ZMAX while short sets SYMAS.
    ''' </summary>
    Public Sub DASB3(ByRef ZMAX As Single, ByRef NY As Single, ByRef NOLD As Single, ByRef NI As Single, ByRef Z As Single, ByRef STeg As Single, ByRef NLOOP As Integer, ByRef SYMAS As Boolean, ByRef SLUT As Boolean)
        ' *********************************************************
        ' * Normalkraft - iteration av tryckzonens höjd Z         *
        ' *********************************************************
        If NY > NI Then
            If Z > ZMAX Then
                SYMAS = True : SLUT = True
            End If
            NOLD = NI
            Z = Z + STeg
        ElseIf NLOOP = 3 Then
            SLUT = True
        Else
            DASB5(NY, NOLD, NI, Z, STeg, NLOOP)
        End If
    End Sub

    ''' <summary>
    ''' DAS is the TK area minus the DK area. For the first two levels DDK is reset to H - DTK,
    ''' which changes the caller's value. TRYCK means the next step would pass 0.9 * DDK: at level 1
    ''' the step is refined, and at level 3 the search ends with SAMMA. Z is capped at 0.95 * DDK.
    ''' </summary>
    Public Sub DASB4(ByRef H As Single, ByRef DTK As Single, ByRef DDK As Single, ByRef DAS As Single, ByRef DASOLD As Single, ByRef Z As Single, ByRef Steg As Single, ByRef NLOOP As Integer, ByRef SLUT As Boolean, ByRef SAMMA As Boolean)
        ' *********************************************************
        ' * Iteration mot symmetrisk armering                     *
        ' *********************************************************

        Dim TRYCK As Boolean

        If NLOOP <= 2 Then DDK = H - DTK
        TRYCK = (Z + Steg > 0.9 * DDK)
        SAMMA = False
        If NLOOP = 4 Then
            SLUT = True
        ElseIf NLOOP = 3 And TRYCK = True Then
            SAMMA = True : SLUT = True
        ElseIf DAS > 0 Then
            ' Armeringen behöver ökas
            If NLOOP = 1 And TRYCK = True Then
                Steg = Steg / 10
                NLOOP = NLOOP + 1
            End If
            Z = Z + Steg
            DASOLD = DAS
        Else
            DASB5(0, DASOLD, DAS, Z, Steg, NLOOP)
        End If
        Z = Math.Min(Z, 0.95 * DDK)

    End Sub

    ''' <summary>
    ''' Z grows from zero with edge strain FBTG(6) until the concrete force passes |NDIM|, and DASB5
    ''' then interpolates. The result is set after seven refinements or 50 steps. H/100 replaces
    ''' H/10 when Z = H/10 already exceeds the load. The outcome is no steel only if the force is at
    ''' most 5% above |NDIM| and its moment MR about mid-height exceeds MI.
    ''' </summary>
    Public Sub OarmCheck(ByRef FBTG() As Single, ByRef H As Single, ByRef DDK As Single, ByRef BREDD() As Single, ByRef DZ As Single,
    ByRef MDIM As Single, ByRef NDIM As Single, ByRef NEXC As Single, ByRef ZTP As Single, ByRef NASDK As Single, ByRef iRet As Integer)
        ' *********************************************************
        ' * Kontroll av om det behövs armering vid tryckande      *
        ' * normalkraft (iRet = 1) eller ej (iRet = 0)            *
        ' *********************************************************
        Dim MI, MR, BETA, NBTG, NOLD, ELP, ECT, Steg, Z As Single
        Dim IND, NLOOP As Integer
        Dim FASTA As Boolean
        Dim REKT(4) As Single

        MI = MDIM - NDIM * (0.5 * H + NEXC)
        'Sätter startvärden för iterationen
        ELP = -FBTG(6)
        IND = 0
        Steg = H / 10
        NOLD = 0
        Z = Steg
        ECT = -ELP * (H / Z - 1)
        BTGBLK(FBTG, REKT, ELP, ECT, Z, H, BREDD, DZ, BETA, NBTG)

        If Math.Abs(NDIM) < NBTG Then
            Steg = H / 100
        End If
        Z = 0
        NLOOP = 0
        ' iteration av tryckzonens höjd Z
        Do
            Z = Z + Steg
            ECT = -ELP * (H / Z - 1)
            BTGBLK(FBTG, REKT, ELP, ECT, Z, H, BREDD, DZ, BETA, NBTG)
            If Math.Abs(NDIM) < NBTG Then
                DASB5(-NDIM, NOLD, NBTG, Z, Steg, IND)
            Else
                NOLD = NBTG
            End If

            NLOOP = NLOOP + 1
            FASTA = NLOOP > 50
            If IND > 6 Or FASTA Then
                MR = NBTG * (0.5 * H - BETA * Z)
                If FASTA = True Then
                    iRet = 1
                ElseIf NBTG / Math.Abs(NDIM) > 1.05 Then
                    iRet = 1
                ElseIf MR > MI Then
                    iRet = 0
                Else
                    iRet = 1
                End If
                Exit Do

            End If
        Loop
    End Sub

    ''' <summary>
    ''' X steps back one step, then forward by the fraction (YCAL - YOLD) / (YNEW - YOLD) of that
    ''' step less a tenth of it, so the caller's finer increments approach from below. Example: X =
    ''' 300, Steg = 50, YOLD = 80, YNEW = 120 and YCAL = 100 give 250 + 25 - 5 = 270 with Steg = 5.
    ''' YOLD is left equal to YCAL.
    ''' </summary>
    Public Sub DASB5(ByRef YCAL As Single, ByRef YOLD As Single, ByRef YNEW As Single, ByRef X As Single, ByRef Steg As Single, ByRef NLOOP As Integer)
        ' *********************************************************
        ' * Allmän steginterpolation                              *
        ' *********************************************************

        X = X - Steg
        If Math.Abs(YNEW - YOLD) > 0.0000000001 Then
            X = X + Steg * (YCAL - YOLD) / (YNEW - YOLD) - Steg / 10
        End If
        Steg = Steg / 10
        NLOOP = NLOOP + 1
        YOLD = YCAL
    End Sub

    ''' <summary>
    ''' Sums the strips from z = 0 down to Z, with strain ECC at z = 0 and ECT at z = H. It returns
    ''' the compressive force NBTG as positive, and BETA as its centroid depth divided by Z. Stress
    ''' comes from a 41-point table of (1 - (1 - e / FBTG(7))^FBTG(8)) * FBTG(4), held at FBTG(4)
    ''' beyond FBTG(7).
    ''' </summary>
    Public Sub BTGBLK(ByRef FBTG() As Single, ByRef REKT() As Single, ByRef ECC As Single, ByRef ECT As Single, ByRef Z As Single, ByRef H As Single, ByRef BREDD() As Single, ByRef DZ As Single, ByRef BETA As Single, ByRef NBTG As Single)
        ' The table persists between calls and is rebuilt only when FBTG(4) differs from the value
        ' it was built for.
        Static SFBTG4 As Single
        Static SBTG(40) As Single
        Dim I, NBETA As Integer
        Dim DSBTG, BTGI, LBTGI, ESTAK As Single
        ' ********************************************************
        ' * Betongens tryckkraft NBTG och hävarmsfaktor BETA     *
        ' *                                                      *
        '   parameter:           BTGBLK(FBTG, REKT(), ECC, ECT, Z, H, BREDD(), DZ,
        '                        BETA, NBTG)

        If Z < REKT(1) And ECT > 0.00005 Then
            BETA = REKT(2)
            NBTG = REKT(3) * Z
            Exit Sub
        Else
            ' tabell över spänningsblocket
            If SFBTG4 <> FBTG(4) Then
                For NBETA = 1 To 39
                    ESTAK = NBETA * 1.0 / 40
                    SBTG(NBETA) = (1 - (1 - ESTAK) ^ FBTG(8)) * FBTG(4)
                Next NBETA
                SBTG(0) = 0
                SBTG(40) = FBTG(4)
                SFBTG4 = FBTG(4)
            End If
            ' Uppsummering av betongkraften och dess moment
            NBTG = 0
            LBTGI = 0
            I = 0
            ' Strips count while their midpoint (I - 0.5) * DZ is above both Z and H. With Z = 35
            ' and DZ = 10, the strips at 5, 15 and 25 count.
            Do
                I = I + 1
                BTGI = (I - 0.5) * DZ
                If BTGI >= Z Or BTGI >= H Then Exit Do
                ESTAK = -(ECC + (ECT - ECC) / H * BTGI)
                If ESTAK <= FBTG(7) Then
                    ' The Single index rounds to the nearest entry: a ratio of 0.51 gives 20.4,
                    ' which reads entry 20.
                    DSBTG = SBTG(ESTAK / FBTG(7) * 40)
                Else
                    DSBTG = FBTG(4)
                End If
                DSBTG = DSBTG * DZ * BREDD(I)
                NBTG = NBTG + DSBTG
                LBTGI = LBTGI + DSBTG * BTGI
            Loop

            ' When no strip lies inside Z, BETA falls back to 0.4.
            If NBTG = 0 Or Z = 0 Then
                BETA = 4 / 10
            Else
                BETA = LBTGI / NBTG / Z
            End If
        End If

    End Sub

    ''' <summary>
    ''' Over CInt(H / DZ) strips, AC is the area, ZTP the centroid depth from z = 0 and IC = sum(z^2
    ''' dA) - AC * ZTP^2. Each strip's own DZ^2 / 12 term is left out. For H = 2, DZ = 1 and width 1
    ''' this gives 0.5 against 8 / 12 for the full rectangle. AC must be nonzero.
    ''' </summary>
    Public Sub BTGICA(ByRef H As Single, ByRef BREDD() As Single, ByRef DZ As Single, ByRef IC As Single, ByRef AC As Single, ByRef ZTP As Single)
        '         *********************************************************
        '         * BETONGTVÄRSNITTETS AREA AC                              *
        '         * TYNGDPUNKTENS AVSTÅND TILL TRYCKKANT: ZTP               *
        '         * TRÖGHETSMOMENT KRING TYNGDPUNKTEN: IC                   *
        '         *********************************************************

        Dim I, ICAL As Integer
        Dim ZTPI, YBI, LBTT, LZTP2 As Single

        ICAL = CInt(H / DZ)
        AC = 0
        LBTT = 0
        LZTP2 = 0
        For I = 1 To ICAL
            ZTPI = (I - 0.5) * DZ
            YBI = BREDD(I) * DZ
            AC = AC + YBI
            LBTT = LBTT + ZTPI * YBI
            LZTP2 = LZTP2 + ZTPI ^ 2 * YBI
        Next I
        ZTP = LBTT / AC : IC = LZTP2 - AC * ZTP ^ 2

    End Sub


    ''' <summary>
    ''' Example: ND = 100, H = 0.4, NEXC = 0 and MD = 15 give 20 - 15 = 5 &gt; 0, so the result is
    ''' True.
    ''' </summary>
    Public Function DRAGOK(ByRef ND As Single, ByRef MD As Single, ByRef H As Single, ByRef NEXC As Single) As Boolean
        '*********************************************************
        '* Kontroll av om tvärsnittet får dragspänningar        *
        '*********************************************************

        DRAGOK = (-MD + ND * (H / 2 + NEXC) > 0)

    End Function

    ''' <summary>
    ''' WERFD = MDIM / (BW * D^2 * FCC) and ADIM = 1 - sqrt(1 - 2 * WERFD). WERFD of 0.5 or more, or
    ''' ADIM above WBAL, returns False and leaves ArmArea unchanged. Example: WERFD = 0.18 gives
    ''' ADIM = 1 - sqrt(0.64) = 0.2.
    ''' </summary>
    Public Function ARMER(ByRef MDIM As Single, ByRef D As Single, ByRef BW As Single, ByRef FCC As Single, ByRef FST As Single, ByRef WBAL As Single, ByRef ArmArea As Single)
        '*********************************************************
        '* Bestämning av erforderlig armering för givet         *
        '* dimensionerande moment MDIM                          *
        '*********************************************************
        Dim WERFD, ADIM As Single
        WERFD = CSng(MDIM / (BW * (D ^ 2) * FCC))
        If WERFD >= 0.5 Then Return False

        ADIM = CSng(1 - Math.Sqrt(1 - (2 * WERFD)))
        If ADIM > WBAL Then Return False

        ArmArea = CSng(ADIM * BW * D * FCC / FST)
        Return True

    End Function

End Module
