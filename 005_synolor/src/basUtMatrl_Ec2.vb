''' <summary>
''' Writes the material-parameter section of a report into cyraDex.Doc, taking English or Swedish
''' texts from clsfrm.CurrentLanguage. UTMTR is a wrapper that calls UtMaterial for entries 1..ANTAL
''' with the cover table switched on. UtMaterial writes these parts in order: the design-standard
''' heading chosen by clsEcNad.Nad, the load-situation heading chosen by SFAKT, and the concrete row
''' via UTMTR2. It then writes one row per reinforcement entry, with strengths from MTPARM, and
''' optionally a cover table built from ASTECK results. Edge labels come from the module arrays
''' ID_en and ID_sv; SetKantId can overwrite them, which changes the output of every later GetKantId
''' call.
''' </summary>
Module basUtMatrl_Ec2

    ''' <summary>
    ''' Edge labels indexed by entry number: 1 top, 2 bottom, 3 stirrups, with index 0 a blank so
    ''' the array matches the 1-based entry indices used by UtMaterial.
    ''' </summary>
    Private ID_en() As String = {" ", "Top", "Bot", "Stirru"}
    ''' <summary>
    ''' Swedish labels with the same index layout; both arrays live for the whole module, so changes
    ''' made by SetKantId persist across reports.
    ''' </summary>
    Private ID_sv() As String = {" ", "ök", "uk", "byglar"}


