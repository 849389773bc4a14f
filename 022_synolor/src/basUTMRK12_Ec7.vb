' Writes the input and result report into the document held by basCyraDex.cyraDex. UTMRK12 calls
' UTIND and then UTRES. UTIND echoes the inputs, the soil layers and the raw load cases. UTRES
' prints the combined load cases, a QED-against-RQD table for every case and layer, a check of PXD
' and PYD against the RGLID values for eBrottgrans cases, and layer sums for eSattning cases.
' Hardly anything is computed here: all values are fetched by index through "LOAD" calls to
' basBERMRK12_Ec7, basLSTSAM.LAST and basDEF.RESDEF, so those values must already have been
' stored.
Imports VB = Microsoft.VisualBasic
Module basUTMRK12_Ec7

    ''' <summary>
    ''' Runs the report in a fixed order, inputs first and results second, and only forwards its
    ''' parameters. NLKB must already hold the count of cases that LASTER saved, because UTRES reads
    ''' cases 1 to NLKB back from basLSTSAM.LAST.
    ''' </summary>
    Public Sub UTMRK12(ByRef SKLASS As Integer, ByRef GK As Integer, ByRef MRKLUT As Single, ByRef DMIN As Single, ByRef YDMIN As Single, ByRef YMDMIN As Single, ByRef ZGVY As Single, ByRef LY As Single, ByRef LX As Single, ByRef XPC As Single, ByRef YPC As Single, ByRef ZVK As Single, ByRef ZVM As Single, ByRef K0V As Single, ByRef ZHM As Single, ByRef ZHK As Single, ByRef K0H As Single, ByRef YF As Single, ByRef YMF As Single, ByRef HH As Single, ByRef HM As Single, ByRef HV As Single, ByRef BX As Single, ByRef BY As Single, ByRef HZ As Single, ByRef YC As Single, ByRef fQursp As Single, ByRef fYrd As Single, ByRef fEta As Single, ByRef lAar As Integer, ByRef NLKB As Integer, ByRef NJORD As Integer, ByRef PZC As Single, ByRef PXS As Single, ByRef PZS As Single, ByRef MYS As Single)


        UTIND(SKLASS, GK, MRKLUT, DMIN, YDMIN, YMDMIN, ZGVY, LY, LX, XPC, YPC, ZVK, ZVM, K0V, ZHM, ZHK, K0H, YF, YMF, HH, HM, HV, BX, BY, HZ, YC, NJORD)

        'utres

        UTRES(fQursp, fYrd, fEta, lAar, NLKB, NJORD, PZC, PXS, PZS, MYS)
    End Sub

    ''' <summary>
    ''' Echoes the scalar inputs into cyraDex.Doc, then lists each soil layer and each raw load case
    ''' as they are read back from basBERMRK12_Ec7.
    ''' </summary>
    Public Sub UTIND(ByRef SKLASS As Integer, ByRef GK As Integer, ByRef MRKLUT As Single, ByRef DMIN As Single, ByRef YDMIN As Single, ByRef YMDMIN As Single, ByRef ZGVY As Single, ByRef LY As Single, ByRef LX As Single, ByRef XPC As Single, ByRef YPC As Single, ByRef ZVK As Single, ByRef ZVM As Single, ByRef K0V As Single, ByRef ZHM As Single, ByRef ZHK As Single, ByRef K0H As Single, ByRef YF As Single, ByRef YMF As Single, ByRef HH As Single, ByRef HM As Single, ByRef HV As Single, ByRef BX As Single, ByRef BY As Single, ByRef HZ As Single, ByRef YC As Single, ByRef NJORD As Integer)

        Dim DZ, ECK, YMCK, FIKD, YMFIK As Single
        Dim YMEKG, YMEKD, TUNGOVAN, TUNGUNDER As Single
        Dim Yrgl, Svdik As Single
        Dim IJORD As Integer
        Dim N, LDELA As Integer

        Dim NRES As Integer
        Dim LastId As basLSTSAM.enumLastId
        Dim PXD, PZD, PZC1, MYD1, MYD As Single
        Dim allstr() As String
        allstr = New String(11) {}
        allstr(0) = "Indata........................................................@"

        allstr(1) = "Säkerhetsklass.....................................  -  "
        allstr(2) = "Geoteknisk klass...................................  -  "
        allstr(3) = "Lutning markyta....................................  --.-  grader"

        allstr(4) = "Minsta grundläggningsdjup......................dmin  --.-- m  "
        allstr(5) = "Tunghet ovan grundvattennivån......................  --.- kN/m³" ' 2020-10-24
        allstr(6) = "Tunghet under grundvattennivån.....................  --.- kN/m³" ' 2020-10-24
        allstr(7) = "Grundvattennivå................................zgvy ---.-- m  "
        allstr(8) = "Längd grundplatta................................ly  --.-- m  "
        allstr(9) = "Bredd grundplatta................................lx  --.-- m  "
        allstr(10) = "Lastangreppspunkt från främre plattkant..........yc  --.-- m  "
        allstr(11) = "Lastangreppspunkt från vänster plattkant.........xc  --.-- m "

        ' Everything below is appended to the shared document in call order, so moving a block
        ' also moves it in the printed report.
        With basCyraDex.cyraDex
            .Doc.AddText(allstr(0))
            .Doc.AddRows(1) : .Doc.AddWrite(New String() {"A", "T54", "F4.1"}, New Object() {allstr(3), MRKLUT})

            .Doc.AddWrite(New String() {"A", "T54", "F5.2"}, New Object() {allstr(4), DMIN})
            .Doc.AddWrite(New String() {"A", "T54", "F4.1"}, New Object() {allstr(5), YDMIN})
            ' The second unit weight line is printed only when ZGVY is below zero. At zero or
            ' above, the line is left out.
            If ZGVY < 0 Then
                .Doc.AddWrite(New String() {"A", "T54", "F4.1"}, New Object() {allstr(6), YMDMIN})
            End If
            .Doc.AddWrite(New String() {"A", "T53", "F6.2"}, New Object() {allstr(7), ZGVY})

            ' When PlattstrimlaJN is True, LY here, YPC below and BY in the self-weight block are
            ' left out. LX and XPC are printed in every case.
            If .Construction.PlattstrimlaJN.Value = False Then
                .Doc.AddWrite(New String() {"A", "T54", "F5.2"}, New Object() {allstr(8), LY})
            End If

            .Doc.AddWrite(New String() {"A", "T54", "F5.2"}, New Object() {allstr(9), LX})

            If .Construction.PlattstrimlaJN.Value = False Then
                .Doc.AddWrite(New String() {"A", "T54", "F5.2"}, New Object() {allstr(10), YPC})
            End If

            .Doc.AddWrite(New String() {"A", "T54", "F5.2"}, New Object() {allstr(11), XPC})

            ' egen vikt inmatat

            If .Construction.CalcEgvJordtryckJN.Value Then

                Dim allstr1() As String
                allstr1 = New String(18) {}
                allstr1(0) = "Egenvikt grundplatta och jordtryck av fyllning...............@"
                allstr1(1) = "Höjd markyta anges från uk grundplatta:                       "
                allstr1(2) = "Vänster plattkant...............................zvk  --.- m   "
                allstr1(3) = "Vänster sida pelare.............................zvm  --.- m   "
                allstr1(4) = "Jordtryckskoefficient vänster sida Koa/p...........  --.--   "
                allstr1(5) = "Höger sida pelare...............................zhm  --.- m   "
                allstr1(6) = "Höger plattkant.................................zhk  --.- m   "
                allstr1(7) = "Jordtryckskoefficient höger sida Koa/p.............  --.--   "
                allstr1(8) = "Tunghet för fyllning ovan grundvattennivån.........  --.- kN/m³"
                allstr1(9) = "Tunghet för fyllning under grundvattennivån........  --.- kN/m³"
                allstr1(10) = "Grundplatta:                                                  "
                allstr1(11) = "Tjocklek vänster kant............................hh  --.-- m  "
                allstr1(12) = "Tjocklek mitten..................................hm  --.-- m  "
                allstr1(13) = "Tjocklek höger kant..............................hv  --.-- m  "
                allstr1(14) = "Pelare:                                                  "
                allstr1(15) = "Tjocklek.........................................bx  --.-- m  "
                allstr1(16) = "Bredd............................................by  --.-- m  "
                allstr1(17) = "Höjd ifrån ök grundplatta........................hz  --.-- m  "
                allstr1(18) = "Tunghet för betong.................................  --.- kN/m"

                .Doc.AddRows(2) : .Doc.AddText(allstr1(0))
                .Doc.AddRows(1) : .Doc.AddText(allstr1(1))
                .Doc.AddWrite(New String() {"A", "T54", "F4.1"}, New Object() {allstr1(2), ZVK})


                .Doc.AddRows(1)
                .Doc.AddWrite(New String() {"A", "T54", "F4.1"}, New Object() {allstr1(3), ZVM})
                .Doc.AddWrite(New String() {"A", "T54", "F5.2"}, New Object() {allstr1(4), K0V})
                .Doc.AddWrite(New String() {"A", "T54", "F4.1"}, New Object() {allstr1(5), ZHM})
                .Doc.AddWrite(New String() {"A", "T54", "F4.1"}, New Object() {allstr1(6), ZHK})
                .Doc.AddWrite(New String() {"A", "T54", "F5.2"}, New Object() {allstr1(7), K0H})
                .Doc.AddWrite(New String() {"A", "T54", "F4.1"}, New Object() {allstr1(8), YF})
                ' As with YMDMIN above, YMF is shown only when ZGVY is below zero.
                If ZGVY < 0 Then
                    .Doc.AddWrite(New String() {"A", "T54", "F4.1"}, New Object() {allstr1(9), YMF})
                End If


                .Doc.AddRows(1) : .Doc.AddText(allstr1(10))
                .Doc.AddWrite(New String() {"A", "T54", "F5.2"}, New Object() {allstr1(11), HH})
                .Doc.AddWrite(New String() {"A", "T54", "F5.2"}, New Object() {allstr1(12), HM})
                .Doc.AddWrite(New String() {"A", "T54", "F5.2"}, New Object() {allstr1(13), HV})

                .Doc.AddRows(1) : .Doc.AddText(allstr1(14))
                .Doc.AddWrite(New String() {"A", "T54", "F5.2"}, New Object() {allstr1(15), BX})
                If .Construction.PlattstrimlaJN.Value = False Then
                    .Doc.AddWrite(New String() {"A", "T54", "F5.2"}, New Object() {allstr1(16), BY})
                End If


                .Doc.AddWrite(New String() {"A", "T54", "F5.2"}, New Object() {allstr1(17), HZ})
                .Doc.AddWrite(New String() {"A", "T54", "F4.1"}, New Object() {allstr1(18), YC})


            End If

            Dim allstr2() As String
            allstr2 = New String(2) {}
            allstr2(0) = "Glidning.....................................................@"
            allstr2(1) = "Maximal skjuvhållfasthet........................... ----.- *Svd"
            allstr2(2) = "Partialkoefficient..............................Yrd ----."

            If .Construction.CalcEgvJordtryckJN.Value Then


                ' Fills Yrgl and Svdik from values stored in basBERMRK12_Ec7. They are read only
                ' inside this condition.
                basBERMRK12_Ec7.FGlidning(Yrgl, Svdik, "LOAD")

                .Doc.AddRows(2) : .Doc.AddText(allstr2(0))
                .Doc.AddWrite(New String() {"A", "T53", "F6.1"}, New Object() {allstr2(1), Svdik})
                .Doc.AddRows(1)
                .Doc.AddWrite(New String() {"A", "T53", "F7.2"}, New Object() {allstr2(2), Yrgl})
            End If


            Dim allstr3() As String
            allstr3 = New String(2) {}
            allstr3(0) = "Jord under grundplattan.......................................@"
            allstr3(1) = "Jord   dz    ck    Ymc   fik    Ymfi    Ek    YmE  Tunghet kN/m³...."
            allstr3(2) = " nr    m     kPa        grader          kPa        över gw  under gw"

            N = 0
            ' Each BeginTable in this module is paired with exactly one EndTable after its rows.
            .Doc.BeginTable(5)

            ' Writes one row per soil layer from 1 to NJORD. When NJORD is below 1 the body never
            ' runs, so not even the heading is written.
            For IJORD = 1 To NJORD

                ' The heading lines are written only when PrintHeading(1) returns True, so the
                ' document object decides on which rows they appear.
                If .Doc.PrintHeading(1) Then
                    .Doc.AddRows(2) : .Doc.AddText(allstr3(0))
                    .Doc.AddRows(1) : .Doc.AddText(allstr3(1))
                    .Doc.AddText(allstr3(2))
                End If

                ' FJORD with "LOAD" returns the stored values for layer IJORD through its ByRef
                ' arguments. The ten printed values follow the order of the heading columns.
                basBERMRK12_Ec7.FJORD(IJORD, DZ, ECK, YMCK, FIKD, YMFIK, YMEKG, YMEKD, TUNGOVAN, TUNGUNDER, "LOAD")

                .Doc.AddWrite(New String() {"I3", "F7.1", "F7.2", "F6.2", "F7.1", "F6.2", "F8.1", "F6.2", "F8.2", "F10.2"}, New Object() {IJORD, DZ, ECK, YMCK, FIKD, YMFIK, YMEKG, YMEKD, TUNGOVAN, TUNGUNDER})
            Next

            .Doc.EndTable()

            Dim allstr4() As String
            allstr4 = New String(2) {}
            allstr4(0) = "Laster uk grundplatta.........................................@"
            allstr4(1) = "Last..................     PEdx     PEdy     PEdz     MEdx     MEdy"
            allstr4(2) = "nr beskrivning              kN       kN       kN      kNm      kNm"
            N = 0
            LDELA = 0

            .Doc.BeginTable(5)

            ' Walks the raw cases from FLAST starting at 1 until NRES comes back as 0. This is the
            ' same stopping rule LASTER uses, and LDELA matches the index under which LASTER saved
            ' the combined case.
            Do


                LDELA = LDELA + 1
                ' Arguments are positional: PZD receives the value LASTER calls SPYD, and PZC1
                ' receives the one it calls SPZD. These rows therefore show the loads before
                ' LASTER adds PXS, PZC + PZS and MYS.
                basBERMRK12_Ec7.FLAST(LDELA, NRES, LastId, PXD, PZD, PZC1, MYD1, MYD, "LOAD")
                If NRES = 0 Then
                    Exit Do
                End If

                If .Doc.PrintHeading(1) Then
                    .Doc.AddRows(2) : .Doc.AddText(allstr4(0))
                    .Doc.AddRows(1) : .Doc.AddText(allstr4(1))
                    .Doc.AddText(allstr4(2))
                End If

                .Doc.AddWrite(New String() {"I2", "2X", "A", "T23", "F9.1", "F9.1", "F9.1", "F9.1", "F9.1"}, New Object() {LDELA, LastIdDesc(LastId), PXD, PZD, PZC1, MYD1, MYD})

            Loop

            .Doc.EndTable()

        End With
    End Sub

    ''' <summary>
    ''' Prints the forwarded values, then reads saved cases 1 to NLKB back through basLSTSAM.LAST
    ''' once for each table. These are combined with per-case results stored in basBERMRK12_Ec7 and
    ''' basDEF.
    ''' </summary>
    Public Sub UTRES(ByRef fQursp As Single, ByRef fYrd As Single, ByRef fEta As Single, ByRef lAar As Integer, ByRef NLKB As Integer, ByRef NJORD As Integer, ByRef PZC As Single, ByRef PXS As Single, ByRef PZS As Single, ByRef MYS As Single)

        Dim NSKR, NJ, NLK, N As Integer
        Dim LastId As enumLastId
        Dim PXD, PYD, PZC1, MYD1, MYD As Single
        Dim T2 As String
        Dim SattningJN As Boolean


        Dim allstr() As String
        allstr = New String(4) {}
        allstr(0) = "Egenvikt betong och jordtryck av fyllning..................@"
        allstr(1) = "Egenvikt grundplatta & pelare.................PEdz -----.- kN"
        allstr(2) = "Resulterande jordtryck i x-riktningen.........PEdx -----.- kN"
        allstr(3) = "Resulterande jordtryck i z-riktningen.........PEdz -----.- kN"
        allstr(4) = "Resulterande moment av jordtryck..............MEdy -----.- kNm"

        ' These four are the amounts LASTER added to every case. Printing them lets a reader trace
        ' the combined rows below back to the raw rows printed by UTIND.
        With basCyraDex.cyraDex
            .Doc.AddRows(2) : .Doc.AddText(allstr(0))
            .Doc.AddRows(1) : .Doc.AddWrite(New String() {"A", "T52", "F7.1"}, New Object() {allstr(1), PZC})
            .Doc.AddWrite(New String() {"A", "T52", "F7.1"}, New Object() {allstr(2), PXS})
            .Doc.AddWrite(New String() {"A", "T52", "F7.1"}, New Object() {allstr(3), PZS})
            .Doc.AddWrite(New String() {"A", "T52", "F7.1"}, New Object() {allstr(4), MYS})
        End With

        Dim allstr0() As String
        allstr0 = New String(2) {}
        allstr0(0) = "Dimensionerande lasteffekt uk grundplatta.................@"
        allstr0(1) = "Last..................     PEdx     PEdy     PEdz     MEdx     MEdy"
        allstr0(2) = "nr beskrivning              kN       kN       kN      kNm      kNm"

        N = 0
        ' SattningJN starts as False and becomes True as soon as any saved case is eSattning. It
        ' then gates the whole settlement section.
        SattningJN = False

        With basCyraDex.cyraDex
            .Doc.BeginTable(5)

            For NLK = 1 To NLKB
                If .Doc.PrintHeading(1) Then
                    .Doc.AddRows(2) : .Doc.AddText(allstr0(0))
                    .Doc.AddRows(1) : .Doc.AddText(allstr0(1))
                    .Doc.AddText(allstr0(2))
                End If

                ' Reloads case NLK in full on each pass, so no values carry over from the previous
                ' case.
                basLSTSAM.LAST(NLK, LastId, PXD, PYD, PZC1, MYD1, MYD, "LOAD")
                ' The Or keeps an earlier True, so one eSattning case anywhere in 1 to NLKB is
                ' enough.
                SattningJN = (LastId = basLSTSAM.enumLastId.eSattning) Or SattningJN

                .Doc.AddWrite(New String() {"I2", "2X", "A", "T23", "F9.1", "F9.1", "F9.1", "F9.1", "F9.1"}, New Object() {NLK, LastIdDesc(LastId), PXD, PYD, PZC1, MYD1, MYD})
            Next
            .Doc.EndTable()
        End With

        Dim allstr1() As String
        allstr1 = New String(2) {}
        allstr1(0) = "Resultat allmänna bärighetsformeln..........................@"
        allstr1(1) = "Lst Jord  Lef    Bef     Rqnc    Rqnq Rqngamma   Rqd     qEd"
        allstr1(2) = "     nr    m      m      kPa     kPa     kPa     kPa     kP"

        Dim LEFD, BEFD, QED, CFAK1, CFAK2, CFAK3, QFAK1, QFAK2, QFAK3, GFAK1, GFAK2, GFAK3, RQD As Single

        N = 0

        With basCyraDex.cyraDex
            .Doc.BeginTable(5)

            For NLK = 1 To NLKB
                If .Doc.PrintHeading(1) Then
                    .Doc.AddRows(2) : .Doc.AddText(allstr1(0))
                    .Doc.AddRows(1) : .Doc.AddText(allstr1(1))
                    .Doc.AddText(allstr1(2))
                End If

                ' Each load case gets one row per soil layer, giving NLKB × NJORD rows in total.
                ' The heading check is made once per load case, not once per row.
                For NJ = 1 To NJORD

                    basBERMRK12_Ec7.RBEKV(NLK, NJ, LEFD, BEFD, QED, CFAK1, CFAK2, CFAK3, QFAK1, QFAK2, QFAK3, GFAK1, GFAK2, GFAK3, RQD, "LOAD")

                    ' A "*" marks rows where QED exceeds RQD. Equal values are not flagged.
                    If QED > RQD Then
                        T2 = "*"
                    Else
                        T2 = " "
                    End If

                    ' The three middle columns are products of the stored factors. For example,
                    ' GFAK1 = 18, BEFD = 2 and GFAK2 = GFAK3 = 1 give 0.5 × 18 × 2 × 1 × 1 =
                    ' 18.00.
                    .Doc.AddWrite(New String() {"I2", "I5", "F7.2", "F7.2", "F8.2", "F8.2", "F8.2", "F8.2", "F8.2", "1X", "A"}, New Object() {NLK, NJ, LEFD, BEFD, CFAK1 * CFAK2 * CFAK3, QFAK1 * QFAK2 * QFAK3, 0.5 * GFAK1 * BEFD * GFAK2 * GFAK3, RQD, QED, T2})
                Next
            Next
            .Doc.EndTable()


            Dim allstr2() As String
            allstr2 = New String(2) {}
            allstr2(0) = "Kontroll av glidning.....................................@"
            allstr2(1) = " Last   PEdx   PRdx     PEdy    PRdy"
            allstr2(2) = "  nr     kN     kN       kN      kN"

            Dim PXD1, PYD1 As Single

            N = 0
            .Doc.BeginTable(10)
            For NLK = 1 To NLKB



                basLSTSAM.LAST(NLK, LastId, PXD, PYD, PZC1, MYD1, MYD, "LOAD")

                ' Only eBrottgrans cases enter this table. The heading sits inside the test, so a
                ' run with no such cases writes an empty table.
                If LastId = basLSTSAM.enumLastId.eBrottgrans Then

                    If .Doc.PrintHeading(1) Then
                        .Doc.AddRows(2) : .Doc.AddText(allstr2(0))
                        .Doc.AddRows(1) : .Doc.AddText(allstr2(1))
                        .Doc.AddText(allstr2(2))
                    End If

                    basBERMRK12_Ec7.RGLID(NLK, PXD, PXD1, PYD, PYD1, "LOAD")
                    ' Flags the case when either absolute load exceeds its matching absolute value
                    ' from RGLID. For example, PXD = −40 and PXD1 = 35 give 40 > 35, so the row
                    ' gets "*".
                    If Math.Abs(PXD) > Math.Abs(PXD1) Or Math.Abs(PYD) > Math.Abs(PYD1) Then
                        T2 = "*"
                    Else
                        T2 = " "
                    End If
                    .Doc.AddWrite(New String() {"I4", "F8.1", "F8.1", "F8.1", "F8.1", "2X", "A"}, New Object() {NLK, PXD, PXD1, PYD, PYD1, T2})
                End If

            Next

            .Doc.EndTable()


            Dim allstr3() As String

            allstr3 = New String(5) {}
            allstr3(0) = "Sättningsberäkning.......................................@"
            allstr3(1) = "Ursprungligt grundtryck på grundläggningsnivån.....  ---.-- kPa"
            allstr3(2) = "Partialkoefficient beräkningsmetod..........GammaRd  --.-- "
            allstr3(3) = "Faktor för provningsmetod.......................eta  --.-- "
            allstr3(4) = " Last  Skikt    dz    Ek    Ed   dSigma     sik     sid "
            allstr3(5) = "  nr    nr      m    MPa   MPa     kPa      mm      mm "

            ' The table is opened whether or not SattningJN is set, so BeginTable and EndTable
            ' stay paired.
            .Doc.BeginTable(5)

            If SattningJN Then

                .Doc.AddRows(2) : .Doc.AddText(allstr3(0))
                .Doc.AddRows(1) : .Doc.AddWrite(New String() {"A", "T54", "F6.2"}, New Object() {allstr3(1), fQursp})

                .Doc.AddRows(1) : .Doc.AddWrite(New String() {"A", "T54", "F5.2"}, New Object() {allstr3(2), fYrd})
                .Doc.AddWrite(New String() {"A", "T54", "F5.2"}, New Object() {allstr3(3), fEta})

                N = 0

                For NLK = 1 To NLKB

                    basLSTSAM.LAST(NLK, LastId, PXD, PYD, PZC1, MYD1, MYD, "LOAD")

                    ' Each eSattning case runs its own layer loop, and the totals are reset to
                    ' zero just below, so the sums never mix cases.
                    If LastId = basLSTSAM.enumLastId.eSattning Then

                        Dim TsigB, TsidB, TsidsB As Single

                        Dim P, DzT, ET, YM, BEFD2, SIGF, SID, SIS As Single

                        NSKR = 0
                        TsigB = 0.0! : TsidB = 0.0! : TsidsB = 0.0!

