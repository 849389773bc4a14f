''' <summary>
''' Computes summed force and moment values for a rectangular layout by adding up results from four
''' closed-form helpers. EGVIKT is the entry point. It calls MYS and PZS once for each side of the
''' position XPC, PZC once for the full plan and once for the BX by BY block, and PXMY once per side
''' with an adjusted coefficient. It then combines their signs into fMYS, fPZS, fPZC, fPXSV and
''' fPXSH. The helpers share no state and return results through their return value or, for PXMY,
''' through its last two parameters.
''' </summary>
Module basEGVKT
    Public Sub EGVIKT(ByRef LX As Single, ByRef LY As Single, ByRef XPC As Single,
                      ByRef YPC As Single, ByRef ZGVY As Single, ByRef HH As Single,
                      ByRef HM As Single, ByRef HV As Single, ByRef BX As Single,
                      ByRef BY As Single, ByRef HZ As Single, ByRef ZVK As Single,
                      ByRef ZVM As Single, ByRef K0V As Single, ByRef ZHM As Single,
                      ByRef ZHK As Single, ByRef K0H As Single, ByRef YF As Single,
                      ByRef YMF As Single, ByRef Yrdf As Single, ByRef YC As Single,
                      ByRef YW As Single, ByRef fPXSV As Single, ByRef fPXSH As Single,
                      ByRef fPZS As Single, ByRef fPZC As Single, ByRef fMYS As Single)

        Dim PXS2 As Single
        Dim MYS2 As Single
        Dim K0VY As Single
        Dim K0HY As Single

        '****************************

        fMYS = -MYS(LY, BX, HV, HM, ZVK, ZVM, ZGVY, YF, YMF, YW, XPC)
        fPZS = PZS(LY, BX, BY, HV, HM, ZVK, ZVM, ZGVY, YF, YMF, YW, XPC)

        ' The second side covers the remaining length LX - XPC with HM, HH, ZHM and ZHK, and its
        ' moment is added, so fMYS holds the difference of the two sides' moments while the PZS
        ' parts simply add.
        fMYS = fMYS + MYS(LY, BX, HM, HH, ZHM, ZHK, ZGVY, YF, YMF, YW, (LX - XPC))
        fPZS = fPZS + PZS(LY, BX, BY, HM, HH, ZHM, ZHK, ZGVY, YF, YMF, YW, (LX - XPC))


        'fPZS ok

        fPZC = PZC(LX, LY, 0, (HV + 2 * HM + HH) / 4, ZGVY, YC, YW)
        'fPZC ok
        fPZC = fPZC + PZC(BX, BY, HM, HZ, ZGVY, YC, YW)


        ' Yrdf moves the two coefficients apart: the larger is divided by it and the smaller
        ' multiplied, so K0V = 0.6, K0H = 0.4 and Yrdf = 1.2 give 0.5 and 0.48; on a tie the Else
        ' branch multiplies K0V.
        If K0V > K0H Then
            K0VY = K0V / Yrdf
            K0HY = K0H * Yrdf
        Else
            K0VY = K0V * Yrdf
            K0HY = K0H / Yrdf
        End If

        ' The first side's force goes straight into fPXSV and its moment is added to fMYS.
        PXMY(BY, ZVK, K0VY, ZGVY, YF, YMF, YW, fPXSV, PXS2)
        fMYS = fMYS + PXS2

        ' The second side's moment is subtracted and its force negated below, so the two side
        ' forces come out with opposite signs.
        PXMY(BY, ZHK, K0HY, ZGVY, YF, YMF, YW, fPXSH, MYS2)
        fMYS = fMYS - MYS2

        fPXSH = -fPXSH


    End Sub
    ''' <summary>
    ''' Integrates a value that grows linearly over the height ZM: slope Y*K0 in the upper part, and
    ''' in the bottom ZGVK1 = min(-ZGVY, ZM) slope (YM - YW)*K0 plus YW; PX is the area and MY_ the
    ''' moment about the bottom, both times BY. Example: ZGVY = -1, ZM = 3, Y = 2, K0 = 0.5, YM = 2,
    ''' YW = 1 give P1 = 2, PNY = 3.5, PX = 4.75, MY_ ≈ 4.58.
    ''' </summary>
    Public Sub PXMY(ByRef BY As Single, ByRef ZM As Single, ByRef K0 As Single, ByRef ZGVY As Single, ByRef Y As Single, ByRef YM As Single, ByRef YW As Single, ByRef PX As Single, ByRef MY_ As Single)

        Dim P1 As Single
        Dim P2 As Single
        Dim ZHK As Single
        Dim ZGVK1 As Single
        Dim PG As Single
        Dim PNY As Single

        ZHK = ZM

        ' With ZGVY >= 0 the result is a plain triangle, PX = P1*ZM/2; with -ZGVY >= ZM, P1 is 0.
        If ZGVY < 0 Then
            ZGVK1 = Math.Min(-ZGVY, ZHK)
        Else
            ZGVK1 = 0
        End If

        P1 = (ZHK - ZGVK1) * Y * K0
        P2 = P1 + ZGVK1 * (YM - YW) * K0
        PG = ZGVK1 * YW
        PNY = P2 + PG

        PX = P1 * (ZHK - ZGVK1) / 2 + (P1 + PNY) / 2 * ZGVK1
        ' Lever arms from the bottom: the upper triangle's centroid sits a third of its length
        ' above ZGVK1, the rectangle P1*ZGVK1 at ZGVK1/2, and the triangle PNY - P1 at ZGVK1/3.
        MY_ = P1 * (ZHK - ZGVK1) / 2 * ((ZHK - ZGVK1) / 3 + ZGVK1) + P1 * ZGVK1 * ZGVK1 / 2 + (PNY - P1) * ZGVK1 / 2 * ZGVK1 / 3

        PX = PX * BY
        MY_ = MY_ * BY

    End Sub
    ''' <summary>
    ''' PK comes from the mean of ZK - H and ZM - HM; the strip runs from BX/2 out to DXS, so its
    ''' force PK*DXM*LY acts at (BX + DXM)/2, e.g. DXS = 3, BX = 2 give DXM = 2 and lever 2.
    ''' </summary>
    Public Function MYS(ByRef LY As Single, ByRef BX As Single, ByRef H As Single, ByRef HM As Single, ByRef ZK As Single, ByRef ZM As Single, ByRef ZGVY As Single, ByRef YF As Single, ByRef YMF As Single, ByRef YW As Single, ByRef DXS As Single) As Single

        Dim YSK As Single
        Dim ZGVK2 As Single
        Dim DXM As Single
        Dim PK As Single
        Dim FXKS As Single


        YSK = (ZK + ZM - H - HM) / 2
        If ZGVY < 0 Then
            ZGVK2 = Math.Max(-ZGVY - YSK, 0)
        Else
            ZGVK2 = 0
        End If
        DXM = DXS - BX / 2
        PK = (YSK - ZGVK2) * YF + ZGVK2 * (YMF - YW)
        FXKS = PK * DXM * LY
        MYS = FXKS * (BX + DXM) / 2

    End Function
    ''' <summary>
    ''' Uses the same PK as MYS times DXM*LY minus half of BX*BY; DXM = 3, LY = 4, BX = 2, BY = 1
    ''' give 11.
    ''' </summary>
    Public Function PZS(ByRef LY As Single, ByRef BX As Single, ByRef BY As Single, ByRef H As Single, ByRef HM As Single, ByRef ZK As Single, ByRef ZM As Single, ByRef ZGVY As Single, ByRef YF As Single, ByRef YMF As Single, ByRef YW As Single, ByRef DXM As Single) As Single
        Dim YSK As Single
        Dim ZGVK2 As Single
        Dim PK As Single


        YSK = (ZK + ZM - H - HM) / 2
        If ZGVY < 0 Then
            ZGVK2 = Math.Max(-ZGVY - YSK, 0)
        Else
            ZGVK2 = 0
        End If

        PK = (YSK - ZGVK2) * YF + ZGVK2 * (YMF - YW)
        PZS = PK * (DXM * LY - BX / 2 * BY)

    End Function
    ''' <summary>
    ''' ZGVK1 is -ZGVY - Z0 clamped to 0..ZH; ZGVY = -1.5, Z0 = 0.5, ZH = 2 give 1 and (2*YC -
    ''' YW)*LX*LY.
    ''' </summary>
    Public Function PZC(ByRef LX As Single, ByRef LY As Single, ByRef Z0 As Single, ByRef ZH As Single, ByRef ZGVY As Single, ByRef YC As Single, ByRef YW As Single) As Single
        Dim ZGVK1 As Single
        Dim ZHK As Single
        ZHK = ZH


        If ZGVY < 0 Then
            ZGVK1 = Math.Min(Math.Max(-ZGVY - Z0, 0), ZHK)
        Else
            ZGVK1 = 0
        End If

        PZC = (ZHK * YC - ZGVK1 * YW) * LX * LY

    End Function


End Module