'******************************************************************************************************
'*  UTMTR                                                                                             *
'*  Utskrift av materialparameterar.
'******************************************************************************************************
    Public Sub UTMTR(ByRef SFAKT As Single, ByRef MB As String, ByRef BVTYP As String, _
                     ByRef CKHOK As Single, ByRef CKHUK As Single, ByRef CDMAX As Single, _
                     ByRef FBTG() As Single, ByRef ANTAL As Integer, ByRef ARMBET() As String, _
                     ByRef FYK() As Single, ByRef FI() As Single, ByRef RADRET As Integer)

        ' Passing 1 as the first entry and True for the cover table prints every entry from 1 to
        ' ANTAL, followed by the top and bottom cover rows.
        UtMaterial(SFAKT, MB, BVTYP, CKHOK, CKHUK, CDMAX, FBTG, 1, ANTAL, ARMBET, FYK, FI, True, RADRET)

    End Sub
    '******************************************************************************************************
    '*  UtMaterial                                                                                             *
    '*  Utskrift av materialparameterar.
    '******************************************************************************************************
    Public Sub UtMaterial(ByRef SFAKT As Single, ByRef MB As String, ByRef BVTYP As String, ByRef CKHOK As Single, ByRef CKHUK As Single, ByRef CDMAX As Single, ByRef FBTG() As Single, ByRef lFranArmBet As Integer, ByRef lTillArmBet As Integer, ByRef ARMBET() As String, ByRef FYK() As Single, ByRef FI() As Single, ByRef bMedTackSkikt As Boolean, ByRef RADRET As Integer)

        Dim NMaterl As Integer
        ' Filled by MTPARM; after each call only row 4 of column NMaterl is read.
        Dim MtArmering(4, 2) As Single
        ' Element 1 holds the "D" result and element 2 the "T" result for the current entry;
        ' element 0 is not used.
        Dim FssArm(2) As Single
        ' Receive the ASTECK results for the top (As_det) and bottom (CS_det) edges; elements 1, 3
        ' and 4 are printed in the cover table.
        Dim As_det(4), CS_det(4) As Single
        Dim BET_UK(2) As String
        Dim BET_OK As String = Nothing
        ' One heading per design standard: index 0 for the standard case, 1 for the Swedish cases
        ' and 2 for the Norwegian case, picked below from clsEcNad.Nad.
        Dim mUtMatrl1() As String = {"EN 1992-1    Design of concrete structures..@", "SS-EN 1992-1 Design of concrete structures..@", "NS-EN 1992-1 Design of concrete structures..@"}
        ' Rows 0 to 2 are the load-situation headings picked by SFAKT; rows 3 and 4 are the
        ' reinforcement header and its units; rows 5 and 6 are the cover headers.
        Dim mUtMatrl2() As String = {"Material properties SLS .....................................@", _
                                     "Material properties ULS Persistant & transient situations....@", _
                                     "Material properties ULS Accidental...........................@", _
                                     "Reinforcement.....               fi         fst        fsc    @", _
                                     "                      -          mm         MPa        MPa     ", _
                                     "Cover of reinforcement [mm]...................................@", _
                                     "Top/Bottom........    c         c1        cs        co        "}

        Dim mUtMatrl1Se() As String = {"EN 1992-1    Dimensionering av betongkonstruktioner..@", "SS-EN 1992-1 Dimensionering av betongkonstruktioner..@", "NS-EN 1992-1 Dimensionering av betongkonstruktioner..@"}
        ' Must stay index-aligned with mUtMatrl2, because the same indices are used whichever
        ' language is active.
        Dim mUtMatrl2Se() As String = {"Materialparametrar bruksstadie...............................@", _
                                         "Materialparametrar brottstadie...............................@", _
                                         "Materialparametrar olycklast.................................@", _
                                         "Armering .........  Beteckning   fi         fst        fsc    @", _
                                         "                      -          mm         MPa        MPa     ", _
                                         "Täckskikt ( mått i mm ) ......................................@", _
                                         "Kant..............    c         c1        cs        co        "}


        Dim MUTMATR() As String
        Dim mUtMatrl() As String
        ' Any language other than En falls back to the Swedish texts.
        If (clsfrm.CurrentLanguage = enumLanguage.En) Then
            MUTMATR = mUtMatrl1
        Else
            MUTMATR = mUtMatrl1Se
        End If

        If (clsfrm.CurrentLanguage = enumLanguage.En) Then
            mUtMatrl = mUtMatrl2
        Else
            mUtMatrl = mUtMatrl2Se
        End If


        cyraDex.Doc.AddRows(2)

        ' If Nad matches none of these cases, no standard heading is written and the output goes
        ' straight on.
        Select Case clsEcNad.Nad
            Case enumEcNad.eStd
                cyraDex.Doc.AddText(MUTMATR(0))
            Case enumEcNad.eSweden_EKS10, enumEcNad.eSweden_EKS11
                cyraDex.Doc.AddText(MUTMATR(1))
            Case enumEcNad.eNorway
                cyraDex.Doc.AddText(MUTMATR(2))
        End Select

        cyraDex.Doc.AddRows(1)
        ' SFAKT is rounded by CInt with banker's rounding. A value of 0 selects SLS, 1 selects the
        ' persistent/transient ULS heading, and anything else selects the accidental heading. For
        ' example, 0.5 rounds to 0 (SLS) and 1.5 rounds to 2 (accidental).
        If CInt(SFAKT) = 0 Then
            cyraDex.Doc.AddText(mUtMatrl(0))
        ElseIf CInt(SFAKT) = 1 Then
            cyraDex.Doc.AddText(mUtMatrl(1))
        Else
            cyraDex.Doc.AddText(mUtMatrl(2))
        End If
        Call UTMTR2(FBTG, RADRET)


        'Betongpar..
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText(mUtMatrl(3))
        cyraDex.Doc.AddText(mUtMatrl(4))

        ' ARMBET, FI and FYK share index i, so each must have at least lTillArmBet + 1 elements;
        ' entry 3 is printed as the stirrup row.
        For i As Integer = lFranArmBet To lTillArmBet
            ' The "D" result must be copied into FssArm(1) before the "T" call below overwrites
            ' MtArmering and NMaterl.
            Call MTPARM("D", SFAKT, MB, ARMBET(i), FI(i), FYK(i), BET_UK, NMaterl, MtArmering)
            ' Cover data is computed only for entries 1 and 2, and both calls pass FI(3) as well.
            ' FI(3) must therefore be set even when the loop stops at 2.
            If i = 1 Then
                Call ASTECK(BVTYP, BET_UK, FI(1), FI(3), CKHOK, CDMAX, As_det)
            ElseIf i = 2 Then
                Call ASTECK(BVTYP, BET_UK, FI(2), FI(3), CKHUK, CDMAX, CS_det)
            End If
            FssArm(1) = MtArmering(4, NMaterl)

            Call MTPARM("T", SFAKT, MB, ARMBET(i), FI(i), FYK(i), BET_UK, NMaterl, MtArmering)
            FssArm(2) = MtArmering(4, NMaterl)         'steg 4 m,ee
            ' The stirrup row prints one value from Fsv instead of the two MTPARM strengths;
            ' FssArm is still computed for it but not printed.
            If i = 3 Then
                ' FI is held in metres and multiplied by 1000 to print millimetres, so 0.016
                ' prints as 16.0.
                cyraDex.Doc.AddWrite(New String() {"A", "T20", "A", "T27", "F11.1", "F11.1", "F11.1"}, New Object() {GetKantId(i), ARMBET(i), FI(i) * 1000.0F, Fsv(SFAKT, MB, ARMBET(i), FI(i), FYK(i))})
            Else
                cyraDex.Doc.AddWrite(New String() {"A", "T20", "A", "T27", "F11.1", "F11.1", "F11.1"}, New Object() {GetKantId(i), ARMBET(i), FI(i) * 1000.0F, FssArm(1), FssArm(2)})
            End If
        Next

        ' UTMTR always passes True, so callers going through it always get the cover table.
        If bMedTackSkikt Then
            cyraDex.Doc.AddRows(2)
            cyraDex.Doc.AddText(mUtMatrl(5))
            cyraDex.Doc.AddRows(1)
            cyraDex.Doc.AddText(mUtMatrl(6))

            ' The top row is printed only when the loop started at 1, since As_det is filled only
            ' for entry 1. Metres become whole millimetres, so 0.035 prints as 35.
            If lFranArmBet = 1 Then
                cyraDex.Doc.AddWrite(New String() {"A", "T15", "I10", "I10", "I10", "I10"},
                             New Object() {GetKantId(1), CInt(CKHOK * 1000.0F), CInt(As_det(1) * 1000.0F),
                                        CInt(As_det(3) * 1000.0F), CInt(As_det(4) * 1000.0F)})
            End If

            ' The bottom row needs entry 2 to have been processed and a bottom cover that rounds
            ' to at least 1 mm. For example, CKHUK = 0.0004 gives CInt(0.4) = 0, so the row is
            ' omitted.
            If lTillArmBet >= 2 And CInt(CKHUK * 1000.0) > 0 Then
                cyraDex.Doc.AddWrite(New String() {"A", "T15", "I10", "I10", "I10", "I10"},
                      New Object() {GetKantId(2), CInt(CKHUK * 1000.0F),
                              CInt(CS_det(1) * 1000.0F), CInt(CS_det(3) * 1000.0F), CInt(CS_det(4) * 1000.0F)})
            End If

        End If

    End Sub

    '******************************************************************************************************
    Public Sub UTMTR2(ByRef FBTG() As Single, ByRef RADRET As Integer)
        '******************************************************************************************************
        Dim MUTMATR() As String

        Dim mUtMatrl1() As String = {"Concrete..........  fcc          fct        Ec          ecu   @", _
                                     "                    MPa          MPa        GPa          ‰   "}

        Dim mUtMatrl1Se() As String = {"Betong ...........  fcc          fct        Ec          ecu   @", _
                                       "                    MPa          MPa        GPa          ‰   "}

        Dim szBetongKlass As String

        If clsfrm.CurrentLanguage = enumLanguage.En Then
            MUTMATR = mUtMatrl1
        Else
            MUTMATR = mUtMatrl1Se
        End If

        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText(MUTMATR(0))
        cyraDex.Doc.AddText(MUTMATR(1))

        ' The class label is derived from the numeric value in FBTG(2).
        szBetongKlass = sBetongKlass(FBTG(2))
        ' FBTG(4) and FBTG(5) are printed as stored, in MPa. FBTG(3) is divided by 1000 to print
        ' GPa (33000 prints as 33.0), and FBTG(6) is multiplied by 1000 to print per mille (0.0035
        ' prints as 3.50).
        cyraDex.Doc.AddWrite(New String() {"A", "T14", "F12.1", "F12.2", "F12.1", "F12.2"},
                          New Object() {szBetongKlass,
                                            FBTG(4), FBTG(5), FBTG(3) / 1000.0F,
                                            FBTG(6) * 1000.0F})

    End Sub
    '******************************************************************************************************
    Public Sub UtMatrlSLS(ByRef FBTG() As Single, ByRef RADRET As Integer)
        '******************************************************************************************************
        '
        Dim MUTMATR() As String
        ' A standalone SLS block; unlike UtMaterial, it writes its own heading and concrete row
        ' without going through UTMTR2.
        Dim mUtMatrl1() As String = {"Material properties SLS .....................................@", _
                                        "Concrete..........  fctm       fctk0,05     Ecm  @", _
                                        "                    MPa          MPa        GPa "}
        Dim mUtMatrl1Se() As String = {"Materialparametrar bruksstadie...............................@", _
                                        "Betong ...........  fctm       fctk0,05     Ecm @", _
                                        "                    MPa          MPa        GPa"}
        Dim szBetongKlass As String

        If (clsfrm.CurrentLanguage = enumLanguage.En) Then
            MUTMATR = mUtMatrl1
        Else
            MUTMATR = mUtMatrl1Se
        End If


        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(MUTMATR(0))
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText(MUTMATR(1))
        cyraDex.Doc.AddText(MUTMATR(2))

        szBetongKlass = sBetongKlass(FBTG(2))
        ' FBTG(5) fills the fctm column here, as it fills fct in UTMTR2. FBTG(9) gives fctk0,05,
        ' and FBTG(3)/1000 gives Ecm in GPa.
        cyraDex.Doc.AddWrite(New String() {"A", "T14", "F12.1", "F12.2", "F12.1", "F12.2"},
                          New Object() {szBetongKlass,
                                            FBTG(5), FBTG(9), FBTG(3) / 1000.0F})

    End Sub

    ''' <summary>
    ''' Returns the class label through the ByRef szBuf instead of as a return value.
    ''' </summary>
    Public Sub BtgKlassFormat(ByRef lBtgKlass As Integer, ByRef szBuf As String)

        szBuf = sBetongKlass(lBtgKlass)


    End Sub

    ''' <summary>
    ''' Valid iRad values are 0 to 3; the label reflects any SetKantId change made for the current
    ''' language.
    ''' </summary>
    Public Function GetKantId(ByVal iRad As Integer) As String

        Dim ID() As String
        If (clsfrm.CurrentLanguage = enumLanguage.En) Then
            ID = ID_en
        Else
            ID = ID_sv
        End If

        GetKantId = ID(iRad)


    End Function
    ''' <summary>
    ''' Only the array for the active language is changed, so a label set while English is active
    ''' does not appear in Swedish output.
    ''' </summary>
    Public Sub SetKantId(ByRef iRad As Integer, ByRef sz As String)
        If (clsfrm.CurrentLanguage = enumLanguage.En) Then
            ID_en(iRad) = sz
        Else
            ID_sv(iRad) = sz
        End If
    End Sub

End Module
