' Calculates and presents combined pile forces for a piled foundation, on top of the clsEc701
' calculation. BeraknaPalKrafter first sets up unit-load section forces and runs the base
' calculation. It then makes four passes over every pile group, combining load cases into
' pResultatTab and refining bearing friction and second-order terms. It ends by calling
' AllaPalkrafter in max/min mode, which records each pile's governing force type in pMaxKraft and
' pMinKraft. The export modes of AllaPalkrafter and the combined-force reports read those tables,
' so they rely on BeraknaPalKrafter having run; mCalculated marks that state and
' LasteffektModifierad clears it.
Option Explicit On
Public Class clsEc702
    Inherits clsEc701
    ''' <summary>
    ''' One result table per pile, indexed by pile number. Setting Snittkraftstyp and LastNr acts as
    ''' a cursor that selects which factor, Pz and text the other members return. It is allocated
    ''' one slot larger than the pile count, but only slots 0 to Count-1 are filled.
    ''' </summary>
    Private pResultatTab() As clsResultatTab

    ''' <summary>
    ''' For each pile, the force type whose combination gave that pile its highest (pMaxKraft) or
    ''' lowest (pMinKraft) force. The max/min mode of AllaPalkrafter writes them, and the file and
    ''' clipboard modes use them to choose rows.
    ''' </summary>
    Private pMaxKraft() As enumSnittkraftTyp
    Private pMinKraft() As enumSnittkraftTyp

    Public Lasteffekt As New clsLasteffekt
    Public LoadType As New clsLoadType
    ''' <summary>
    ''' Target path handed to the buffer when combined forces are exported as semicolon-separated
    ''' rows; it starts as Nothing.
    ''' </summary>
    Private m_filePath As String = Nothing

    Public Sub New()
    End Sub

    ' *****************************************************
    ' Initialisering av referenser i applikationsdata klasser
    ' Måste innehålla alla klasser som är en medlem i denna applikations
    ' applikationsdata klass.
    '
    Public Overrides Sub Initialize()
        ' The base class is initialised before the default load combination input is set up.
        MyBase.Initialize()
        Lasteffekt.LastKomb.Comb.DefaultInput()
    End Sub
    Public Overrides Sub SetIndataParam()
        MyBase.SetIndataParam()

        ' Load effect parameters are handled after the base class parameters, in the same order in
        ' both SetIndataParam and GetIndataParam.
        Lasteffekt.SetIndataParam()
    End Sub
    Public Overrides Sub GetIndataParam()
        MyBase.GetIndataParam()
        Lasteffekt.GetIndataParam()
    End Sub
    ''' <summary>
    ''' Indata > Laster (dlgLasteffekt), as a pile change: the combined pile forces are stale until
    ''' the next Beräkna, and the unit load cases follow the edited load effects.
    ''' </summary>
    Public Sub LasteffektModifierad()
        ' Edited load effects change the unit pile loads at once, while the combined forces wait
        ' for the next full calculation.
        Lasteffekt.Snittkrafter.CalcPalLaster()
        mCalculated = False
    End Sub
    Public Overloads Sub BeraknaPalKrafter()
        Dim SnittKraftKomb(5) As Single '  Kraftvektor
        Dim PalFakt(5) As Single '  Kraftvektor
        Dim PalFaktSLSQP(5) As Single '  Kraftvektor

        Dim SnittKraft As clsSnittKrafter
        SnittKraft = Lasteffekt.Snittkrafter
        ' The order matters: unit pile loads and the section forces at the group's system centre
        ' must exist before Calc(True) runs the foundation calculation that the combinations read.
        SnittKraft.CalcPalLaster() ' Vid beräkning av pålkrafter används lastparerna som enhetslast (Faktor = 1)
        SnittKraft.InitPalkrafter() ' Beräkna snittkrafter i pålgruppens systemcentrum
        SnittKraft = Nothing

        Calc(True) ' Beräkning av påled fundamenteringen

        ' Each pile's table records how many load cases it holds, so the combination step and the
        ' loops below iterate over that count.
        ReDim pResultatTab(clsPalFile.List.Count) ' Initiering

        ' Init
        For Pnr = 0 To clsPalFile.List.Count - 1
            pResultatTab(Pnr) = New clsResultatTab
            pResultatTab(Pnr).Antal = Lasteffekt.Snittkrafter.Antal
        Next

        ' Pass 0 only initialises the second-order additions for each force type. Passes 1 and 2
        ' combine with LogSkv off, and pass 3 switches it on. From pass 1 onward, the pzLager
        ' computed at the end of the previous pass feeds CalcLagerFriktion, so the stored results
        ' are those of the final pass with LogSkv set.
        For ifall = 0 To 3
            ' Loop för linjär och logaritmisk kombinerings regel
            Lasteffekt.LastKomb.LogSkv = (ifall = 3)
            For Pnr = 0 To clsPalFile.List.Count - 1 ' Loop Pålgrupper
                With Lasteffekt.Snittkrafter
                    ' The group type is looked up through the pile's key in the pile data list
                    ' before that pile's forces are read.
                    .GrpTyp = clsPalDataFile.List.Item(clsPalFile.List.Item(Pnr).Key.num).GrTyp.Value
                    .Pale = Pnr
                    .ReadPalkrafter() ' Läser påle och beräkna fajl
                End With
                For ipos = enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_pos To enumSnittkraftTyp.eSnittKraftTyp_Max_Mx_neg
                    If ifall = 0 Then  ' För att plocka 2. ordningen. Gäller initialiering
                        Lasteffekt.Snittkrafter.InitTillagg(ipos)
                    Else
                        With pResultatTab(Pnr)
                            .Snittkraftstyp = ipos
                            .Last = clsLoadType.enumStandard.Felaktig
                            ' Last is set to Felaktig before the bearing friction is computed from
                            ' the pzLager left by the previous pass.
                            Lasteffekt.Snittkrafter.CalcLagerFriktion(ipos, .pzLager)
                        End With
                    End If
                Next
                ' Fills pResultatTab(Pnr) with the combination factors for every force type of
                ' this pile.
                Lasteffekt.LastKomb.Kombinera(Lasteffekt.Snittkrafter, pResultatTab(Pnr))

                For ipos = enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_pos To enumSnittkraftTyp.eSnittKraftTyp_Max_Mx_neg
                    ' Lastkombinationer
                    For i = 0 To 5
                        PalFakt(i) = 0
                        PalFaktSLSQP(i) = 0
                    Next
                    ' Each load case's six-component section force vector is weighted by its
                    ' factor. With two cases at factors 1.35 and 1.5, PalFakt(k) becomes
                    ' 1.35*v1(k) + 1.5*v2(k), and PalFaktSLSQP is built the same way with
                    ' FaktSLSQP.
                    For i = 0 To Lasteffekt.Snittkrafter.Antal - 1
                        With Lasteffekt.Snittkrafter
                            .Current = i
                            .GetSnittKraftsVektor(ipos, SnittKraftKomb)
                        End With
                        With pResultatTab(Pnr)
                            .Snittkraftstyp = ipos
                            .LastNr = i
                            .Last = Lasteffekt.Snittkrafter.Last
                            For ivekt = 0 To 5
                                PalFakt(ivekt) += SnittKraftKomb(ivekt) * .Fakt
                                PalFaktSLSQP(ivekt) += SnittKraftKomb(ivekt) * .FaktSLSQP
                            Next
                        End With
                    Next
                    ' Turns the two combined vectors into the second-order effect for this pile
                    ' and force type; the sums below read it back as PzM2Ordningen.
                    Lasteffekt.Snittkrafter.CalcPzM2Ordningen(PalFakt, PalFaktSLSQP, ipos)
                Next

                For ipos = enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_pos To enumSnittkraftTyp.eSnittKraftTyp_Max_Mx_neg
                    ' Pålkrafter med lastkombinationerna
                    ' skall enbart inkludera lagerkraft, inte 2:a ordn effekter.
                    pResultatTab(Pnr).Snittkraftstyp = ipos
                    ' pzLager is rebuilt from zero for each force type. Only load cases flagged
                    ' LagerKraft contribute Fakt*Pz, and second-order terms are left out, so the
                    ' next pass sees bearing force alone.
                    pResultatTab(Pnr).pzLager = 0
                    For i = 0 To Lasteffekt.Snittkrafter.Antal - 1
                        Lasteffekt.Snittkrafter.Current = i
                        If Lasteffekt.Snittkrafter.LagerKraft Then
                            With pResultatTab(Pnr)
                                .Snittkraftstyp = ipos
                                .LastNr = i
                                .pzLager += .Fakt * .Pz
                            End With
                        End If

                    Next
                Next
            Next
        Next

        ' Finding each pile's governing max and min case here is what lets the later file and
        ' clipboard exports choose their rows.
        AllaPalkrafter(enumPalkrafter.eKrafterMaxMin)
        mCalculated = True
    End Sub

    ''' <summary>
    ''' In every mode, the factors come from the governing pile Pnr and are applied to each pile n's
    ''' Pz, plus pile n's second-order term. eKrafterMaxMin stores extremes per pile. eKrafter2skv
    ''' and eKrafter2ClipBoard write one row of all piles' forces for each governing case.
    ''' </summary>
    Sub AllaPalkrafter(ByVal e As enumPalkrafter)

        Dim sn As Integer
        Dim xmlOut As New clsFileXMLBuffert
        Dim PalKraft() As Single ' Vektor med alla påkrafter
        Dim SnittKraftKomb() As Single '  Kraftvektor
        Dim n As Integer
        ReDim PalKraft(clsPalFile.List.Count)
        Dim sPale As String

        ReDim SnittKraftKomb(Lasteffekt.Snittkrafter.AntalPalkrafter)

        xmlOut.eEncoding = enumEncoding.eUTF8

        Select Case e
            Case enumPalkrafter.eKrafterMaxMin
                ' Max/min mode reallocates the extreme values and governing force types, dropping
                ' any earlier results.
                ReDim fMaxKraft(clsPalFile.List.Count)
                ReDim fMinKraft(clsPalFile.List.Count)
                ReDim pMaxKraft(clsPalFile.List.Count)
                ReDim pMinKraft(clsPalFile.List.Count)
            Case enumPalkrafter.eKrafter2skv
                xmlOut.FilePath = m_filePath
                xmlOut.AdRow(Lasteffekt.LastKomb.Comb.Lista.text)
                ' With three piles, this header row reads "Påle ; ;Påle1;Påle2;Påle3;", which
                ' lines up with data rows that begin with a pile number and max or min.
                sPale = "Påle ; ;"
                For Pnr = 0 To clsPalFile.List.Count - 1
                    sPale &= "Påle" & Format(Pnr + 1, "0") & ";"
                Next
                xmlOut.AdRow(sPale)
            Case enumPalkrafter.eKrafter2ClipBoard
                xmlOut.AdRow(Lasteffekt.LastKomb.Comb.Lista.text)
                sPale = "Påle " & vbTab & vbTab
                For Pnr = 0 To clsPalFile.List.Count - 1
                    sPale &= "Påle" & Format(Pnr + 1, "0") & vbTab
                Next
                xmlOut.AdRow(sPale)
        End Select

        For Pnr = 0 To clsPalFile.List.Count - 1 ' Loop Pålgrupper

            Select Case e
                Case enumPalkrafter.eKrafterMaxMin
                    ' Start values of -100000 and +100000 let the first force type at or inside
                    ' those bounds replace them.
                    fMaxKraft(Pnr) = -100000
                    fMinKraft(Pnr) = +100000
                Case enumPalkrafter.eKrafter2skv
            End Select

            For ipos = enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_pos To enumSnittkraftTyp.eSnittKraftTyp_Max_Mx_neg
                ' Lastkombinationer
                For sn = 0 To Lasteffekt.Snittkrafter.Antal - 1
                    With pResultatTab(Pnr)
                        .Snittkraftstyp = ipos
                        .LastNr = sn
                        SnittKraftKomb(sn) = .Fakt
                    End With
                Next

                ' Every pile is evaluated with pile Pnr's factors, so one row shows the whole
                ' foundation under the combination that governs Pnr.
                For n = 0 To clsPalFile.List.Count - 1
                    ' Pålkrafter med lastkombinationerna

                    PalKraft(n) = 0
                    For sn = 0 To Lasteffekt.Snittkrafter.Antal - 1
                        With pResultatTab(n)
                            .Snittkraftstyp = ipos
                            .LastNr = sn
                            PalKraft(n) += SnittKraftKomb(sn) * .Pz
                            If Pnr = 10 And n = 7 Then
                                System.Diagnostics.Debug.Print(Pnr, n, PalKraft(n), sn, SnittKraftKomb(sn), .Pz)
                            End If
                        End With
                    Next
                    With pResultatTab(n)
                        .Snittkraftstyp = ipos
                        PalKraft(n) += .PzM2Ordningen
                    End With
                Next

                Select Case e
                    Case enumPalkrafter.eKrafterMaxMin
                        ' The comparisons are strict, so on a tie the earlier force type stays as
                        ' the governing one.
                        If fMaxKraft(Pnr) < PalKraft(Pnr) Then
                            fMaxKraft(Pnr) = PalKraft(Pnr)
                            pMaxKraft(Pnr) = ipos
                        End If
                        If fMinKraft(Pnr) > PalKraft(Pnr) Then
                            fMinKraft(Pnr) = PalKraft(Pnr)
                            pMinKraft(Pnr) = ipos
                        End If
                    Case enumPalkrafter.eKrafter2skv
                        ' When one force type governs both max and min of a pile, only its max row
                        ' is written.
                        If pMaxKraft(Pnr) = ipos Or pMinKraft(Pnr) = ipos Then
                            ' Filen skrivs vid sista anrop eller efter rapport
                            sPale = ""
                            For n = 0 To clsPalFile.List.Count - 1
                                ' Forces are written with one decimal. Pile 2 governed at max with
                                ' forces 12.34, 45.6 and 7 gives the row "2;max;12.3;45.6;7.0;".
                                sPale &= Format(PalKraft(n), "#0.0") & ";"
                            Next
                            If pMaxKraft(Pnr) = ipos Then
                                xmlOut.AdRow(Format(Pnr + 1, "0") & ";max;" & sPale)
                            Else
                                xmlOut.AdRow(Format(Pnr + 1, "0") & ";min;" & sPale)
                            End If
                        End If
                    Case enumPalkrafter.eKrafter2ClipBoard
                        If pMaxKraft(Pnr) = ipos Or pMinKraft(Pnr) = ipos Then
                            ' Filen skrivs vid sista anrop eller efter rapport
                            sPale = ""
                            For n = 0 To clsPalFile.List.Count - 1
                                sPale &= Format(PalKraft(n), "#0.0") & vbTab
                            Next
                            If pMaxKraft(Pnr) = ipos Then
                                xmlOut.AdRow(Format(Pnr + 1, "0") & vbTab & "max" & vbTab & sPale)
                            Else
                                xmlOut.AdRow(Format(Pnr + 1, "0") & vbTab & "min" & vbTab & sPale)
                            End If
                        End If
                End Select
            Next

        Next
        Select Case e
            Case enumPalkrafter.eKrafterMaxMin
                CalcMaxMinPalKraft()
            Case enumPalkrafter.eKrafter2skv
                ' The file is written only after all piles have been processed, using m_filePath
                ' as the target.
                xmlOut.WriteFile()
            Case enumPalkrafter.eKrafter2ClipBoard
                ' The clipboard is replaced with the whole tab-separated text.
                Clipboard.Clear()
                Clipboard.SetText(xmlOut.text)
        End Select
    End Sub
    Public Overrides Sub Report()

        ' The report type chooses the output. eRapport writes the base report, then the
        ' second-order moment report, then the combined pile force table.
        Select Case mReportType
            Case enumReportType.ePalkrafter_Kombinerade
                Report_Palkrafter_Kombinerade()
            Case enumReportType.ePalkrafter_Kombinerade_Detalj
                Report_Palkrafter_Kombinerade_detalj()
            Case enumReportType.eLasteffekter
                cyraDex.Construction.Lasteffekt.RapportLasteffekter()
            Case enumReportType.eLastkombinationer
                cyraDex.Construction.Lasteffekt.LastKomb.Comb.RapportLastkombinationer()
            Case enumReportType.eRapport
                MyBase.Report()
                Lasteffekt.Md2ordning.Report()
                Me.Report_Palkrafter_Kombinerade()
            Case Else
                MyBase.Report()

        End Select
    End Sub
    Sub Report_Palkrafter_Kombinerade()

        Dim sRubrik() As String = {"Utskrift kombinerade pålkrafter.......................@", _
                                     "Påle   Pz,max+  Pz,max-  Pz,min+  Pz,min-", _
                                     " nr       kN       kN       kN      kN"}

        Dim PalKraft() As Single ' Vektor med alla påkrafter
        Dim SnittKraftKomb() As Single '  Kraftvektor

        ' At least four slots are allocated because the sums are indexed by force type, and the
        ' row below reads indexes 0 to 3 regardless of pile count.
        ReDim PalKraft(Math.Max(clsPalFile.List.Count, 3))
        ReDim SnittKraftKomb(Lasteffekt.Snittkrafter.AntalPalkrafter)

        ' Ritning
        cyraDex.Doc.BeginTable(5)

        For Pnr = 0 To clsPalFile.List.Count - 1 ' Loop Pålgrupper
            If cyraDex.Doc.PrintHeading(5) Then
                cyraDex.Doc.AddRows(2)
                cyraDex.Doc.AddText(sRubrik(0))

                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(sRubrik(1))
                cyraDex.Doc.AddText(sRubrik(2))
            End If

            For ipos = enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_pos To enumSnittkraftTyp.eSnittKraftTyp_Max_Mx_neg
                ' Lastkombinationer
                For i = 0 To Lasteffekt.Snittkrafter.Antal - 1
                    With pResultatTab(Pnr)
                        .Snittkraftstyp = ipos
                        .LastNr = i
                        SnittKraftKomb(i) = .Fakt
                    End With
                Next

                ' Unlike AllaPalkrafter, each pile is combined only with its own factors. Pz
                ' values of 100 and 40 with factors 1.35 and 1.5, plus a second-order term of 5,
                ' give 135 + 60 + 5 = 200 kN.
                PalKraft(ipos) = 0
                ' Pålkrafter med lastkombinationerna
                For i = 0 To Lasteffekt.Snittkrafter.Antal - 1
                    With pResultatTab(Pnr)
                        .Snittkraftstyp = ipos
                        .LastNr = i
                        PalKraft(ipos) += SnittKraftKomb(i) * .Pz
                    End With
                Next
                With pResultatTab(Pnr)
                    .Snittkraftstyp = ipos
                    PalKraft(ipos) += .PzM2Ordningen
                End With
            Next

            ' One row per pile holds the pile number and the four combined forces, in the column
            ' order of the heading.
            cyraDex.Doc.AddWrite(New String() {"I4", "F9.0", "F9.0", "F9.0", "F9.0"}, {Pnr + 1, PalKraft(0), PalKraft(1), PalKraft(2), PalKraft(3)})
        Next

        cyraDex.Doc.EndTable()

    End Sub
    Sub Report_Palkrafter_Kombinerade_detalj()

        ' The first four headings are indexed directly by ipos, so force types are expected to map
        ' to 0 to 3; entries 4 and 5 are the column headings.
        Dim sRubrik() As String = {"Utskrift kombinerade pålkrafter PZ,max pos.......................@", _
                                     "Utskrift kombinerade pålkrafter PZ,max neg.......................@", _
                                     "Utskrift kombinerade pålkrafter PZ,min pos.......................@", _
                                     "Utskrift kombinerade pålkrafter PZ,min neg.......................@", _
                                     "Påle Last                          Pz     Fakt      Pz ", _
                                     " nr                                kN       kN      kN  "}

        For ipos = enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_pos To enumSnittkraftTyp.eSnittKraftTyp_Max_Mx_neg

            ' Ritning
            cyraDex.Doc.BeginTable(5)

            For Pnr = 0 To clsPalFile.List.Count - 1 ' Loop Pålgrupper
                If cyraDex.Doc.PrintHeading(5) Then
                    cyraDex.Doc.AddRows(2)
                    cyraDex.Doc.AddText(sRubrik(ipos))

                    cyraDex.Doc.AddRows(1)
                    cyraDex.Doc.AddText(sRubrik(4))
                    cyraDex.Doc.AddText(sRubrik(5))
                Else
                    cyraDex.Doc.AddRows(1)
                End If
                Dim pz As Single
                pz = 0

                For i = 0 To Lasteffekt.Snittkrafter.Antal - 1
                    With pResultatTab(Pnr)
                        .Snittkraftstyp = ipos
                        .LastNr = i
                        ' Load cases with a zero factor are left out of the listing, which does
                        ' not change the sum.
                        If .Fakt <> 0 Then
                            pz += .Pz * .Fakt
                            cyraDex.Doc.AddWrite(New String() {"I3", "2X", "A", "T30", "F9.0", "F9.2", "F9.0", "F9.0"}, {Pnr + 1, .Text, .Pz, .Fakt, .Pz * .Fakt})
                        End If
                    End With
                Next
                With pResultatTab(Pnr)
                    .Snittkraftstyp = ipos
                    pz += .PzM2Ordningen
                    cyraDex.Doc.AddWrite(New String() {"I3", "2X", "A", "T48", "F9.0"}, {Pnr + 1, "Andra ordningen", .PzM2Ordningen})
                End With

                ' The sum matches the summary report value for the same pile and force type. For
                ' example, 135 + 60 from the listed rows plus a second-order term of 5 prints 200.
                cyraDex.Doc.AddWrite(New String() {"I3", "2X", "A", "T48", "F9.0"}, {Pnr + 1, "Summa", pz})
            Next

            cyraDex.Doc.EndTable()
        Next

    End Sub

End Class
