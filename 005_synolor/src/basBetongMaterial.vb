''' <summary>
''' Turns concrete classes, reinforcement names and partial-factor modes into the material values
''' the design routines use, and holds section, reinforcement and option data in module-level fields
''' between calls. MTPBTG fills a concrete array indexed by the e-constants, and FBTGred copies that
''' array and scales it for fatigue. MTPARM builds a two-segment steel stress-strain table; fykarm,
''' FSARM, fstarm, Fsv and Tackskickt each run it into local arrays and read one result from it. The
''' *2dll setters and Setfywd must run before the routines that read their fields: MTPBTG reads
''' SPCBTG and Fsv reads m_fywd.
''' </summary>
Public Module basBetongMaterial

    ''' <summary>
    ''' Slot indices into the FBTG array filled by MTPBTG. Slot 1 holds GAMMAc, slot 7 EC1 and slot
    ''' 8 the exponent n, and those slots have no named constant.
    ''' </summary>
    Const eFcck = 2
    Const eEcc = 3
    Const eFcc = 4
    Const eFct = 5
    Const eecu1 = 6
    Const eFctk = 9

    ''' <summary>
    ''' Special-concrete inputs stored by Betong2dll and read by MTPBTG when BTGKL is 0: slot 1
    ''' modulus (scaled by 1000 there), slot 2 compressive value, slot 3 used for both FCC and FCT,
    ''' slot 4 ultimate strain.
    ''' </summary>
    Dim SPCBTG(4) As Single 'Special betong
    Dim ARMBET(5) As String 'Soderfall med B,K,V
    Dim FI(5) As Single 'Armeringsdiam varje soderfall
    Dim Matt(8) As Single 'Matt
    Dim TvrTyp As Single '0=rek, 1=URS, 2=Halvcirkel, 3=triangel, 4=tunn balk
    '5=Tvar U-profil med soder ok, 6=T-profil, 7=låda
    Dim kt As Single      'Lastfaktor
    Dim ZetaOk As Single
    Dim ZetaUk As Single
    Dim FIEFF As Single   'Diameter for effektivt betongtvars.omr
    Dim ECS As Single
    Dim ES As Single
    Dim EP As Single
    Dim SRMMAX As Single  'Max sprickavstånd
    Dim WKMAXOK As Single 'Max sprickvidd över och under

    Dim WKMAXUK As Single

    Dim NLOK As Integer  'Antal lager ok tvarsn
    Dim NLUK As Integer  'Antal lager uk tvarsn
    ''' <summary>
    ''' Indexed by layer 0 to 10 and written by ArmMgdBBK2dll.
    ''' </summary>
    Dim JILOK(0 To 10) As Integer 'Jämviktslutn. ok godk(-1), ej godk(0)
    Dim JILUK(0 To 10) As Integer 'Jämviktslutn. uk godk(-1), ej godk(0)

    Public Sub MTPBTG(ByRef SFAKT As Single, ByRef MB As String, ByRef BTGKL As Integer, ByRef FBTG() As Single)

        '1.Indata: SFAKT,MB,BTGKL
        '2.Utdata: FBTG

        Dim GAMMA As Single, GAMMAc As Single, GAMMAs As Single
        Dim FCC As Single
        Dim FCT As Single
        Dim ECU As Single = 0.0035 'Betong brottöjning
        Dim EC1 As Single = 0.002

        Dim n As Single = 2 'Exponent for parabeldel i trycksp.-kurva

        ' Only the listed classes set slots 2 to 4. Any other nonzero BTGKL leaves those slots as
        ' the caller passed them and FCC and FCT at zero, and slot 3 is still multiplied by 1000.
        If BTGKL <> 0 Then 'Standard betong
            If BTGKL = 16 Then
                FBTG(eFcck) = 16
                FBTG(eEcc) = 29
                FBTG(eFcc) = 16
                FCC = 1.9
                FCT = 1.3
            ElseIf BTGKL = 20 Then
                FBTG(eFcck) = 20
                FBTG(eEcc) = 30
                FBTG(eFcc) = 20
                FCC = 2.2
                FCT = 1.5
            ElseIf BTGKL = 25 Then
                FBTG(eFcck) = 25
                FBTG(eEcc) = 31
                FBTG(eFcc) = 25
                FCC = 2.6
                FCT = 1.8
            ElseIf BTGKL = 28 Then
                FBTG(eFcck) = 28
                FBTG(eEcc) = 32
                FBTG(eFcc) = 28
                FCC = 2.8
                FCT = 1.9
            ElseIf BTGKL = 30 Then
                FBTG(eFcck) = 30
                FBTG(eEcc) = 33
                FBTG(eFcc) = 30
                FCC = 2.9
                FCT = 2.0
            ElseIf BTGKL = 32 Then
                FBTG(eFcck) = 32
                FBTG(eEcc) = 34
                FBTG(eFcc) = 32
                FCC = 3.0
                FCT = 2.1
            ElseIf BTGKL = 35 Then
                FBTG(eFcck) = 35
                FBTG(eEcc) = 34
                FBTG(eFcc) = 35
                FCC = 3.2
                FCT = 2.2
            ElseIf BTGKL = 40 Then
                FBTG(eFcck) = 40
                FBTG(eEcc) = 35
                FBTG(eFcc) = 40
                FCC = 3.5
                FCT = 2.5
            ElseIf BTGKL = 45 Then
                FBTG(eFcck) = 45
                FBTG(eEcc) = 36
                FBTG(eFcc) = 45
                FCC = 3.8
                FCT = 2.7
            ElseIf BTGKL = 50 Then
                FBTG(eFcck) = 50
                FBTG(eEcc) = 37
                FBTG(eFcc) = 50
                FCC = 4.1
                FCT = 2.9
            ElseIf BTGKL = 55 Then
                FBTG(eFcck) = 55
                FBTG(eEcc) = 38
                FBTG(eFcc) = 55
                FCC = 4.2
                FCT = 3.0
                ECU = 0.0032
                EC1 = 0.0022
                n = 1.75
            ElseIf BTGKL = 60 Then
                FBTG(eFcck) = 60
                FBTG(eEcc) = 39
                FBTG(eFcc) = 60
                FCC = 4.4
                FCT = 3.1
                ECU = 0.003
                EC1 = 0.0023
                n = 1.6
            ElseIf BTGKL = 70 Then
                FBTG(eFcck) = 70
                FBTG(eEcc) = 39
                FBTG(eFcc) = 70
                FCC = 4.6
                FCT = 3.2
                ECU = 0.0028
                EC1 = 0.0024
                n = 1.45
            ElseIf BTGKL = 80 Then
                FBTG(eFcck) = 80
                FBTG(eEcc) = 41
                FBTG(eFcc) = 80
                FCC = 4.8
                FCT = 3.4
                ECU = 0.0032
                EC1 = 0.0022
                n = 1.75
            ElseIf BTGKL = 90 Then
                FBTG(eFcck) = 90
                FBTG(eEcc) = 42
                FBTG(eFcc) = 90
                FCC = 5.0
                FCT = 3.5
                ECU = 0.0032
                EC1 = 0.0022
                n = 1.75
            End If
            ' The modulus is tabulated in thousands and scaled here. It is later divided by
            ' GAMMAs*GAMMAc. For example, class 30 at SFAKT 1 gives 33000 / 1.2 = 27500.
            FBTG(eecu1) = ECU
            FBTG(eEcc) = FBTG(eEcc) * 1000.0
        Else 'Special betong
            FBTG(eFcck) = 0
            FBTG(eEcc) = SPCBTG(1) * 1000.0                      'E-modul
            FBTG(eFcc) = SPCBTG(2)
            FCC = SPCBTG(3)
            FCT = SPCBTG(3)
            ECU = SPCBTG(4)
        End If
        Dim GammaKls As Single = 1
        ' National-annex factor on design strengths: 0.85 for Norway, 1 for the other annexes.
        ' It scales eFct and eFcc, never eEcc.
        Select Case clsEcNad.Nad
            Case enumEcNad.eStd
                GammaKls = 1
            Case enumEcNad.eSweden_EKS10, enumEcNad.eSweden_EKS11
                GammaKls = 1
            Case enumEcNad.eNorway
                GammaKls = 0.85
        End Select
        ' Math.Round uses banker's rounding, so 1.5 selects mode 2 and 0.5 selects mode 0. Only
        ' mode 0 writes slot eFctk; in the other modes slot 9 keeps what the caller passed. In
        ' mode 0, eFct takes FCC rather than FCT.
        If Math.Round(SFAKT) = 0 Then
            GAMMAc = 1
            GAMMAs = 1
            GAMMA = 1
            FBTG(eFct) = FCC
            FBTG(eFctk) = FCT
        ElseIf Math.Round(SFAKT) = 1 Then
            GAMMAc = 1
            GAMMAs = 1.2
            GAMMA = 1.5
            ' Example with class 30, mode 1 and factor 1: eFct = 2.0/1.5 ≈ 1.33 and, below, eFcc =
            ' 30/1.5 = 20.
            FBTG(eFct) = GammaKls * FCT / (GAMMA * GAMMAc)
        ElseIf Math.Round(SFAKT) = 2 Then
            GAMMAc = 1
            GAMMAs = 1.2
            GAMMA = 1.2
            FBTG(eFct) = GammaKls * FCT / (GAMMA * GAMMAc)
        Else
            GAMMAc = 1
            GAMMAs = 1.2
            GAMMA = 1.2
            FBTG(eFct) = GammaKls * FCT / (GAMMA * GAMMAc)
        End If
        FBTG(1) = GAMMAc
        FBTG(eEcc) = FBTG(eEcc) / (GAMMAs * GAMMAc)
        FBTG(eFcc) = GammaKls * FBTG(eFcc) / (GAMMA * GAMMAc)
        ' ECU is written again here so that the special-concrete branch, which skips the write
        ' inside the standard branch, also fills the slot.
        FBTG(eecu1) = ECU
        FBTG(7) = EC1
        FBTG(8) = n

    End Sub
    '
    Public Function sBetongKlass(ByVal fBtgKlass As Single) As String
        Dim sBTGKL As String = Nothing
        '
        Select Case CInt(fBtgKlass)

            Case 0
                sBTGKL = "Special"

            Case 16
                sBTGKL = "C16/20"

            Case 20
                sBTGKL = "C20/25"

            Case 25
                sBTGKL = "C25/30"

            Case 28
                sBTGKL = "C28/35"

            Case 30
                sBTGKL = "C30/37"

            Case 32
                sBTGKL = "C32/40"

            Case 35
                sBTGKL = "C35/45"

            Case 40
                sBTGKL = "C40/50"

            Case 45
                sBTGKL = "C45/55"

            Case 50
                sBTGKL = "C50/60"

            Case 55
                sBTGKL = "C55/67"

            Case 60
                sBTGKL = "C60/75"

            Case 70
                sBTGKL = "C70/85"

            Case 80
                sBTGKL = "C80/95"

            Case 90
                sBTGKL = "C90/105"

            Case 100
                sBTGKL = "C100/115"

        End Select
        sBetongKlass = sBTGKL
    End Function

    ''' <summary>
    ''' Copies slots 1 to 9, so both arrays need at least ten elements. The local names index slots
    ''' 3, 4 and 5: slot 4, which MTPBTG fills with the design compressive value, is scaled by fu,
    ''' and slot 3 holds the reduced modulus.
    ''' </summary>
    Public Sub FBTGred(ByRef FBTG() As Single, ByRef fu As Single, ByRef FBTGu() As Single)

        Dim FCC As Integer, ECC As Integer, FCT As Integer
        FCC = 3 : ECC = 4 : FCT = 5

        For k As Integer = 1 To 9 : FBTGu(k) = FBTG(k) : Next k
        FBTGu(ECC) = FBTGu(ECC) * fu
        ' Slot 7, which was EC1, is overwritten with a strain derived from the scaled slot 4 and
        ' slot 3. Slot 9 is then computed from this new slot 7 and exponent n in slot 8, so the
        ' two lines must stay in this order.
        FBTGu(7) = 0.6 * FBTGu(ECC) / FBTGu(FCC) 'ECU
        FBTGu(9) = 1.5 * (FBTGu(8) / FBTGu(7) - 1) 'Gammau

    End Sub
    '
    Public Sub MTPARM(ByRef STYR As String, ByRef SFAKT As Single, ByRef MB As String, ByRef ARMBET As String, ByRef FI As Single, ByRef FYK As Single, ByRef ARM() As String, ByRef NFS As Integer, ByRef FS(,) As Single)
        Dim FHPL As Single  'Hallfasthetsspanning
        '1.Indata: STYR,SFAKT,MB,ARMBET,FI,FYK
        '2.Utdata: ARM,NFS,FS

        Dim FYKA As Single     'Armering karakteristisk draghallf
        Dim FYF As Single      'Tabellvarde    Armering konstruktionsdraghallf
        Dim FYS As Single
        Dim ES As Single       'Tabellvarde    Armering E-modul
        Dim EmS As Single
        Dim EUD As Single      'Tojningsgrans
        Dim gammas As Single

        ES = 200000
        Dim FyktNEJ As Boolean
        ' This flag is computed but not read anywhere below.
        FyktNEJ = (CInt(FI * 1000.0) * 10 <> CInt(FI * 10000.0))
        Select Case ARMBET
            Case "K500C-T" : FYKA = 500 : FYF = FYKA : ARM(1) = "K" : ARM(2) = "V" : EUD = 0.1
            Case "K500AB-W" : FYKA = 500 : FYF = FYKA : ARM(1) = "K" : ARM(2) = "V" : EUD = 0.1
            Case "K600B-T" : FYKA = 600 : FYF = FYKA : ARM(1) = "K" : ARM(2) = "V" : EUD = 0.1
            Case "SS260S" : FYKA = 260 : FYF = FYKA : ARM(1) = "K" : ARM(2) = "V" : EUD = 0.1
            Case "B500B" : FYKA = 500 : FYF = FYKA : ARM(1) = "K" : ARM(2) = "V" : EUD = 0.1
            Case "K500" : FYKA = 500 : FYF = FYKA : ARM(1) = "K" : ARM(2) = "V" : EUD = 0.1
            Case "KS600S" : FYKA = 600 : FYF = FYKA : ARM(1) = "K" : ARM(2) = "V" : EUD = 0.1
            Case "NS500" : FYKA = 500 : FYF = FYKA : ARM(1) = "K" : ARM(2) = "V" : EUD = 0.1
            Case "NPS500" : FYKA = 500 : FYF = FYKA : ARM(1) = "K" : ARM(2) = "V" : EUD = 0.1
            Case "KS40" : FYKA = 400 : FYF = FYKA : ARM(1) = "K" : ARM(2) = "V" : EUD = 0.1
            Case "KS40S" : FYKA = 400 : FYF = FYKA : ARM(1) = "K" : ARM(2) = "V" : EUD = 0.1
            Case "S420a" : FYKA = 420 : FYF = FYKA : ARM(1) = "K" : ARM(2) = "V" : EUD = 0.1
            ' An unlisted name takes its yield value from the FYK argument. Every branch gives the
            ' same ARM codes and the same EUD limit.
            Case Else : FYKA = FYK : FYF = FYKA : ARM(1) = "K" : ARM(2) = "V" : EUD = 0.1
        End Select

        ' CInt rounds half to even. Only mode 1 divides steel strengths by 1.15.
        If CInt(SFAKT) = 0 Then
            gammas = 1
        ElseIf CInt(SFAKT) = 1 Then
            gammas = 1.15
        ElseIf CInt(SFAKT) = 2 Then
            gammas = 1
        Else
            gammas = 1
        End If
        FYS = FYKA
        FYKA = FYKA / gammas
        FYF = FYF / gammas
        FYS = FYS / gammas
        EmS = ES / 1.0

        ' FYKA, FYF and FYS are equal at this point, so D, T and B give the same FHPL. Any other
        ' STYR leaves FHPL at 0.
        If STYR = "D" Then
            FHPL = FYKA
        ElseIf STYR = "T" Then
            FHPL = FYF
        ElseIf STYR = "B" Then
            FHPL = FYS
        End If

        ' FS rows are start strain, end strain, slope and stress at segment start. Column 1 is the
        ' elastic branch and column 2 the flat yield plateau up to EUD. For B500B in mode 1: yield
        ' 434.8, yield strain 0.00217.
        NFS = 2 ' Start och slut
        FS(1, 1) = 0
        FS(2, 1) = FHPL / EmS
        FS(3, 1) = EmS
        FS(4, 1) = 0

        FS(1, 2) = FHPL / EmS
        FS(2, 2) = EUD
        FS(3, 2) = 0
        FS(4, 2) = FHPL
    End Sub

    Function fykarm(ByRef STYR As String, ByRef SFAKT As Single, ByRef MB As String, ByRef ARMBET As String, ByRef FI As Single, ByRef FYK As Single) As Single
        Dim NFS As Integer
        Dim FS(4, 2) As Single
        Dim ARM(2) As String

        MTPARM(STYR, SFAKT, MB, ARMBET, FI, FYK, ARM, NFS, FS)
        ' Multiplying by 1.15 undoes the mode-1 steel factor. In other modes the result is 1.15
        ' times the unfactored yield: for B500B in mode 0 it is 575.
        fykarm = FS(4, NFS) * 1.15
    End Function

    Function FSARM(ByRef STYR As String, ByRef SFAKT As Single, ByRef MB As String, ByRef ARMBET As String, ByRef FI As Single, ByRef FYK As Single) As Single
        Dim NFS As Integer
        Dim FS(4, 2) As Single
        Dim ARM(2) As String

        MTPARM(STYR, SFAKT, MB, ARMBET, FI, FYK, ARM, NFS, FS)
        FSARM = FS(4, NFS)
    End Function
    '
    Public Function fstarm(ByRef STYR As String, ByRef SFAKT As Single, ByRef MB As String, ByRef ARMBET As String, ByRef FI As Single, ByRef FYK As Single, ByRef ARM() As String) As Single
        Dim NFS As Integer
        Dim FS(4, 2) As Single

        MTPARM(STYR, SFAKT, MB, ARMBET, FI, FYK, ARM, NFS, FS)
        fstarm = FS(4, NFS)
    End Function

    '
    Public Function Fsv(ByRef SFAKT As Single, ByRef MB As String, ByRef ARMBET As String, ByRef FI As Single, ByRef FYK As Single) As Single
        Dim NFS As Integer
        Dim FS(4, 2) As Single
        Dim ARM(2) As String

        MTPARM("B", SFAKT, MB, ARMBET, FI, FYK, ARM, NFS, FS)
        ' m_fywd stays 999 unless Setfywd stores a value under bridge design, so otherwise the
        ' plateau stress is returned.
        Fsv = Math.Min(FS(4, NFS), m_fywd)

    End Function
    '
    Public Function Fcck(ByRef FBTG() As Single) As Single
        Fcck = FBTG(eFcck)
    End Function
    '
    Public Function fctsprick(ByRef FBTG() As Single) As Single
        fctsprick = FBTG(eFct)
    End Function

    ''' <summary>
    ''' Upper bound for Fsv. It starts at 999 and is changed only by Setfywd.
    ''' </summary>
    Dim m_fywd As Single = 999
    Public Function DeltaFst(ByRef fSpanCykler As Single) As Single
        '1.Indata: fSpanCykler
        '2.Utdata: DeltaFst
        Dim m2 As Single = 0.2 'Lutning fore knick
        Const DeltaFmin = 162.5
        Dim m3 As Single = 0.11111111 'Lutning efter knick

        Dim DeltaFstb As Single
        DeltaFstb = 1000000

        If (fSpanCykler < DeltaFstb) Then
            ' A log-log curve with its knee at 1e6 cycles and 162.5, using slope 0.2 before the
            ' knee and 1/9 after it. For example, 1e5 cycles gives 162.5·10^0.2 ≈ 257.5, which
            ' becomes about 223.9 after the division by 1.15; 1e8 cycles gives about 97.4, which
            ' becomes about 84.7.
            DeltaFst = 10 ^ (Math.Log10(DeltaFmin) + m2 * (Math.Log10(DeltaFstb) - Math.Log10(fSpanCykler)))
        Else
            DeltaFst = 10 ^ (Math.Log10(DeltaFmin) - m3 * (Math.Log10(fSpanCykler) - Math.Log10(DeltaFstb)))
        End If
        ' The 500 cap is applied before dividing by 1.15, so the result never exceeds about 434.8.
        ' Zero cycles make the logarithm negative infinity, which this cap then catches.
        DeltaFst = Math.Min(DeltaFst, 500)
        DeltaFst = DeltaFst / 1.15
    End Function

    '
    Public Function ZetaUtmattning(ByRef fSpanCykler As Single) As Single
        '1.Indata: fSpanCykler
        ZetaUtmattning = 1
    End Function
    '
    Public Function Gammac(ByRef Sfakt As Single) As Single
        Dim fGammac As Single
        ' Any other rounded mode, including 0, returns the Single default of 0.
        If Math.Round(Sfakt) = 1 Then
            fGammac = 1.5
        ElseIf Math.Round(Sfakt) = 2 Then
            fGammac = 1.2
        End If
        Gammac = fGammac

    End Function
    '
    Public Function fu(ByRef ffck As Single, ByRef fSpanCykler As Single, ByRef fKvot As Single) As Single
        ' A negative ratio drops the square-root factor. Example: 1e7 cycles with ratio 0.36 gives
        ' 1 - 7/14 × 0.8 = 0.6. A ratio above 1 takes the square root of a negative number, which
        ' gives NaN. ffck is not used.
        If fKvot < 0 Then
            fu = 1 - Math.Log10(fSpanCykler) / 14
        Else
            fu = 1 - Math.Log10(fSpanCykler) / 14 * Math.Sqrt(1 - fKvot)
        End If
    End Function
    '
    Public Function OMGBAL(ByRef SFAKT As Single, ByRef ECU As Single, ByRef FST As Single) As Single
        '1.Indata:  SFAKT,ECU,FST
        Dim GAMMAs As Single
        ' Modes above 2 leave GAMMAs at 0. ES then becomes infinite and the result is 0.8 whatever
        ' FST is.
        If Math.Round(SFAKT) = 0 Then
            GAMMAs = 1
        ElseIf Math.Round(SFAKT) = 1 Then
            GAMMAs = 1.15
        ElseIf Math.Round(SFAKT) = 2 Then
            GAMMAs = 1
        End If
        Dim ES As Single 'Tabellvarde Armering E-modul
        ES = (200000 / 1) / (1.05 * GAMMAs)
        ' Scaled compression-zone depth at balance, from ECU/(ECU + steel strain). Example in mode
        ' 1: ES ≈ 165631, and FST 434.78 gives a strain of 0.002625, so 0.8·0.0035/0.006125 ≈
        ' 0.457.
        OMGBAL = 0.8 * ECU / (ECU + FST / ES)
    End Function
    '

    Public Sub Tackskickt(ByRef BVTYP As String, ByRef ARMBET As String, ByRef FIH As Single, ByRef FIB As Single, ByRef CKH As Single, ByRef CDMAX As Single, ByRef CM() As Single)
        '           AVTACKNING AV BETONGSKIKT

        Dim ARM(2) As String
        Dim FYK As Single, NFS As Integer, FS(4, 2) As Single
        ' MTPARM runs only to fill ARM. The stress table comes from the local FYK of 0, which
        ' matters for unlisted names only, and is discarded.
        MTPARM("D", 0, "N", ARMBET, FIH, FYK, ARM, NFS, FS)
        ASTECK(BVTYP, ARM, FIH, FIB, CKH, CDMAX, CM)
    End Sub
    Public Sub ASTECK(ByRef BVTYP As String, ByRef ARM() As String, ByRef FIH As Single, ByRef FIB As Single, ByRef CKH As Single, ByRef CDMAX As Single, ByRef CM() As Single)
        'Täckande betongskikt
        CM(1) = FIH + 0.01
        ' For type "B" the FIB diameter is added to CKH. Example: FIH 0.016, CKH 0.03 and FIB 0.01
        ' give max(0.026, 0.04) = 0.04.
        If BVTYP = "B" Then
            CM(1) = Math.Max(CM(1), CKH + FIB)
        Else
            CM(1) = Math.Max(CM(1), CKH)
        End If
        CM(2) = CM(1)

        CM(3) = FIH

        CM(4) = FIH
        ' Slots 3 and 4 take the largest of FIH, CDMAX + 0.005 and 0.02. Example: FIH 0.016 and
        ' CDMAX 0.032 give 0.037. ARM is not read.
        For i As Integer = 3 To 4
            CM(i) = Math.Max(CM(i), Math.Max(CDMAX + 0.005, 0.02))
        Next i
    End Sub 'ASTECK
    '
    Public Sub Betong2dll(ByRef lBtgKlass As Integer, ByRef ffcc As Single, ByRef ffct As Single, ByRef fEck As Single, ByRef fecu As Single)
        ' The slots match the reads in MTPBTG's special branch. lBtgKlass is not stored.
        SPCBTG(2) = ffcc
        SPCBTG(3) = ffct
        SPCBTG(1) = fEck
        SPCBTG(4) = fecu
    End Sub
    '
    Public Sub Tvarsnitt2dll(ByRef lTvrTyp As Integer, ByRef fh As Single, ByRef fbw As Single, ByRef fbfok As Single, ByRef ftfok As Single, ByRef ftsok As Single, ByRef fbfuk As Single, ByRef ftfuk As Single, ByRef ftsuk As Single)
        ' The integer type code is kept as a Single. Balk reads its own argument, not this field.
        TvrTyp = lTvrTyp
        Matt(1) = fh
        Matt(2) = fbw
        Matt(3) = fbfok
        Matt(4) = ftfok
        Matt(5) = ftsok
        Matt(6) = fbfuk
        Matt(7) = ftfuk
        Matt(8) = ftsuk
    End Sub
    '
    Public Sub Armering2dll(ByRef lKant As Integer, ByRef szArmBet As Single, ByRef fDiam As Single)
        ' szArmBet is a Single, so the String slot receives its text form. lKant must be 0 to 5.
        ARMBET(lKant) = szArmBet
        FI(lKant) = fDiam
    End Sub
    '
    Public Sub Param2BBK2dll(ByRef fkt As Single, ByRef fFIeff As Single, ByRef fecs As Single, ByRef fEs As Single, ByRef fep As Single, ByRef fsrmmax As Single, ByRef fZetaOk As Single, ByRef fZetaUk As Single, ByRef fwkmaxOk As Single, ByRef fwkmaxUk As Single)
        kt = fkt
        ZetaOk = fZetaOk
        ZetaUk = fZetaUk
        FIEFF = fFIeff
        ECS = fecs
        ' This sets the module-level ES. Inside MTPARM and OMGBAL, the local variable named ES
        ' hides it.
        ES = fEs
        EP = fep
        SRMMAX = fsrmmax
        WKMAXOK = fwkmaxOk
        WKMAXUK = fwkmaxUk
    End Sub
    '
    Public Sub ArmMgdBBK2dll(ByRef iLager As Integer, ByRef iJilOk As Integer, ByRef iJilUk As Integer)
        ' iLager must be in 0 to 10, the bounds of both arrays.
        JILOK(iLager) = iJilOk
        JILUK(iLager) = iJilUk
    End Sub
    '
    Public Sub MXJIL(ByRef lKant As Integer, ByRef lLager As Integer, ByRef lJarn As Integer, ByRef szComnd As String)
        ' Static, so saved entries persist across calls for the life of the process. Indices run 0
        ' to 2 and 0 to 10. A slot never saved loads 0, and any command other than LOAD or SAVE
        ' does nothing.
        Static JarnTabell(2, 10) As Integer
        If szComnd = "LOAD" Then
            lJarn = JarnTabell(lKant, lLager)
        ElseIf szComnd = "SAVE" Then
            JarnTabell(lKant, lLager) = lJarn
        End If
    End Sub
    '
    Public Function Balk(ByRef TvrTyp As Single) As Boolean

        Select Case TvrTyp
            ' Only codes 7 and 10 give False. Every other code, including those not listed in the
            ' TvrTyp comment, counts as a beam.
            Case 7, 10 'LÅDA,LÅDA_MED_FAS
                Return False
            Case Else
                Return True
        End Select

    End Function

    Public Sub Setfywd(ByRef fywd As Single)
        ' Outside bridge design, the stored limit resets to 999 and the argument is ignored.
        If clsEcNad.BridgeDesign Then
            m_fywd = fywd
        Else
            m_fywd = 999
        End If

    End Sub
    ''' <summary>
    ''' Option flags default to False. Each has a Set routine and an om getter.
    ''' </summary>
    Dim bAl15d As Boolean
    Dim bRotera180 As Boolean
    Dim blbd_lbrqd As Boolean

    Public Sub SetAl15d(b As Boolean)
        bAl15d = b
    End Sub
    '
    Public Function omAl15d() As Boolean
        omAl15d = bAl15d
    End Function
    '
    Public Sub SetRotera180(b As Boolean)
        bRotera180 = b
    End Sub
    '
    Public Function omRotera180() As Boolean
        omRotera180 = bRotera180
    End Function
    '
    Public Sub Setblbd_lbrqd(b As Boolean)
        blbd_lbrqd = b
    End Sub
    '
    Public Function omlbd_lbrqd() As Boolean
        omlbd_lbrqd = blbd_lbrqd
    End Function

End Module