120:                    NSKR = NSKR + 1

                        ' FSATT returns P and DzT for layer NSKR. The GoTo loop moves to the next
                        ' layer until P rounds to zero thousandths.
                        basBERMRK12_Ec7.FSATT(NSKR, NJ, P, DzT, "LOAD")


                        ' Math.Round(P × 1000) is 0 for P = 0.0004 (0.4 rounds to 0) but 2 for P =
                        ' 0.002. So the first layer with |P| at most 0.0005 ends the loop and
                        ' jumps to the totals.
                        If Math.Round(P * 1000.0) = 0 Then
                            GoTo 130
                        End If

                        If .Doc.PrintHeading(1) Then
                            .Doc.AddRows(1) : .Doc.AddText(allstr3(4))
                            .Doc.AddText(allstr3(5))
                        End If

                        ' RESDEF with "LOAD" fetches the values stored for this case and layer.
                        ' SID and SIS are then scaled by 1000, so both the printed values and the
                        ' totals use the scaled figures.
                        basDEF.RESDEF(NLK, NSKR, BEFD2, SIGF, YM, ET, SID, SIS, "LOAD")

                        SID = SID * 1000.0
                        SIS = SIS * 1000.0


                        ' SIS is printed before SID, matching the sik and sid heading columns. The
                        ' totals row keeps the same order.
                        .Doc.AddWrite(New String() {"I4", "I6", "F9.2", "F6.2", "F6.2", "F9.2", "F8.1", "F8.1"}, New Object() {NLK, NSKR, P, YM, ET, SIGF, SIS, SID})



                        TsigB = TsigB + SIGF
                        TsidB = TsidB + SID
                        TsidsB = TsidsB + SIS

                        GoTo 120

