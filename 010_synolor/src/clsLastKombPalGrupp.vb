''' <summary>
''' Combines the per-load axial pile forces in a clsSnittKrafter object into governing totals for
''' four section-force kinds (max and min of positive and negative Pz). Kombinera first builds a
''' list of group/load/combination entries by asking Comb.SetCurrentIndex for each load and group.
''' It then resolves max and min envelope roles within runs of neighbouring entries that share a
''' load. For each kind it adds the factored permanent loads, finds per variable group the leading
''' load that gives the most extreme factored sum, and adds the most extreme group. The factors and
''' forces used go into a clsResultatTab, and a semicolon-separated log per pile is written when
''' both CalcWithLog and LogSkv are set.
''' </summary>
Public Class clslastKombPalGrupp

    Public Comb As New clsLoadCombBridge
    Public CalcWithLog As New clsCheckJN
    Public LogFileskv As New clsFileXMLBuffert

    Private Faktor(800, 15) As Single '0 = STR, 1 = REF, 1...15 LastKomb 
    Private Index(800) As typeIndex
    ''' <summary>
    ''' Entries built by Kombinera, grouped by load group and, within a group, by section-force
    ''' index; the envelope pass only compares neighbours in this order.
    ''' </summary>
    Private GruppLista() As typeGruppLista
    ''' <summary>
    ''' Used first as a counter in the sizing pass, then reset and reused as the fill index, so
    ''' after filling it equals the number of stored entries.
    ''' </summary>
    Private GruppListaAntal As Int16

    ''' <summary>
    ''' Per load and group: whether the load takes part in the group sum, and its ULS and SLS
    ''' factors for each possible leading load, indexed by enumHuvudLast.
    ''' </summary>
    Private Structure typeListaLaster
        Public Ingar As Boolean 'Lasten betraktas o 
        Public LastFaktor() As Single
        Public LastFaktorSLSQP() As Single
        Public Huvudlast As Int16 'Vilken hjälplast som används som huvudlast
        Public Sub Initialize()
            ' Must run before LastFaktor or LastFaktorSLSQP is written, since it allocates them
            ' with indexes 0 to 13; Kombinera calls it for every slot of every group.
            ReDim LastFaktor(13), LastFaktorSLSQP(13)
        End Sub
    End Structure

    Private Structure typeGruppLista
        'Omgrupperad lastlista
        Public eGrupp As clsLoadCombBridge.enumGrupp
        ''' <summary>
        ''' Index used to set Comb.Current back to this entry's combination.
        ''' </summary>
        Public PekareLastkomb As Int16
        ''' <summary>
        ''' Index used to set Palkrafter.Current back to this entry's load.
        ''' </summary>
        Public PekareSnittkraft As Int16
        ''' <summary>
        ''' Compared between neighbouring entries to detect runs that belong to the same load.
        ''' </summary>
        Public PekareLast As clsLoadType.enumStandard
    End Structure

    Private Structure typeIndex
        Public Huvudlast As clsLoadCombBridge.enumHuvudLast
        Public Grupp As clsLoadCombBridge.enumGrupp
        Public Last As clsLoadType.enumStandard
        Public text As String
    End Structure

    ''' <summary>
    ''' Running totals per section-force kind, reset at the start of each Kombinera call.
    ''' </summary>
    Private Resultat(3) As Single

    Private szSnittkraftTyp(3) As String
    Private mszFilePath As String
    ''' <summary>
    ''' Every write to LogFileskv requires both this flag and CalcWithLog.Value to be True.
    ''' </summary>
    Private mbLogSkv As Boolean

    Private Sub Class_Initialize_Renamed()
        szSnittkraftTyp(0) = "Pz max pos"
        szSnittkraftTyp(1) = "Pz max neg"
        szSnittkraftTyp(2) = "Pz min pos"
        szSnittkraftTyp(3) = "Pz min neg"

        CalcWithLog.Value = False
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Tells Kombinera whether a kind asks for the largest (True) or smallest (False) combined Pz;
    ''' a value outside the four kinds falls through the Select and returns the Boolean default
    ''' False.
    ''' </summary>
    Default Public ReadOnly Property SnittKraftTyp_Max(ByVal eSnittkraftTyp As enumSnittkraftTyp) As Boolean
        Get
            Select Case eSnittkraftTyp
                Case enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_pos, enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_neg
                    Return True
                Case enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_pos, enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_neg
                    Return False
            End Select
        End Get
    End Property

    Public WriteOnly Property LogSkv() As Boolean
        Set(ByVal Value As Boolean)
            mbLogSkv = Value
        End Set
    End Property

    ''' <summary>
    ''' Runs the whole combination for one pile. Palkrafter and Comb are used as cursors: Current is
    ''' set before each read, so every property read belongs to the entry selected last. LogTabell
    ''' must already be sized for every section-force index of the construction's Snittkrafter list,
    ''' because it is written for that whole count and not only for Palkrafter.Antal.
    ''' </summary>
    Public Sub Kombinera(ByVal Palkrafter As clsSnittKrafter, ByVal LogTabell As clsResultatTab)
        Dim eHuvudLast_1a_Dom As clsLoadCombBridge.enumHuvudLast
        Dim eGrupp_1a_Dom As clsLoadCombBridge.enumGrupp

        Dim LastFaktor(5) As Single 'Används temporärt för kombinationsberäkning
        Dim GruppLastFaktor(8) As Single
        Dim Fakt_1a(13) As Single 'Används temporärt för kombinationsberäkning

        Dim eLastKomb_Max As clsLoadCombBridge.enumLastKomb
        Dim eLastKomb_Min As clsLoadCombBridge.enumLastKomb

        Dim Last As clsLoadType.enumStandard
        Dim LastFakt As Single
        Dim eGrupp_Dom() As clsLoadCombBridge.enumGrupp
        Dim eEnvelop() As enumEnvelop
        Dim PzPale() As Single
        ' Indexed by group and section-force index; load slots run from 0 to 799 only.
        Dim GruppfaktLaster(8, 800) As typeListaLaster
        GruppfaktLaster.Initialize()
        Dim HuvudLast(8) As clsLoadCombBridge.enumHuvudLast
        Dim IndexHuvudLast() As Int16
        Dim IndexMax As Single
        Dim IndexMin As Single
        Dim IngarSLS As Boolean
        Dim LastNr As Int32
        Dim LastPekare As Int32
        Dim Bas As Single
        Dim Pz As Single
        Dim LastFaktSLS As Single
        Dim text As String = ""

        ReDim eGrupp_Dom(Palkrafter.Antal), IndexHuvudLast(Palkrafter.Antal)
        LogFileskv.eEncoding = enumEncoding.eUTF8

        ' Gives every load slot of each group its own factor arrays before any factor is stored.
        For eGrupp As clsLoadCombBridge.enumGrupp = clsLoadCombBridge.enumGrupp.eGrupp_perm To clsLoadCombBridge.enumGrupp.eGrupp_var

            For LastNr = 0 To 799
                GruppfaktLaster(eGrupp, LastNr).Initialize()
            Next

        Next

        'Räkna antalet aktiv grupper och lastkombinationer
        GruppListaAntal = 0

        ' Sizing pass: the same SetCurrentIndex calls are repeated below to fill the list, so both
        ' passes must accept the same entries for the array size to match.
        For eGrupp As clsLoadCombBridge.enumGrupp = clsLoadCombBridge.enumGrupp.eGrupp_perm To clsLoadCombBridge.enumGrupp.eGrupp_var

            For LastNr = 0 To Palkrafter.Antal - 1
                Palkrafter.Current = LastNr
                If Comb.SetCurrentIndex(Palkrafter.Last, eGrupp) Then

                    GruppListaAntal += 1
                End If
            Next

        Next

        ' One slot beyond the count lets the envelope pass read GruppLista(LastPekare + 1) for the
        ' last entry without running past the end; eEnvelop and PzPale get the same extra slot.
        ReDim GruppLista(GruppListaAntal)
        ReDim eEnvelop(GruppListaAntal), PzPale(GruppListaAntal)

        If CalcWithLog.Value And mbLogSkv Then
            LogFileskv.Clear()
            ' Pale is zero-based, so pile 0 logs to LogPale_1.csv in the program's info path.
            LogFileskv.FilePath = basCyraDex.cyraDex.Info.Path & "LogPale_" & (Palkrafter.Pale + 1).ToString("0") & ".csv"
        End If
        eLastKomb_Max = Comb.LastKombMax
        eLastKomb_Min = Comb.LastKombMin

        For Kraft As enumSnittkraftTyp = enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_pos To enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_neg
            Resultat(Kraft) = 0.0#
        Next

        GruppListaAntal = 0

        For eGrupp As clsLoadCombBridge.enumGrupp = clsLoadCombBridge.enumGrupp.eGrupp_perm To clsLoadCombBridge.enumGrupp.eGrupp_var 'M+, M-
            For LastNr = 0 To Palkrafter.Antal - 1
                Palkrafter.Current = LastNr
                If Comb.SetCurrentIndex(Palkrafter.Last, eGrupp) Then
                    'Lastgruppslistan
                    GruppLista(GruppListaAntal).eGrupp = Comb.Grupp
                    GruppLista(GruppListaAntal).PekareLastkomb = Comb.Current
                    GruppLista(GruppListaAntal).PekareLast = Comb.Last
                    GruppLista(GruppListaAntal).PekareSnittkraft = LastNr
                    GruppListaAntal += 1
                End If
            Next
        Next

        For Kraft As enumSnittkraftTyp = enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_pos To enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_neg
            Dim Rakna As Boolean
            ' True for the two max kinds: the code then looks for the largest total and favours
            ' positive Pz, otherwise for the smallest total and negative Pz.
            Rakna = SnittKraftTyp_Max(Kraft)

            ' Copies role and Pz of each entry for this kind, so the role changes below start
            ' fresh for every kind.
            For LastPekare = 0 To GruppListaAntal - 1
                Palkrafter.Current = GruppLista(LastPekare).PekareSnittkraft
                eEnvelop(LastPekare) = Palkrafter.Envelop
                PzPale(LastPekare) = Palkrafter.PzPale(Kraft)
            Next

            ' Stores the unfactored Pz of every load for this kind; later steps overwrite only the
            ' cells of loads that enter a combination.
            For LastNr = 0 To basCyraDex.cyraDex.Construction.Lasteffekt.Snittkrafter.Antal - 1
                LogTabell.Snittkraftstyp = Kraft
                LogTabell.LastNr = LastNr
                Palkrafter.Current = LastNr
                LogTabell.Pz = Palkrafter.PzPale(Kraft)
            Next

            ' Envelope pass. Example with three neighbouring alternating entries of one load and
            ' Pz 10, 30 and 20: the first pair makes index 1 max and index 0 min, 20 beats
            ' neither, so index 1 becomes envelop_max, index 0 envelop_min and index 2 stays
            ' envelop_alter.
            LastPekare = -1

            While LastPekare < GruppListaAntal - 1
                LastPekare += 1

                ' Only entries sharing PekareLast with their successor are re-labelled; a lone
                ' entry keeps the role read from Palkrafter.
                If GruppLista(LastPekare).PekareLast = GruppLista(LastPekare + 1).PekareLast Then

                    ' For a max or min pair the entry with larger Pz becomes max, the other min,
                    ' and LastPekare then skips over the partner.
                    Select Case eEnvelop(LastPekare)
                        Case enumEnvelop.envelop_max, enumEnvelop.envelop_min
                            If PzPale(LastPekare) > PzPale(LastPekare + 1) Then
                                eEnvelop(LastPekare) = enumEnvelop.envelop_max
                                eEnvelop(LastPekare + 1) = enumEnvelop.envelop_min
                            Else
                                eEnvelop(LastPekare) = enumEnvelop.envelop_min
                                eEnvelop(LastPekare + 1) = enumEnvelop.envelop_max
                            End If

                            LastPekare += 1
                        Case enumEnvelop.envelop_alter 'Alternerande, om det är ett envelop så gäller endast 
                            'ett av lastfallen per
                            Dim eEnvelop_LastMax As Int16
                            Dim eEnvelop_LastMin As Int16
                            Dim LastMaxPzRef As Single
                            Dim LastMinPzRef As Single

                            ' On equal Pz the second entry of the starting pair is taken as max
                            ' and the first as min.
                            If PzPale(LastPekare) > PzPale(LastPekare + 1) Then
                                eEnvelop_LastMax = LastPekare
                                eEnvelop_LastMin = LastPekare + 1
                            Else
                                eEnvelop_LastMax = LastPekare + 1
                                eEnvelop_LastMin = LastPekare
                            End If

                            LastMaxPzRef = PzPale(eEnvelop_LastMax)
                            LastMinPzRef = PzPale(eEnvelop_LastMin)
                            Last = GruppLista(LastPekare).PekareLast

                            ' The scan starts on the pair's second entry again, which cannot
                            ' change either reference, and continues while the load stays the same
                            ' and the role is still envelop_alter; one entry ends up max and a
                            ' different one min.
                            LastPekare += 1
                            'Är huvud och hjälplast av samma last, här betyder det att både slutar med 1 eller både är >0
                            While (GruppLista(LastPekare).PekareLast = Last And eEnvelop(LastPekare) = enumEnvelop.envelop_alter)
                                If PzPale(LastPekare) > LastMaxPzRef Then
                                    LastMaxPzRef = PzPale(LastPekare)
                                    eEnvelop_LastMax = LastPekare
                                End If
                                If PzPale(LastPekare) < LastMinPzRef Then
                                    LastMinPzRef = PzPale(LastPekare)
                                    eEnvelop_LastMin = LastPekare
                                End If
                                LastPekare += 1
                            End While

                            eEnvelop(eEnvelop_LastMax) = enumEnvelop.envelop_max
                            eEnvelop(eEnvelop_LastMin) = enumEnvelop.envelop_min
                            ' Steps back one so the outer increment lands on the first entry after
                            ' the run.
                            LastPekare -= 1
                    End Select
                End If
            End While

            If CalcWithLog.Value And mbLogSkv Then

                Select Case Kraft
                    Case enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_pos
                        text = "Pålkrafter per last max Pz pos"
                    Case enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_neg
                        text = "Pålkrafter per last max Pz neg"
                    Case enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_pos
                        text = "Pålkrafter per last min Pz pos"
                    Case enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_neg
                        text = "Pålkrafter per last min Pz neg"
                End Select

                ' Header of the per-entry log table for this kind; one row per list entry follows.
                LogFileskv.AdRow(text & "; ;envelop ; PekareSnittkraft ; PekareLastkomb; Pzref; + PzSnedställning " &
                                 "; + PzLagerfriktion ; + PzM2Ordningen ; = PzCalc ;")

                For LastPekare = 0 To GruppListaAntal - 1
                    Palkrafter.Current = GruppLista(LastPekare).PekareSnittkraft
                    Comb.Current = GruppLista(LastPekare).PekareLastkomb

                    Select Case eEnvelop(LastPekare)
                        Case enumEnvelop.envelop_perm
                            text = "Perm"
                        Case enumEnvelop.envelop_max
                            text = "Max"
                        Case enumEnvelop.envelop_min
                            text = "Min"
                        Case enumEnvelop.envelop_var
                            text = "Var"
                        Case Else
                            text = "Alter"
                    End Select

                    ' The second-order column is filled only on the first row; later rows leave it
                    ' blank.
                    If LastPekare = 0 Then

                        LogFileskv.AdRow(Comb.Beskrivning & ";" & Palkrafter.LastText & ";" & text & ";" &
                                GruppLista(LastPekare).PekareSnittkraft.ToString("0") & ";" &
                                GruppLista(LastPekare).PekareLastkomb.ToString("0") & ";" &
                                CSng(Palkrafter.PzRefPale).ToString("#0.0") & ";" &
                                CSng(Palkrafter.PzSnedstallning(Kraft)).ToString("#0.0") & ";" &
                                CSng(Palkrafter.PzLagerFriktion(Kraft)).ToString("#0.0") & ";" &
                                CSng(Palkrafter.PzM2Ordningen(Kraft)).ToString("#0.0") & ";" &
                                CSng(Palkrafter.PzPale(Kraft)).ToString("#0.0") & ";")

                    Else
                        LogFileskv.AdRow(Comb.Beskrivning & ";" & Palkrafter.LastText & ";" & text & ";" &
                            GruppLista(LastPekare).PekareSnittkraft.ToString("0") & ";" &
                            GruppLista(LastPekare).PekareLastkomb.ToString("0") & ";" &
                            CSng(Palkrafter.PzRefPale).ToString("#0.0") & ";" &
                            CSng(Palkrafter.PzSnedstallning(Kraft)).ToString("#0.0") & ";" &
                            CSng(Palkrafter.PzLagerFriktion(Kraft)).ToString("#0.0") & "; ;" &
                            CSng(Palkrafter.PzPale(Kraft)).ToString("#0.0") & ";")

                    End If

                Next
            End If

            'Summera perm lasterna
            For LastPekare = 0 To GruppListaAntal - 1
                ' Permanent loads: each included entry adds Pz times a factor chosen by the sign
                ' of Pz.
                Palkrafter.Current = GruppLista(LastPekare).PekareSnittkraft
                Comb.Current = GruppLista(LastPekare).PekareLastkomb
                Pz = Palkrafter.PzPale(Kraft)

                If GruppLista(LastPekare).eGrupp = clsLoadCombBridge.enumGrupp.eGrupp_perm Then

                    If Rakna Then
                        ' For a max kind a permanent entry counts if its role is max or perm;
                        ' entries that became envelop_min or stayed alter are skipped.
                        IngarSLS = ((eEnvelop(LastPekare) = enumEnvelop.envelop_max) Or (eEnvelop(LastPekare) = enumEnvelop.envelop_perm))

                        ' Positive Pz takes the max combination factor, zero or negative Pz the
                        ' min one; for example Pz 50 with a factor of 1.2 adds 60 to the total.
                        If Pz > 0.0 Then
                            LastFakt = Comb(eLastKomb_Max)
                            LastFaktSLS = Comb(clsLoadCombBridge.enumLastKomb.eLastKomb_SLS_Qp_Max)
                        Else
                            LastFakt = Comb(eLastKomb_Min)
                            LastFaktSLS = Comb(clsLoadCombBridge.enumLastKomb.eLastKomb_SLS_Qp_Min)
                        End If
                    Else
                        IngarSLS = ((eEnvelop(LastPekare) = enumEnvelop.envelop_min) Or (eEnvelop(LastPekare) = enumEnvelop.envelop_perm))
                        ' Mirror rule for a min kind: negative Pz takes the max factor, zero or
                        ' positive Pz the min factor.
                        If Pz < 0.0 Then
                            LastFakt = Comb(eLastKomb_Max)
                            LastFaktSLS = Comb(clsLoadCombBridge.enumLastKomb.eLastKomb_SLS_Qp_Max)
                        Else
                            LastFakt = Comb(eLastKomb_Min)
                            LastFaktSLS = Comb(clsLoadCombBridge.enumLastKomb.eLastKomb_SLS_Qp_Min)
                        End If
                    End If

                    If IngarSLS Then
                        ' A zero factor adds nothing and leaves the table cell with only the
                        ' unfactored Pz stored above.
                        If Not (LastFakt = 0.0#) Then
                            Resultat(Kraft) = Resultat(Kraft) + Pz * LastFakt

                            LogTabell.Snittkraftstyp = Kraft
                            LogTabell.LastNr = Palkrafter.Current
                            LogTabell.Fakt = LastFakt
                            LogTabell.FaktSLSQP = LastFaktSLS
                            LogTabell.Pz = Pz
                        End If
                    End If
                End If
            Next


            ' Variable groups: for each group the included entries are summed once per possible
            ' leading load, and the leading load giving the most extreme sum is kept for the
            ' group.
            For eGrupp As clsLoadCombBridge.enumGrupp = clsLoadCombBridge.enumGrupp.eGrupp_grp_1a To clsLoadCombBridge.enumGrupp.eGrupp_grp_3 'Gruppdominerande lastfall
                For eHuvudLast As clsLoadCombBridge.enumHuvudLast = clsLoadCombBridge.enumHuvudLast.eHuvudLast_grp_1a To clsLoadCombBridge.enumHuvudLast.eHuvudLast_grp_1c
                    Fakt_1a(eHuvudLast) = 0.0#
                Next
                GruppLastFaktor(eGrupp) = 0.0#
                ' Resets the per-group sums and the membership flags for this kind before summing.
                For LastNr = 0 To Palkrafter.Antal - 1
                    GruppfaktLaster(eGrupp, LastNr).Ingar = False
                Next

                'Summera gruppens lastfall
                For LastPekare = 0 To GruppListaAntal - 1
                    Palkrafter.Current = GruppLista(LastPekare).PekareSnittkraft
                    Comb.Current = GruppLista(LastPekare).PekareLastkomb

                    Pz = Palkrafter.PzPale(Kraft)

                    ' Inclusion: permanent roles always count; Trafik_LM1_TS entries count by role
                    ' alone, whatever the sign of Pz; other loads also need a Pz sign matching the
                    ' kind (above zero for max, below zero for min).
                    If eEnvelop(LastPekare) = enumEnvelop.envelop_perm Then
                        IngarSLS = True 'Permanenta laster alltid med
                    ElseIf Comb.Last = clsLoadType.enumStandard.Trafik_LM1_TS Then
                        If Rakna Then
                            IngarSLS = ((eEnvelop(LastPekare) = enumEnvelop.envelop_max) Or (eEnvelop(LastPekare) = enumEnvelop.envelop_var))
                        Else
                            IngarSLS = ((eEnvelop(LastPekare) = enumEnvelop.envelop_min) Or (eEnvelop(LastPekare) = enumEnvelop.envelop_var))
                        End If
                    Else
                        If Rakna Then
                            IngarSLS = ((eEnvelop(LastPekare) = enumEnvelop.envelop_max) Or (eEnvelop(LastPekare) = enumEnvelop.envelop_var)) And (Pz > 0)
                        Else
                            IngarSLS = ((eEnvelop(LastPekare) = enumEnvelop.envelop_min) Or (eEnvelop(LastPekare) = enumEnvelop.envelop_var)) And (Pz < 0)
                        End If
                    End If

                    If IngarSLS Then
                        ' Entries of this group and of the var group both feed this group's sum,
                        ' so one var entry can be counted in every group.
                        If (GruppLista(LastPekare).eGrupp = eGrupp) Or (GruppLista(LastPekare).eGrupp = clsLoadCombBridge.enumGrupp.eGrupp_var) Then
                            GruppfaktLaster(eGrupp, Palkrafter.Current).Ingar = True
                            'Räkna ut alla möjliga kombinationslastfaktorer
                            For eHuvudLast As clsLoadCombBridge.enumHuvudLast = clsLoadCombBridge.enumHuvudLast.eHuvudLast_grp_1a To clsLoadCombBridge.enumHuvudLast.eHuvudLast_grp_1c
                                ' An entry that is itself the tested leading load takes the max
                                ' combination factor, any other its accompanying factor from
                                ' Last_Faktor_Min; the SLS factor comes from the Qp min
                                ' combination in both branches.
                                If eHuvudLast = Comb.Huvudlast Then
                                    LastFakt = Comb(eLastKomb_Max)
                                    LastFaktSLS = Comb(clsLoadCombBridge.enumLastKomb.eLastKomb_SLS_Qp_Min)
                                Else
                                    LastFakt = Comb.Last_Faktor_Min(eLastKomb_Min)
                                    LastFaktSLS = Comb.Last_Faktor_Min(clsLoadCombBridge.enumLastKomb.eLastKomb_SLS_Qp_Min)
                                End If

                                ' A zero factor leaves both the stored factors and the sum for
                                ' that leading load untouched.
                                If Not (LastFakt = 0.0#) Then
                                    'Spara ner i tabell fakt för alla möjliga huvudlaster
                                    GruppfaktLaster(eGrupp, Palkrafter.Current).LastFaktor(eHuvudLast) = LastFakt
                                    GruppfaktLaster(eGrupp, Palkrafter.Current).LastFaktorSLSQP(eHuvudLast) = LastFaktSLS

                                    Fakt_1a(eHuvudLast) = Fakt_1a(eHuvudLast) + Pz * LastFakt
                                End If
                            Next
                        End If
                    End If
                Next

                'Kontrollera lastfaktorer kombinerarade
                If Rakna Then
                    ' Sentinel below any expected sum; sums with magnitude 1e-6 or less are
                    ' ignored. Example: sums 120, 0 and 95 for the three leading loads choose the
                    ' first with 120.
                    IndexMax = -100000000

                    For eHuvudLast As clsLoadCombBridge.enumHuvudLast = clsLoadCombBridge.enumHuvudLast.eHuvudLast_grp_1a To clsLoadCombBridge.enumHuvudLast.eHuvudLast_grp_1c
                        Bas = Fakt_1a(eHuvudLast)
                        If Math.Abs(Bas) > 0.000001 Then
                            If Bas > IndexMax Then
                                IndexMax = Bas
                                eHuvudLast_1a_Dom = eHuvudLast
                            End If
                        End If
                    Next
                Else
                    ' Mirror search for the smallest non-negligible sum, so -40, 0 and -75 choose
                    ' the third with -75.
                    IndexMin = 100000000

                    For eHuvudLast As clsLoadCombBridge.enumHuvudLast = clsLoadCombBridge.enumHuvudLast.eHuvudLast_grp_1a To clsLoadCombBridge.enumHuvudLast.eHuvudLast_grp_1c
                        Bas = Fakt_1a(eHuvudLast)
                        If Math.Abs(Bas) > 0.000001 Then
                            If Bas < IndexMin Then
                                IndexMin = Bas
                                eHuvudLast_1a_Dom = eHuvudLast
                            End If
                        End If
                    Next

                End If
                ' Stores the chosen sum and leading load per group for the comparison across
                ' groups below.
                GruppLastFaktor(eGrupp) = Fakt_1a(eHuvudLast_1a_Dom)
                HuvudLast(eGrupp) = eHuvudLast_1a_Dom
            Next

            'Kontrollera lastfaktorer kombinerarade
            eGrupp_1a_Dom = clsLoadCombBridge.enumGrupp.eGrupp_okand
            ' Same threshold search across groups; if every group total is negligible,
            ' eGrupp_1a_Dom stays eGrupp_okand and no variable load is added for this kind.
            If Rakna Then
                'Loopa ut vilka permanenta lastfall som ej ingår i lastgruppen
                IndexMax = -100000000

                For eGrupp As clsLoadCombBridge.enumGrupp = clsLoadCombBridge.enumGrupp.eGrupp_grp_1a To clsLoadCombBridge.enumGrupp.eGrupp_grp_3
                    Bas = GruppLastFaktor(eGrupp)
                    If Math.Abs(Bas) > 0.000001 Then
                        If Bas > IndexMax Then
                            IndexMax = Bas
                            eGrupp_1a_Dom = eGrupp
                        End If
                    End If
                Next
            Else
                IndexMin = 100000000

                For eGrupp As clsLoadCombBridge.enumGrupp = clsLoadCombBridge.enumGrupp.eGrupp_grp_1a To clsLoadCombBridge.enumGrupp.eGrupp_grp_3
                    Bas = GruppLastFaktor(eGrupp)
                    If Math.Abs(Bas) > 0.000001 Then
                        If Bas < IndexMin Then
                            IndexMin = Bas
                            eGrupp_1a_Dom = eGrupp
                        End If
                    End If
                Next
            End If
            'Spara ner laster som infgår i kombinationen för laster huvudlasten
            If Not (eGrupp_1a_Dom = clsLoadCombBridge.enumGrupp.eGrupp_okand) Then
                ' Writes the factors of the winning group's chosen leading load into the table for
                ' each load marked as part of that group.
                For LastNr = 0 To basCyraDex.cyraDex.Construction.Lasteffekt.Snittkrafter.Antal - 1
                    If GruppfaktLaster(eGrupp_1a_Dom, LastNr).Ingar Then
                        Palkrafter.Current = LastNr
                        LastFakt = GruppfaktLaster(eGrupp_1a_Dom, Palkrafter.Current).LastFaktor(HuvudLast(eGrupp_1a_Dom))
                        LastFaktSLS = GruppfaktLaster(eGrupp_1a_Dom, Palkrafter.Current).LastFaktorSLSQP(HuvudLast(eGrupp_1a_Dom))

                        LogTabell.Snittkraftstyp = Kraft
                        LogTabell.LastNr = LastNr
                        LogTabell.Fakt = LastFakt
                        LogTabell.FaktSLSQP = LastFaktSLS
                        LogTabell.Pz = Palkrafter.PzPale(Kraft)
                    End If
                Next
                ' The group total already holds Pz times factor, so it is added unchanged.
                Resultat(Kraft) = Resultat(Kraft) + GruppLastFaktor(eGrupp_1a_Dom)
            End If
            ' Second-order Pz is stored per kind only, not per load.
            LogTabell.Snittkraftstyp = Kraft
            LogTabell.PzM2Ordningen = Palkrafter.PzM2Ordningen(Kraft)
        Next

        ' Summary log: per kind a header, one row per load, and a second-order row; the buffer is
        ' written to file once after all four kinds.
        If CalcWithLog.Value And mbLogSkv Then
            For Kraft As enumSnittkraftTyp = enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_pos To enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_neg

                Select Case Kraft
                    Case enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_pos
                        text = "Kombinerade pålkrafter max Pz pos"
                    Case enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_neg
                        text = "Kombinerade pålkrafter max Pz neg"
                    Case enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_pos
                        text = "Kombinerade pålkrafter min Pz pos"
                    Case enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_neg
                        text = "Kombinerade pålkrafter min Pz neg"
                End Select

                LogFileskv.AdRow(text & "; Fakt,Pz  ; Pz,påle ; Pz,påle,ref ; Fakt*Pz,påle ; # ;")

                For LastNr = 0 To Palkrafter.Antal - 1
                    LogTabell.LastNr = LastNr
                    LogTabell.Snittkraftstyp = Kraft
                    Pz = LogTabell.Pz

                    ' Rows are written only for loads whose stored Fakt is above zero.
                    If LogTabell.Fakt > 0 Then
                        Palkrafter.Current = LastNr
                        LogFileskv.AdRow(Palkrafter.LastText & ";" &
                                         CSng(Palkrafter.Pz).ToString("#0.00") & ";" &
                                         CSng(LogTabell.Fakt).ToString("#0.00") & ";" &
                                         Pz.ToString("#0.0") & ";" &
                                         CSng(Palkrafter.PzRefPale).ToString("#0.0") & ";" &
                                         CSng(LogTabell.Fakt * Pz).ToString("#0.0") & ";" &
                                         Palkrafter.Current.ToString("0") & ";")
                    End If

                Next
                LogTabell.Snittkraftstyp = Kraft
                LogFileskv.AdRow("Andra ordnings moment; ; ; ;" & CSng(LogTabell.PzM2Ordningen).ToString("#0.0") & "; ;")
            Next
            LogFileskv.WriteFile()
        End If
    End Sub

End Class
