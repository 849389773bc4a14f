''' <summary>
''' Combines the unit section forces of a bridge support into design load vectors and keeps one
''' result row of six values for each section-force type. Kombinera does all the work. It lists
''' which force entries belong to which load group, and it scores each entry with a Navier-type
''' stress. It then splits paired load entries into max and min. Permanent loads get factors chosen
''' by the sign of their stress. For the variable loads, the main load and the main group giving the
''' extreme stress are chosen, and second-order moments are applied last. Comb must already be set
''' up for the wanted combination before Kombinera runs. GetResult and the per-type accessors only
''' read what the last Kombinera call stored.
''' </summary>
Public Class clsLastKombStd
    ''' <summary>
    ''' Source of load factors and group data. Kombinera keeps moving its Current position, so any
    ''' factor read through Comb(...) belongs to the combination selected at that moment.
    ''' </summary>
    Public Comb As New clsLoadCombBridge
    ''' <summary>
    ''' Tab-separated log of each factored load row and each sum. It is cleared at the start of
    ''' every Kombinera call.
    ''' </summary>
    Public LogFileskv As New clsFileXMLBuffert
    ''' <summary>
    ''' Entries matching a load to its group, combination and section-force index, in the order
    ''' Kombinera adds them: by group first, then by force index. There are 3201 slots, and only the
    ''' first GruppListaAntal of them are valid.
    ''' </summary>
    Private GruppLista(3200) As typeGruppLista
    Private GruppListaAntal As Int16
    ''' <summary>
    ''' One row per section-force type. Columns 0 to 4 are Px, Mx, Py, My and Pz, as in the log
    ''' header, and SigmaNavier reads them in that same order. Column 5 is added up but never
    ''' logged.
    ''' </summary>
    Private Resultat(13, 5) As Single
    ''' <summary>
    ''' Same layout as Resultat, but built with the quasi-permanent SLS factors of the permanent
    ''' loads. Its moment columns go to the second-order calculation.
    ''' </summary>
    Private ResultatSLSQP(13, 5) As Single
    ''' <summary>
    ''' The factored Pz that comes only from design self-weight, for each type. It is subtracted
    ''' from the total Pz before the second-order moments are computed.
    ''' </summary>
    Private PZ_Egentyngd_d(13) As Single
    Private szSnittkraftTyp(13) As String
    ''' <summary>
    ''' Buckling values read from the second-order calculation after each type has been processed,
    ''' so that callers can read them per type later.
    ''' </summary>
    Private mNB_y_y(13) As Single
    Private mL0_y_y(13) As Single
    Private mNB_x_x(13) As Single
    Private mL0_x_x(13) As Single
    ''' <summary>
    ''' Factor used on self-weight in the permanent step. It is only written when a self-weight
    ''' entry passes the envelope test.
    ''' </summary>
    Private mLastFaktor_Egentyngd_d(13) As Single
    Private mLastFaktor_Lastpabank(13) As Single

    ''' <summary>
    ''' One item per section-force index in PL. Ingar marks whether the load takes part in the
    ''' chosen main group. LastFaktor holds the factor the load gets under each possible main load.
    ''' </summary>
    Public Structure typeListaLaster
        Public Ingar As Boolean
        'Max FaktorLast för varje grupp och komb
        Public LastFaktor() As Single
        Public Huvudlast As Int16
        ''' <summary>
        ''' Must be called before LastFaktor is indexed, because the array starts as Nothing. It
        ''' gives 14 slots, indexed by the main-load values.
        ''' </summary>
        Public Sub Initialize()
            ReDim LastFaktor(13)
        End Sub
    End Structure
    ''' <summary>
    ''' PekareSnittkraft is the force index that is written back to Snittkrafter.Current.
    ''' PekareLastkomb is the combination index that is written back to Comb.Current. PekareLast is
    ''' the load kind that the envelope step compares.
    ''' </summary>
    Public Structure typeGruppLista
        Public eGrupp As clsLoadCombBridge.enumGrupp
        Public PekareLastkomb As Int16
        Public PekareSnittkraft As Int16
        Public PekareLast As clsLoadType.enumStandard
    End Structure

    ''' <summary>
    ''' Labels keyed by section-force type, used only in the log rows of Kombinera.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        szSnittkraftTyp(enumSnittkraftTyp.eSnittKraftTyp_Max_Px) = "Px max"
        szSnittkraftTyp(enumSnittkraftTyp.eSnittKraftTyp_Max_Py) = "Py max"
        szSnittkraftTyp(enumSnittkraftTyp.eSnittKraftTyp_Max_Pz) = "Pz max"
        szSnittkraftTyp(enumSnittkraftTyp.eSnittKraftTyp_Max_M_k1) = "Sigma max -x-y"
        szSnittkraftTyp(enumSnittkraftTyp.eSnittKraftTyp_Max_M_k2) = "Sigma max +x-y"
        szSnittkraftTyp(enumSnittkraftTyp.eSnittKraftTyp_Max_M_k3) = "Sigma max +x+y"
        szSnittkraftTyp(enumSnittkraftTyp.eSnittKraftTyp_Max_M_k4) = "Sigma max -x+y"
        szSnittkraftTyp(enumSnittkraftTyp.eSnittKraftTyp_Min_Px) = "Px min"
        szSnittkraftTyp(enumSnittkraftTyp.eSnittKraftTyp_Min_Py) = "Py min"
        szSnittkraftTyp(enumSnittkraftTyp.eSnittKraftTyp_Min_Pz) = "Pz min"
        szSnittkraftTyp(enumSnittkraftTyp.eSnittKraftTyp_Min_M_k1) = "Sigma min -x-y"
        szSnittkraftTyp(enumSnittkraftTyp.eSnittKraftTyp_Min_M_k2) = "Sigma min +x-y"
        szSnittkraftTyp(enumSnittkraftTyp.eSnittKraftTyp_Min_M_k3) = "Sigma min +x+y"
        szSnittkraftTyp(enumSnittkraftTyp.eSnittKraftTyp_Min_M_k4) = "Sigma min -x+y"
    End Sub

    Sub New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' True means the wanted stress is maximised and False means it is minimised. Kombinera uses
    ''' this as bInvers to choose comparison directions and which envelope flags count.
    ''' </summary>
    Default Public ReadOnly Property SnittKraftTyp_Max(ByVal eSnittkraftTyp As enumSnittkraftTyp) As Boolean
        Get
            ' Väljer vi eSnittKraftTyp_Max_Px..eSnittKraftTyp_Max_M_k4 så vill vi maximera sigma-navier
            ' Väljer vi eSnittKraftTyp_Min_Px..eSnittKraftTyp_Min_M_k4 så vill vi minimera sigma-navier
            Select Case eSnittkraftTyp
                Case enumSnittkraftTyp.eSnittKraftTyp_Max_Px,
                    enumSnittkraftTyp.eSnittKraftTyp_Max_Py,
                    enumSnittkraftTyp.eSnittKraftTyp_Max_Pz,
                    enumSnittkraftTyp.eSnittKraftTyp_Max_M_k1,
                    enumSnittkraftTyp.eSnittKraftTyp_Max_M_k2,
                    enumSnittkraftTyp.eSnittKraftTyp_Max_M_k3,
                    enumSnittkraftTyp.eSnittKraftTyp_Max_M_k4
                    Return True
                Case enumSnittkraftTyp.eSnittKraftTyp_Min_Px,
                    enumSnittkraftTyp.eSnittKraftTyp_Min_Py,
                    enumSnittkraftTyp.eSnittKraftTyp_Min_Pz,
                    enumSnittkraftTyp.eSnittKraftTyp_Min_M_k1,
                    enumSnittkraftTyp.eSnittKraftTyp_Min_M_k2,
                    enumSnittkraftTyp.eSnittKraftTyp_Min_M_k3,
                    enumSnittkraftTyp.eSnittKraftTyp_Min_M_k4
                    Return False
            End Select
            ' A value outside both lists is treated like a minimum type.
            Return False
        End Get
    End Property

    ''' <summary>
    ''' These six accessors return values stored by the last Kombinera call for the given type. They
    ''' are zero before the first call.
    ''' </summary>
    Public Function NB_y_y(eSnittkraftTyp As enumSnittkraftTyp) As Single
        Return mNB_y_y(eSnittkraftTyp)
    End Function
    Public Function L0_y_y(eSnittkraftTyp As enumSnittkraftTyp) As Single
        Return mL0_y_y(eSnittkraftTyp)
    End Function
    Public Function NB_x_x(eSnittkraftTyp As enumSnittkraftTyp) As Single
        Return mNB_x_x(eSnittkraftTyp)
    End Function
    Public Function L0_x_x(eSnittkraftTyp As enumSnittkraftTyp) As Single
        Return mL0_x_x(eSnittkraftTyp)
    End Function
    Public Function LastFaktor_Egentyngd_d(eSnittkraftTyp As enumSnittkraftTyp) As Single
        Return mLastFaktor_Egentyngd_d(eSnittkraftTyp)
    End Function
    Public Function LastFaktor_Lastpabank(eSnittkraftTyp As enumSnittkraftTyp) As Single
        Return mLastFaktor_Lastpabank(eSnittkraftTyp)
    End Function

    ''' <summary>
    ''' Tells whether the force vectors should include imperfection. This depends only on the index
    ''' of Comb's current list: indexes 0 to 3 and 7 give True, and 4, 5, 6 or any other index give
    ''' False.
    ''' </summary>
    Public ReadOnly Property AddImperfekt() As Boolean
        Get
            ' Lastkombinationer med imperfektion
            Select Case Comb.Lista.Index
                Case 0
                    Return True
                Case 1
                    Return True
                Case 2
                    Return True
                Case 3
                    Return True
                Case 4
                    Return False
                Case 5
                    Return False
                Case 6
                    Return False
                Case 7
                    Return True
            End Select
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Turns a six-value force vector into the scalar that is compared for the type. For Px and Py
    ''' the raw force is returned unchanged. For Pz it is Pz divided by area. The corner types add
    ''' or subtract Mx/Wx and My/Wy, using the signs of their label. Example: BX=2 and BY=1 give
    ''' area 2, mLx≈0.333 and mLy≈0.667. With Mx=1, My=2 and Pz=10, k3 gives 5+3+3=11 and k2 gives
    ''' 5-3-3=-1. A type not listed returns 0.
    ''' </summary>
    Public Function SigmaNavier(ByVal eSnittkraftTyp As enumSnittkraftTyp, ByRef Snittkrafter() As Single) As Single

        Dim sigmaM As Single
        Dim mLx As Single
        Dim mLy As Single
        Dim mWidth As Single
        Dim bInvers As Boolean = False
        ' Cross-section area and the two section moduli come from the global load-effect data, so
        ' the result changes whenever BX or BY changes.
        mWidth = cyraDex.Construction.Lasteffekt.BX.num * cyraDex.Construction.Lasteffekt.BY.num
        mLx = cyraDex.Construction.Lasteffekt.BX.num * cyraDex.Construction.Lasteffekt.BY.num ^ 2 / 6 ' mLx = b * h^2 / 6
        mLy = cyraDex.Construction.Lasteffekt.BY.num * cyraDex.Construction.Lasteffekt.BX.num ^ 2 / 6 ' mLy = d * b^2 / 6

        Select Case eSnittkraftTyp
            '  Ingen sigmaMNavier för Px,Py

            Case enumSnittkraftTyp.eSnittKraftTyp_Max_Px
                ' Index 0 is Px and index 2 is Py. They pass through without dividing by a section
                ' value.
                sigmaM = Snittkrafter(0)
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_Py
                sigmaM = Snittkrafter(2)

            Case enumSnittkraftTyp.eSnittKraftTyp_Max_Pz
                sigmaM = Snittkrafter(4) / mWidth
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_M_k1
                ' The four corner cases differ only in the signs in front of the Mx and My terms.
                ' The max and min versions of each corner use the same formula, and only the
                ' comparison direction in Kombinera differs.
                sigmaM = Snittkrafter(4) / mWidth - Snittkrafter(1) / mLx + Snittkrafter(3) / mLy
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_M_k2
                sigmaM = Snittkrafter(4) / mWidth - Snittkrafter(1) / mLx - Snittkrafter(3) / mLy
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_M_k3
                sigmaM = Snittkrafter(4) / mWidth + Snittkrafter(1) / mLx + Snittkrafter(3) / mLy
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_M_k4
                sigmaM = Snittkrafter(4) / mWidth + Snittkrafter(1) / mLx - Snittkrafter(3) / mLy

            Case enumSnittkraftTyp.eSnittKraftTyp_Min_Px
                sigmaM = Snittkrafter(0)
            Case enumSnittkraftTyp.eSnittKraftTyp_Min_Py
                sigmaM = Snittkrafter(2)
            Case enumSnittkraftTyp.eSnittKraftTyp_Min_Pz
                sigmaM = Snittkrafter(4) / mWidth
            Case enumSnittkraftTyp.eSnittKraftTyp_Min_M_k1
                sigmaM = Snittkrafter(4) / mWidth - Snittkrafter(1) / mLx + Snittkrafter(3) / mLy
            Case enumSnittkraftTyp.eSnittKraftTyp_Min_M_k2
                sigmaM = Snittkrafter(4) / mWidth - Snittkrafter(1) / mLx - Snittkrafter(3) / mLy
            Case enumSnittkraftTyp.eSnittKraftTyp_Min_M_k3
                sigmaM = Snittkrafter(4) / mWidth + Snittkrafter(1) / mLx + Snittkrafter(3) / mLy
            Case enumSnittkraftTyp.eSnittKraftTyp_Min_M_k4
                sigmaM = Snittkrafter(4) / mWidth + Snittkrafter(1) / mLx - Snittkrafter(3) / mLy
        End Select
        SigmaNavier = sigmaM
    End Function

    ''' <summary>
    ''' Fills Resultat and ResultatSLSQP for every section-force type, using the forces in
    ''' Snittkrafter and the factors in Comb. The steps must run in order. Envelope flags set in
    ''' step 4 decide which entries steps 5 to 9 use. The permanent sum from step 5 and the chosen
    ''' variable group from step 9 are added together before the second-order correction in step 11.
    ''' Snittkrafter.Current and Comb.Current are changed throughout, so their positions are not
    ''' kept.
    ''' </summary>
    Public Sub Kombinera(ByVal Snittkrafter As clsSnittKrafter)
        ' DS/EN 1990    :  6.4.3.2 Dimensionerande värde för plattgeometri
        ' Alternativreglar för lastkombinationer och partialkoefficienter

        ' 6.4.3.2 Lösning för plattgeometri
        ' Ekvationerna och bestämmelserna i 6.4.3.1 ska 
        '    gälla för plattgeometri med 
        '    följande ändringar. Två bestämmelser baserade 
        '    på ekvation (6.11a) och ekvation (6.11b) ska 
        '    användas:

        '     Stabilitet / Brottgränstillstånd utan Tröghet      Brottgränstillstånd med Tröghet
        '    Mu,1,sup = ∑({Γ_G,sup*P_i}+{Γ_Q1*(Ψ_01)*Q_i}+{Γ_Q1*(Q_1_i)}) + ∑({Γ_Qj*(Ψ_0j)*Q_j_i}) = MAX!
        '    Mu,1,inf = ∑({Γ_G,inf*P_i}+{Γ_Q1*(Ψ_01)*Q_i}+{Γ_Q1*(Q_1_i)}) + ∑({Γ_Qj*(Ψ_0j)*Q_j_i}) = MAX!
        '    Mu,2,sup = ∑({Γ_G,sup*P_i}+{Γ_Q1*(Q_1_i)}+{Γ_Q2*(Ψ_02)*Q_2_i}+{Γ_Qj*(Ψ_0j)*Q_j_i}) = MAX!
        '    Mu,2,inf = ∑({Γ_G,inf*P_i}+{Γ_Q1*(Q_1_i)}+{Γ_Q2*(Ψ_02)*Q_2_i}+{Γ_Qj*(Ψ_0j)*Q_j_min}) = MAX!

        '    OBS: Villkoren gäller antingen alla laster i ekvationen eller inga laster. I bärandetester
        '    kombineras permanenta laster för att t ex få maximal total jordtryck. Jordtrycket tillhör i
        '    så fall både den permanenta lasten och den variabla lasten. Om jordtrycket enbart ingår i
        '    den permanenta lasten inträffar oftast inte det konservativa bärfallet (max P + max My).
        '    Även vad värdet ”max P” betyder behöver klargöras i samband med de geotekniska
        '    redovisningarna.

        Dim zHuvudgrupp As clsLoadCombBridge.enumGrupp
        Dim zHuvudlast As clsLoadCombBridge.enumHuvudLast
        Dim Laster(5) As Single
        ' One accumulated load vector per main group (first index), holding the vector of the main
        ' load that group found most extreme.
        Dim Laster_Huvudlast_1a(8, 5) As Single
        ' One accumulated load vector per main load (first index). It is rebuilt for each main
        ' group and section-force type.
        Dim Laster_Huvudlast(13, 5) As Single
        Dim kritSSL As clsLoadCombBridge.enumLastKomb
        Dim kritSSLV As clsLoadCombBridge.enumLastKomb
        Dim idxLast As clsLoadType.enumStandard
        Dim Lastfaktor As Single    ' Variabel huvudlast för grupp 1a och grupp 2
        Dim Lastfaktor_envelop As Single
        Dim SigmaMNavier() As clsLoadCombBridge.enumGrupp
        Dim zEnvelop(3200) As enumEnvelop
        Dim SigmaMNCur(3200) As Single
        ' Membership and factors for each main group and each force index. The force index runs up
        ' to 800.
        Dim PL(8, 800) As typeListaLaster
        ' Main load chosen for each main group in step 8. Step 9 uses it to look up the logged
        ' factors.
        Dim quPL(8) As Int16
        Dim qGruppLista() As Int16
        Dim bInvers As Boolean
        Dim bEnvelopInvers As Boolean
        Dim x As Short
        Dim SigmaMNExt As Single
        Dim zDefSigmaMN As Single
        Dim LogSigmaMNrad As String = ""

        SigmaMNavier = New clsLoadCombBridge.enumGrupp(3200) {}
        qGruppLista = New Int16(3200) {}

        LogFileskv.Clear()
        LogFileskv.AdRow("Last" & vbTab & "LastFaktor" & vbTab & "Px" & vbTab & "Mx" & vbTab & "Py" & vbTab & "My" & vbTab & "Pz" & vbTab & "Px_lf" & vbTab & "Mx_ss" & vbTab & "My_ss")

        ' 0. Vi finner huvudlasten och Gamma_f1 = Gamma_f,inf OR Gamma_f,sup för egentyngd
        kritSSL = Comb.LastKombMax   ' Gamma_f,sup * Gamma_f1 * D_fi
        ' Both are keys for Comb's default property. kritSSL gives the upper (sup) factor and
        ' kritSSLV the lower (inf) factor of the current combination.
        kritSSLV = Comb.LastKombMin   ' Gamma_f,inf * Gamma_f1 * D_fi

        Dim zMaxSigmaMN As Single
        Dim zMinSigmaMN As Single
        Dim idxMax As Short
        Dim idxMin As Short
        Dim perm As Boolean
        Dim idxSnittkraft As enumSnittkraftTyp

        ' 1. Vi samlar upp laster och snittkrafter (Case 6.10a/b)
        ' Vi letar upp grupper som ingår i lastkombinationen med maximal respektive minimal Gamma_f1         
        ' Vi letar ut lastkombinationerna
        ' Vi sorterar lastkombinationerna så att de med en variabel huvudlast hamnar sist (Grp 1a och Grp 2) och identifierar huvudlasten

        For idxSnittkraft = enumSnittkraftTyp.eSnittKraftTyp_Max_Px To enumSnittkraftTyp.eSnittKraftTyp_Min_M_k4

            ' Clears the sums for every type before anything is added, so a repeated call starts
            ' again from zero.
            For q As Integer = 0 To 5
                Resultat(idxSnittkraft, q) = 0
                ResultatSLSQP(idxSnittkraft, q) = 0
            Next

            PZ_Egentyngd_d(idxSnittkraft) = 0
            mLastFaktor_Lastpabank(idxSnittkraft) = 0
        Next

        ' The list is rebuilt on every call. Entries appear in group order from eGrupp_perm to
        ' eGrupp_var, and within each group in force-index order.
        GruppListaAntal = 0
        For idxGrupp As clsLoadCombBridge.enumGrupp = clsLoadCombBridge.enumGrupp.eGrupp_perm To clsLoadCombBridge.enumGrupp.eGrupp_var
            For idxKraft As Integer = 0 To Snittkrafter.Antal - 1

                ' Current must be set first, because Snittkrafter.Last reports the load at this
                ' position.
                Snittkrafter.Current = idxKraft

                ' When the call returns True, Comb is left positioned on the match, and that is
                ' why Grupp, Current and Last can be read right after it.
                If Comb.SetCurrentIndex(Snittkrafter.Last, idxGrupp) Then

                    GruppLista(GruppListaAntal).eGrupp = Comb.Grupp
                    GruppLista(GruppListaAntal).PekareLastkomb = Comb.Current
                    GruppLista(GruppListaAntal).PekareSnittkraft = idxKraft
                    GruppLista(GruppListaAntal).PekareLast = Comb.Last

                    GruppListaAntal += 1

                End If
            Next
        Next

        ' The rest of the method runs once for each section-force type from Max_Px through
        ' Min_M_k4, and each pass writes only that type's row.
        For idxSnittkraft = enumSnittkraftTyp.eSnittKraftTyp_Max_Px To enumSnittkraftTyp.eSnittKraftTyp_Min_M_k4 ' SnittkraftTyp

            LogFileskv.AdRow("Kombination: " & szSnittkraftTyp(idxSnittkraft))

            ' Sätt ett flagga beroende på SnittkraftTyp = Max Or Min  
            bInvers = Me.SnittKraftTyp_Max(idxSnittkraft)

            ' 2. Vi räknar ut laststorlekar
            For x = 0 To GruppListaAntal - 1

                ' Vi letar ut lastkombinationerna
                Snittkrafter.Current = GruppLista(x).PekareSnittkraft

                ' Tells GetSnittKraftsVektor whether the entry is permanent, which can change the
                ' vector it returns.
                perm = GruppLista(x).eGrupp = clsLoadCombBridge.enumGrupp.eGrupp_perm

                ' Fills Laster in place for the current entry and type. The later steps call it
                ' again, because Laster is reused as scratch space.
                Snittkrafter.GetSnittKraftsVektor(AddImperfekt, idxSnittkraft, Laster, perm)

                ' 3. Spara envelop-flaggan och räkna ut SigmaM-Navier för envelop analys
                zEnvelop(x) = Snittkrafter.Envelop
                ' This stress is computed without any factor, so the envelope and sign tests below
                ' compare raw load effects.
                SigmaMNCur(x) = SigmaNavier(idxSnittkraft, Laster)

            Next

            ' 4. Vi envelopar lastkombinationerna
            '    Envelopningen jämför index för lasten (enumStandard) i GruppLista(x).PekareLast
            x = -1
            ' Walks the list and looks only at neighbours with the same load kind. Entries whose
            ' flag is perm or var, or whose neighbour has a different load, keep their flag.
            While x < GruppListaAntal - 1
                x += 1
                If GruppLista(x).PekareLast = GruppLista(x + 1).PekareLast Then

                    Select Case zEnvelop(x)

                        Case enumEnvelop.envelop_max, enumEnvelop.envelop_min
                            ' For a max/min pair, the larger stress becomes max and the other
                            ' becomes min. The partner is then skipped.
                            If SigmaMNCur(x) > SigmaMNCur(x + 1) Then
                                zEnvelop(x) = enumEnvelop.envelop_max
                                zEnvelop(x + 1) = enumEnvelop.envelop_min
                            Else
                                zEnvelop(x) = enumEnvelop.envelop_min
                                zEnvelop(x + 1) = enumEnvelop.envelop_max
                            End If
                            x += 1

                        Case enumEnvelop.envelop_alter
                            ' For a run of alter entries with the same load, only the extreme pair
                            ' gets flagged. Example: stresses 4, 9 and -2 mark the second entry
                            ' max and the third min, and the first stays alter. Entries that stay
                            ' alter pass no later test.
                            If SigmaMNCur(x) > SigmaMNCur(x + 1) Then
                                idxMax = x
                                idxMin = x + 1
                            Else
                                idxMax = x + 1
                                idxMin = x
                            End If
                            zMaxSigmaMN = SigmaMNCur(idxMax)         ' max
                            zMinSigmaMN = SigmaMNCur(idxMin)         ' min

                            idxLast = GruppLista(x).PekareLast
                            x += 1
                            ' Scans forward while the load and the alter flag both still match.
                            ' The first entry it checks is one already compared.
                            While GruppLista(x).PekareLast = idxLast And zEnvelop(x) = enumEnvelop.envelop_alter
                                If SigmaMNCur(x) > zMaxSigmaMN Then
                                    zMaxSigmaMN = SigmaMNCur(x)
                                    idxMax = x
                                End If
                                If SigmaMNCur(x) < zMinSigmaMN Then
                                    zMinSigmaMN = SigmaMNCur(x)
                                    idxMin = x
                                End If
                                x += 1
                            End While
                            zEnvelop(idxMax) = enumEnvelop.envelop_max
                            zEnvelop(idxMin) = enumEnvelop.envelop_min
                            ' Steps back one place, so that the increment at the top of the loop
                            ' lands on the first entry after the run.
                            x -= 1
                    End Select
                End If
            End While

            ' 5. Permanenta laster
            For x = 0 To GruppListaAntal - 1

                ' Vi letar ut lastkombinationerna

                Snittkrafter.Current = GruppLista(x).PekareSnittkraft

                ' Sets the combination first, so that the Comb(...) factors below belong to this
                ' entry.
                Comb.Current = GruppLista(x).PekareLastkomb

                If GruppLista(x).eGrupp = clsLoadCombBridge.enumGrupp.eGrupp_perm Then

                    zDefSigmaMN = SigmaMNCur(x)

                    If bInvers Then

                        ' When maximising, a permanent entry counts only if it is flagged max or
                        ' perm. Its factor is the upper one when its own stress helps the maximum
                        ' (above 0) and the lower one otherwise. Example: a stress of 3 gives
                        ' Comb(kritSSL) together with the SLS Qp max factor.
                        bEnvelopInvers = (zEnvelop(x) = enumEnvelop.envelop_max) Or (zEnvelop(x) = enumEnvelop.envelop_perm)

                        If zDefSigmaMN > 0 Then
                            Lastfaktor = Comb(kritSSL)
                            Lastfaktor_envelop = Comb(clsLoadCombBridge.enumLastKomb.eLastKomb_SLS_Qp_Max)
                        Else
                            Lastfaktor = Comb(kritSSLV)
                            Lastfaktor_envelop = Comb(clsLoadCombBridge.enumLastKomb.eLastKomb_SLS_Qp_Min)
                        End If
                    Else

                        ' When minimising, the rule is mirrored: it takes entries flagged min or
                        ' perm, and the upper factor is used when the stress is below 0.
                        bEnvelopInvers = (zEnvelop(x) = enumEnvelop.envelop_min) Or (zEnvelop(x) = enumEnvelop.envelop_perm)

                        If zDefSigmaMN < 0 Then
                            Lastfaktor = Comb(kritSSL)
                            Lastfaktor_envelop = Comb(clsLoadCombBridge.enumLastKomb.eLastKomb_SLS_Qp_Max)
                        Else
                            Lastfaktor = Comb(kritSSLV)
                            Lastfaktor_envelop = Comb(clsLoadCombBridge.enumLastKomb.eLastKomb_SLS_Qp_Min)
                        End If
                    End If

                    If bEnvelopInvers Then

                        perm = GruppLista(x).eGrupp = clsLoadCombBridge.enumGrupp.eGrupp_perm
                        Snittkrafter.GetSnittKraftsVektor(AddImperfekt, idxSnittkraft, Laster, perm)

                        LogFileskv.AdRow(Snittkrafter.LastText & vbTab _
                                        & Lastfaktor.ToString("#0.00") & vbTab _
                                        & Laster(0).ToString("#0.0") & vbTab _
                                        & Laster(1).ToString("#0.0") & vbTab _
                                        & Laster(2).ToString("#0.0") & vbTab _
                                        & Laster(3).ToString("#0.0") & vbTab _
                                        & Laster(4).ToString("#0.0") & vbTab _
                                        & Snittkrafter.Px_lagerfriktion.ToString("#0.0") & vbTab _
                                        & Snittkrafter.Mx_snedstallning.ToString("#0.0") & vbTab _
                                        & Snittkrafter.My_snedstallning.ToString("#0.0"))

                        ' Self-weight is recorded even when its factor is 0. The Pz share kept
                        ' here is taken back out of the total before the second-order step.
                        If Snittkrafter.Last = clsLoadType.enumStandard.Egentyngd_d Then
                            mLastFaktor_Egentyngd_d(idxSnittkraft) = Lastfaktor
                            PZ_Egentyngd_d(idxSnittkraft) += Laster(4) * Lastfaktor
                        End If
                        ' A zero design factor leaves out the SLS contribution as well, even when
                        ' Lastfaktor_envelop is not zero.
                        If Lastfaktor <> 0 Then
                            For i As Integer = 0 To 5
                                Resultat(idxSnittkraft, i) += Laster(i) * Lastfaktor
                                ResultatSLSQP(idxSnittkraft, i) += Laster(i) * Lastfaktor_envelop
                            Next
                        End If
                    End If
                End If
            Next

            ' 6.      nu vet vi vilken variabel huvudlasten som ska initieras
            For huvudGrupp As clsLoadCombBridge.enumGrupp = clsLoadCombBridge.enumGrupp.eGrupp_grp_1a To clsLoadCombBridge.enumGrupp.eGrupp_grp_2

                ' 7.      Plocka lastvektor med Pz min/max
                For idxKraft As Integer = 0 To Snittkrafter.Antal - 1
                    ' Gives every used force index a fresh factor array for this group. Ingar is
                    ' not cleared here.
                    PL(huvudGrupp, idxKraft).Initialize()
                Next

                ' Groups that are not part of the combination keep no vector and no main load, and
                ' step 9 skips them.
                If Comb.GruppIngar(huvudGrupp) Then

                    ' 7b.     Enveloppa lastvektor Pz med Mx eller My max eller min beroende på SnittkraftTyp och huvudlast
                    For q = 0 To 5 '       nollställ maxlasten för aktuell huvudlast
                        For huvudLast As clsLoadCombBridge.enumHuvudLast = clsLoadCombBridge.enumHuvudLast.eHuvudLast_grp_1a To clsLoadCombBridge.enumHuvudLast.eHuvudLast_grp_2
                            Laster_Huvudlast(huvudLast, q) = 0
                        Next '  vi behöver alla som kandidater för att hitta max/min
                        Laster_Huvudlast_1a(huvudGrupp, q) = 0
                    Next

                    ' Clears membership for all 801 slots, so leftovers from an earlier type or
                    ' group cannot be logged in step 9.
                    For q = 0 To 800 '     initiera lastlistan (utan vektorer)
                        PL(huvudGrupp, q).Ingar = False
                    Next

                    For x = 0 To GruppListaAntal - 1
                        Snittkrafter.Current = GruppLista(x).PekareSnittkraft
                        Comb.Current = GruppLista(x).PekareLastkomb
                        zDefSigmaMN = SigmaMNCur(x)
                        ' Perm entries always pass. Other entries must have the right flag (max or
                        ' var when maximising, min or var when minimising) and a raw stress
                        ' pointing the same way.
                        If zEnvelop(x) = enumEnvelop.envelop_perm Then
                            bEnvelopInvers = True
                        ElseIf bInvers Then
                            bEnvelopInvers = ((zEnvelop(x) = enumEnvelop.envelop_max) Or (zEnvelop(x) = enumEnvelop.envelop_var)) And zDefSigmaMN > 0
                        Else
                            bEnvelopInvers = ((zEnvelop(x) = enumEnvelop.envelop_min) Or (zEnvelop(x) = enumEnvelop.envelop_var)) And zDefSigmaMN < 0
                        End If


                        If bEnvelopInvers Then
                            ' Only entries of this main group or of the general variable group are
                            ' gathered here. Permanent entries were already summed in step 5.
                            If GruppLista(x).eGrupp = huvudGrupp Or GruppLista(x).eGrupp = clsLoadCombBridge.enumGrupp.eGrupp_var Then

                                ' Vi initierar lastvektorn för huvudlasten och de bundna lasterna
                                PL(huvudGrupp, Snittkrafter.Current).Ingar = True

                                perm = GruppLista(x).eGrupp = clsLoadCombBridge.enumGrupp.eGrupp_perm
                                Snittkrafter.GetSnittKraftsVektor(AddImperfekt, idxSnittkraft, Laster, perm)

                                For huvudLast As clsLoadCombBridge.enumHuvudLast = clsLoadCombBridge.enumHuvudLast.eHuvudLast_grp_1a To clsLoadCombBridge.enumHuvudLast.eHuvudLast_grp_2
                                    If Comb.HuvudLastIngar(huvudLast) Then

                                        ' The load is factored with the upper factor only under
                                        ' the main load of its own combination. Under every other
                                        ' main load it gets Last_Faktor_Min for kritSSLV, so each
                                        ' main-load candidate sees the others as accompanying
                                        ' loads.
                                        If huvudLast = Comb.Huvudlast Then
                                            Lastfaktor = Comb(kritSSL)
                                        Else
                                            Lastfaktor = Comb.Last_Faktor_Min(kritSSLV)
                                        End If

                                        If Lastfaktor <> 0 Then

                                            ' Keeps the factor for each main load, so that step 9
                                            ' can log the factor of the main load finally chosen.
                                            PL(huvudGrupp, Snittkrafter.Current).LastFaktor(huvudLast) = Lastfaktor

                                            ' Laster_Huvudlast(huvudLast, q) Enveloppad lastvektorn för huvudlasten
                                            For q = 0 To 5
                                                Laster_Huvudlast(huvudLast, q) += Laster(q) * Lastfaktor
                                            Next
                                        End If
                                    End If
                                Next

                            End If
                        End If
                    Next

                    '8.      Välj huvudlasten med extrem SigmaM-Navier
                    If bInvers Then
                        ' Starting values far outside any expected stress, so that the first
                        ' candidate that counts always replaces them.
                        SigmaMNExt = -100000000.0F
                    Else
                        SigmaMNExt = +100000000.0F
                    End If

                    For huvudLast As clsLoadCombBridge.enumHuvudLast = clsLoadCombBridge.enumHuvudLast.eHuvudLast_grp_1a To clsLoadCombBridge.enumHuvudLast.eHuvudLast_grp_2
                        If Comb.HuvudLastIngar(huvudLast) Then
                            For i = 0 To 5
                                Laster(i) = Laster_Huvudlast(huvudLast, i)
                            Next
                            ' Scores each main load by the stress of its whole factored vector.
                            ' Results within 1e-6 of zero are skipped, so a main load with no
                            ' effect is never picked.
                            zDefSigmaMN = SigmaNavier(idxSnittkraft, Laster)
                            ' Vi gör detta endast för att undvika fel vid tangering
                            If Math.Abs(zDefSigmaMN) > 0.000001 Then
                                If bInvers Then
                                    If zDefSigmaMN > SigmaMNExt Then
                                        SigmaMNExt = zDefSigmaMN
                                        zHuvudlast = huvudLast
                                    End If
                                Else
                                    If zDefSigmaMN < SigmaMNExt Then
                                        SigmaMNExt = zDefSigmaMN
                                        zHuvudlast = huvudLast
                                    End If
                                End If
                            End If
                        End If
                    Next
                    ' If no main load passed the test, zHuvudlast keeps its earlier value, and
                    ' that main load's vector is copied.
                    For q = 0 To 5
                        Laster_Huvudlast_1a(huvudGrupp, q) = Laster_Huvudlast(zHuvudlast, q)
                    Next
                    quPL(huvudGrupp) = zHuvudlast

                End If
            Next

            '9.      Identifiera maximal Lastkombination
            If bInvers Then
                SigmaMNExt = -100000000.0F
            Else
                SigmaMNExt = +100000000.0F
            End If
            ' 0 means no group has been chosen. If it stays 0, nothing is logged, and the row at
            ' index 0 of Laster_Huvudlast_1a is still added to Resultat below.
            zHuvudgrupp = CType(0, clsLoadCombBridge.enumGrupp)

            For huvudGrupp As clsLoadCombBridge.enumGrupp = clsLoadCombBridge.enumGrupp.eGrupp_grp_1a To clsLoadCombBridge.enumGrupp.eGrupp_grp_2
                If Comb.GruppIngar(huvudGrupp) Then

                    For q = 0 To 5
                        Laster(q) = Laster_Huvudlast_1a(huvudGrupp, q)
                    Next
                    zDefSigmaMN = SigmaNavier(idxSnittkraft, Laster)
                    ' Vi gör detta endast för att undvika fel vid tangering
                    If Math.Abs(zDefSigmaMN) > 0.000001 Then
                        If bInvers Then
                            If zDefSigmaMN > SigmaMNExt Then
                                SigmaMNExt = zDefSigmaMN
                                zHuvudgrupp = huvudGrupp
                            End If
                        Else
                            If zDefSigmaMN < SigmaMNExt Then
                                SigmaMNExt = zDefSigmaMN
                                zHuvudgrupp = huvudGrupp
                            End If
                        End If
                    End If
                End If
            Next

            ' Logs each load of the winning group one row at a time. These vectors are only
            ' reported, because the group's combined vector is added below in a single step.
            If zHuvudgrupp <> 0 Then
                For idxKraft As Integer = 0 To 800
                    If PL(zHuvudgrupp, idxKraft).Ingar Then

                        Snittkrafter.Current = idxKraft

                        ' 1a. Man måste redovisa laster i lastkombinationskanvasen,
                        perm = False
                        ' The vector is rebuilt as non-permanent, the same way it was gathered in
                        ' step 7.
                        Snittkrafter.GetSnittKraftsVektor(AddImperfekt, idxSnittkraft, Laster, perm)

                        ' Looks up the factor under the main load that step 8 chose for this
                        ' group. The Lastpabank factor is taken from that same value.
                        Lastfaktor = PL(zHuvudgrupp, Snittkrafter.Current).LastFaktor(quPL(zHuvudgrupp))
                        ' Spara "Lastpabank" lastfaktor
                        If Snittkrafter.Last = clsLoadType.enumStandard.Lastpabank Then mLastFaktor_Lastpabank(idxSnittkraft) = Lastfaktor
                        LogFileskv.AdRow(Snittkrafter.LastText & vbTab _
                                        & Lastfaktor.ToString("#0.00") & vbTab _
                                        & Laster(0).ToString("#0.0") & vbTab _
                                        & Laster(1).ToString("#0.0") & vbTab _
                                        & Laster(2).ToString("#0.0") & vbTab _
                                        & Laster(3).ToString("#0.0") & vbTab _
                                        & Laster(4).ToString("#0.0") & vbTab _
                                        & Snittkrafter.Px_lagerfriktion.ToString("#0.0") & vbTab _
                                        & Snittkrafter.Mx_snedstallning.ToString("#0.0") & vbTab _
                                        & Snittkrafter.My_snedstallning.ToString("#0.0"))

                    End If
                Next
            End If

            ' Adds the variable part to the permanent sum from step 5, giving the total before any
            ' second-order step.
            For q = 0 To 5
                Resultat(idxSnittkraft, q) += Laster_Huvudlast_1a(zHuvudgrupp, q)
            Next

            '10. Summa
            LogSigmaMNrad = "SUMMA:" & szSnittkraftTyp(idxSnittkraft) & vbTab & vbTab

            For q = 0 To 5
                ' The format "#.0" writes a zero value as ".0".
                LogSigmaMNrad &= Resultat(idxSnittkraft, q).ToString("#.0") & vbTab
            Next

            LogFileskv.AdRow(LogSigmaMNrad)

            '11. Md2ord
            If Math.Abs(Resultat(idxSnittkraft, 1)) > 0.001 Then
                ' Runs only when |Mx| is above 0.001. The axial force passed in leaves out
                ' self-weight. The first-order Mx is replaced by the result, with the SLS moment
                ' as the third argument.
                Resultat(idxSnittkraft, 1) = cyraDex.Construction.Lasteffekt.Md2ordning.MEd2ordnx_x(Resultat(idxSnittkraft, 4) - PZ_Egentyngd_d(idxSnittkraft),
                                                                             Resultat(idxSnittkraft, 1),
                                                                             ResultatSLSQP(idxSnittkraft, 1))
            End If

            If Math.Abs(Resultat(idxSnittkraft, 3)) > 0.001 Then
                ' Does the same for My in column 3, using the y-direction routine.
                Resultat(idxSnittkraft, 3) = cyraDex.Construction.Lasteffekt.Md2ordning.MEd2ordny_y(Resultat(idxSnittkraft, 4) - PZ_Egentyngd_d(idxSnittkraft),
                                                                             Resultat(idxSnittkraft, 3),
                                                                             ResultatSLSQP(idxSnittkraft, 3))
            End If

            LogSigmaMNrad = "M2ordn:" & szSnittkraftTyp(idxSnittkraft) & vbTab & vbTab
            For q = 0 To 5
                LogSigmaMNrad &= Resultat(idxSnittkraft, q).ToString("#.0") & vbTab
            Next
            LogSigmaMNrad &= ResultatSLSQP(idxSnittkraft, 1).ToString("0") & vbTab _
                        & "L0_y_y=" & cyraDex.Construction.Lasteffekt.Md2ordning.L0_y_y.ToString("0") & vbTab _
                        & "NB_y_y=" & cyraDex.Construction.Lasteffekt.Md2ordning.NB_y_y.ToString("0") & vbTab _
                        & ResultatSLSQP(idxSnittkraft, 3).ToString("0") & vbTab _
                        & "L0_x_x=" & cyraDex.Construction.Lasteffekt.Md2ordning.L0_x_x.ToString("0") & vbTab _
                        & "NB_x_x=" & cyraDex.Construction.Lasteffekt.Md2ordning.NB_x_x.ToString("0")
            ' Read after both second-order calls. If neither call ran for this type, these are
            ' whatever values Md2ordning already held.
            mNB_y_y(idxSnittkraft) = cyraDex.Construction.Lasteffekt.Md2ordning.NB_y_y
            mL0_y_y(idxSnittkraft) = cyraDex.Construction.Lasteffekt.Md2ordning.L0_y_y
            mNB_x_x(idxSnittkraft) = cyraDex.Construction.Lasteffekt.Md2ordning.NB_x_x
            mL0_x_x(idxSnittkraft) = cyraDex.Construction.Lasteffekt.Md2ordning.L0_x_x
            LogFileskv.AdRow(LogSigmaMNrad)
            LogFileskv.AdRow(" ")

        Next

    End Sub

    ''' <summary>
    ''' Copies the six columns of the chosen type's row. radVektor must have at least 6 elements,
    ''' and the values come from the last Kombinera call.
    ''' </summary>
    Public Sub GetResult(ByVal eSnittkraftTyp As enumSnittkraftTyp, ByRef radVektor() As Single)
        For i As Integer = 0 To 5
            radVektor(i) = Resultat(eSnittkraftTyp, i)
        Next
    End Sub
End Class