130:
                        ' The totals row is written whenever the layer loop ends. If the very
                        ' first layer ends it, all three sums print as 0.0.
                        .Doc.AddWrite(New String() {"A", "T33", "F8.1", "F8.1", "F8.1"}, New Object() {"SummaSi", TsigB, TsidsB, TsidB})

                        ' Only TsidB receives both factors. For example, a sum of 10.0 with fEta =
                        ' 1.2 and fYrd = 1.5 gives TsidB = 18.0 but TsidsB = 12.0.
                        TsidB = TsidB * fEta * fYrd
                        TsidsB = TsidsB * fEta
                        .Doc.AddWrite(New String() {"A", "T41", "F8.1", "F8.1"}, New Object() {"SummaSi*eta*GammaRd", TsidsB, TsidB})
                        .Doc.AddRows(1)
                    End If

                Next NLK

            End If
            .Doc.EndTable()

        End With
    End Sub

    ''' <summary>
    ''' Maps a case kind to its report label. Case Else covers eSattning and also any integer
    ''' outside the three members, which gets the same label.
    ''' </summary>
    Public Function LastIdDesc(ByVal LastId As enumLastId) As String
        Select Case LastId
            Case enumLastId.eBrottgrans
                LastIdDesc = "Brottstadie"
            Case enumLastId.eBruksgrans
                LastIdDesc = "Bruksstadie"
            Case Else
                LastIdDesc = "Sättning"
        End Select
    End Function


End Module
