Module baslb_ec2

    ''' <summary>
    ''' Slab case: estimates the bar count from steel area and diameter, then calls LB with type
    ''' "P", no rotation and support 1 to 1.
    ''' </summary>
    Public Function LBPLAT(ByRef szArm() As String, ByRef lKant As Integer, _
                            ByRef fFct As Single, ByRef FST As Single, _
                            ByRef fCm() As Single, _
                            ByRef fh As Single, ByRef fFi As Single, ByRef _AS As Single) As Single
        Dim Jil(10) As Integer
        ' The bar count is the steel area over one bar's area, rounded. For example, 0.0015 m²
        ' with 0.010 m bars gives 19.1, plus 0.5 is 19.6, which becomes 20.
        Jil(1) = CInt(_AS / (System.Math.PI * fFi ^ 2 / 4) + 0.5)

        LBPLAT = LB("P", False, lKant, fh, False, fCm, fFct, szArm, fFi, FST, Jil, 1, 1, 0)

    End Function

    Public Function LbBBK(ByRef cBvTyp As String, ByRef bRotera180 As Boolean, _
                            ByRef lKant As Integer, _
                           ByRef fh As Single, ByRef blbd_lbrqd As Boolean, _
                           ByRef fCm() As Single, _
                               ByRef fFctd As Single, _
                           ByRef szArm() As String, ByRef fFi As Single, _
                               ByRef fSigmasd As Single, ByRef lJil() As Integer, _
                           ByRef lFranLager As Integer, ByRef lTillLager As Integer, _
                           ByRef fAst As Single) As Single

        LbBBK = LB(cBvTyp, bRotera180, lKant, fh, blbd_lbrqd, fCm, fFctd, szArm, fFi, fSigmasd, lJil, lFranLager, lTillLager, fAst)

    End Function

    ''' <summary>
    ''' Overload for Single counts. Entries 1 to 10 are rounded to Integer, so Jil needs an upper
    ''' index of at least 10; entry 0 is ignored.
    ''' </summary>
    Public Function LB(ByRef cBvTyp As String, ByRef bRotera180 As Boolean, _
                    ByRef lKant As Integer, _
                    ByRef fh As Single, ByRef blbd_lbrqd As Boolean, _
                    ByRef fCm() As Single, _
                    ByRef fFctd As Single, _
                    ByRef szArm() As String, ByRef fFi As Single, _
                    ByRef fSigmasd As Single, ByRef Jil() As Single, _
                    ByRef lFranLager As Integer, ByRef lTillLager As Integer, _
                    ByRef fAst As Single) As Single

        Dim i As Integer
        Dim lJil(10) As Integer

        For i = 1 To 10
            lJil(i) = CInt(Jil(i))
        Next i

        Return LB(cBvTyp, bRotera180, lKant, fh, blbd_lbrqd, fCm, fFctd, szArm, fFi, fSigmasd, lJil, lFranLager, lTillLager, fAst)

    End Function

    '********************************************************************************
    '* LB - Ankarlängd mellan krökning och centrum mothållande stång, Ec2
    '*  D - beräknas stänger (fi,fct,fst) automatiskt
    '********** Ingående parametrar ******************   
    '* cBvTyp     : konstruktionstyp (P-plattband, B-behandsbalk, K-kontinuerlig balk
    '*  bRotera180 : True - metod som gäller vid rotation, false annars
    '*  Lkant      : 1 - Tension vid undersidan, 2 - tension vid översidan
    '* lfranröd,ltillröd : från och till rad
    '* Blbd_lbrqd : bestämning av krav på kraftiga ändkrokar
    '* ============== Beräkning av jil
    '*      jil= 0 -> strängar utan underliggande dragarmering
    '*     jil = 1 else -> strängar med underliggande dragarmering
    'Jil( ) -     0 - strängar utan underliggande dragarmering, 1 - med anliggande
    '* LFranLager- från Lager som stången sträcker sig till, för att slippa hitta det i Louts
    ' Ltilllager - Till Lager som stänger sträcker sig ifrån
    ' SIGMASD - stångspänning i vilomått
    '*********************************************************************************
    Public Function LB(ByRef cBvTyp As String, ByRef bRotera180 As Boolean, _
                    ByRef lKant As Integer, _
                    ByRef fh As Single, ByRef blbd_lbrqd As Boolean, _
                    ByRef fCm() As Single, _
                    ByRef fFctd As Single, _
                    ByRef szArm() As String, ByRef fFi As Single, _
                    ByRef fSigmasd As Single, ByRef lJil() As Integer, _
                    ByRef lFranLager As Integer, ByRef lTillLager As Integer, _
                    ByRef fAst As Single) As Single

        Dim fCd As Single
        Dim fAlfa1, fAlfa2, fAlfa4, fAlfa5, fLbnetEc2, fLbMin As Single
        Dim c As Single
        Dim fAlfa3_1, fLbRqd, fLbreq As Single
        Dim Alfa3 As Single
        Dim FiD As Double

        FiD = fFi * 1000.0

        If FiD > 10 Then
            Dim Lval As Boolean = (Int(fFi * 1000.0) * 10 <> Int(fFi * 10000.0))
        End If


        ' fFi is in metres; only bars thicker than 32 mm get a diameter-dependent factor.
        If fFi > 0.032 Then 'över 32 mm
            Alfa3 = (0.132 - fFi) / 0.1
        Else
            Alfa3 = 1.0#
        End If


        ' Rotation swaps which edge uses the distance h minus cover minus bar instead of the cover
        ' itself.
        If bRotera180 = True Then
            If lKant = 2 Then
                c = fh - fCm(1) - fFi
            Else
                c = fCm(1)
            End If
        Else
            If lKant = 1 Then
                c = fh - fCm(1) - fFi
            Else
                c = fCm(1)
            End If
        End If

        ' For example, h 0.5 m, cover 0.03 m and bar 0.016 m give c 0.454 m, so fAlfa1 is 0.7.
        If c > 0.25 Then
            fAlfa1 = 0.7
        Else
            fAlfa1 = 1.0
        End If

        fAlfa2 = 1.0

        fCd = Math.Min(fCm(1), fCm(3))	'	distansbegräsning (dels c, dels sidotäckskikt)
        ' Kept between 0.7 and 1.0. For example, cd 0.035 m and bar 0.012 m give 1 -
        ' 0.15·0.023/0.012 = 0.7125.
        fAlfa3_1 = Math.Min(Math.Max(1.0 - 0.15 * (fCd - fFi) / fFi, 0.7), 1.0)


        fAlfa4 = 1.0
        fAlfa5 = 1.0


        ' Design bond stress. The basic length is fSigmasd over this value times fFi/4; e.g. 435
        ' MPa, 2.7 MPa and a 0.016 m bar give 161.1·0.004 = 0.644 m.
        fLbnetEc2 = 2.25 * fAlfa1 * Alfa3 * fFctd

        '       Stångspänning i viloläge (fsyd/4)
        fLbRqd = fSigmasd / fLbnetEc2 * fFi / 4.0F

        ' When True, returns the basic length without reductions. Otherwise, with alfa2, alfa4 and
        ' alfa5 at 1.0, only fAlfa3_1 reduces it.
        If (blbd_lbrqd = True) Then	'	1.0#*0.7*1.0
            fLbreq = CSng(fLbRqd)
        Else				'	ankarlängd med krav
            fLbreq = CSng(fLbRqd * (fAlfa2 * fAlfa3_1 * Math.Max(fAlfa4 * fAlfa5, 0.7)))
        End If

        ' Minimum anchorage length: the largest of 0.3 lbrqd, 10 bar diameters and 0.1 m.
        fLbMin = CSng(Math.Max(Math.Max(0.3 * fLbRqd, 10 * fFi), 0.1))
        fLbreq = CSng(Math.Max(fLbreq, fLbMin))

        LB = fLbreq                  'in metres

    End Function

End Module
