' Builds load totals for a stack of floors held in a fixed array of clsLastVaning slots, and turns
' them into per-floor combined loads for several load combinations. Floors are added, copied,
' deleted and selected through CurrentVaning, which also keeps LastVaning pointing at the selected
' slot. Calc must run first. CalcLastkombGrp sums each floor's rows into LastkombGrp; SummaVaning
' then calls CalcAlpha_n for each floor and fills Pz by summing that floor and every higher-index
' floor. The Pz_, Gk, Qk and alhpa_ functions only read these arrays for the current floor.
' SetIndataParam and GetIndataParam move the floor count, switches and rows to and from the shared
' cyraDex input store.
Option Explicit On
Public Class clsLastnedrakning
    Public LastVaning As clsLastVaning
    Public FloorLoad As clsFloorLoad
    Public SafetyClass As clsLoadSafetyClass
    Public omAlpha_a As clsCheckJN
    Public omAlpha_n As clsCheckJN
    Public Report As clsRapport
    Public EcNad As clsEcNad
    ''' <summary>
    ''' Number of groups that CalcLastkombGrp resets and fills and that SummaVaning loops over. With
    ''' the value 1, only group column 1 of LastkombGrp takes part, although CalcAlpha_n walks
    ''' columns 1 to 3.
    ''' </summary>
    Const nGrp As Integer = 1

    ''' <summary>
    ''' Column index into the second dimension of Pz. SummaVaning writes only eULS_STR_610a,
    ''' eULS_STR_610b, the three eSLS entries and eOlyckslast, so the other two columns keep their
    ''' default of 0.
    ''' </summary>
    Public Enum enumLastKomb
        eULS_EQU_610 = 0
        eULS_STR_610a = 1
        eULS_STR_610b = 2
        eULS_GEO_610 = 3
        eSLS_Karakteristisk = 4
        eSLS_Frekvent = 5
        eSLS_Kvasipermanent = 6
        eOlyckslast = 7
    End Enum
    ''' <summary>
    ''' Per-floor, per-group totals built by CalcLastkombGrp. Gk is summed over the floor's
    ''' EgentyngdRad rows, and Qk0, Qk and the psi variants are sums over the group's NyttigLastRad
    ''' rows. NyttigLastTyp, psi0 and om_alhpa_n come from the rows and steer CalcAlpha_n, which
    ''' writes alhpa_n.
    ''' </summary>
    Public Structure TypeLastKombGrp
        Public Gk As Single
        Public Definierad As Boolean
        Public Qk0 As Single
        Public Qk As Single
        Public Qk_psi0 As Single
        Public Qk_psi1 As Single
        Public Qk_psi2 As Single
        Public Qk_alhpa_n As Single
        Public psi0 As Single
        Public NyttigLastTyp As enumNyttigLastRad
        Public om_alhpa_n As Boolean
        Public alhpa_n As Single

    End Structure

    ''' <summary>
    ''' Floor slots 0 to 50. Only indices 0 to m_Antal are in use, and any index above 50 raises
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private m_pLastVaning(50) As clsLastVaning
    ''' <summary>
    ''' Index of the selected floor, or -1 when none is selected. The Pz_ and Gk-style functions
    ''' read at this index, so they fail while it is -1.
    ''' </summary>
    Private m_CurrentVaning As Int16
    ''' <summary>
    ''' Highest used slot index, not a count. -1 means no floors, and antal adds 1 to report the
    ''' count.
    ''' </summary>
    Private m_Antal As Int16
    ''' <summary>
    ''' Results of SummaVaning, indexed by floor and by enumLastKomb value.
    ''' </summary>
    Private Pz(50, 7) As Single
    ''' <summary>
    ''' Column 0 of the second dimension is never written by the shown code. Groups use columns 1 to
    ''' 3, and a row's Grp.num is used directly as the column.
    ''' </summary>
    Private LastkombGrp(50, 3) As TypeLastKombGrp
    ''' <summary>
    ''' Each floor's alhpa_n, copied by CalcAlpha_n at the moment that floor is its starting floor;
    ''' alhpa_n() reports this copy.
    ''' </summary>
    Private LastkombGrpAlpha_n(50, 3) As Single
    ''' <summary>
    ''' Indexed by the numeric value of enumNyttigLastRad. For a group of that type, this flag
    ''' selects which branch SummaVaning takes in every combination block.
    ''' </summary>
    Private m_bSnowLoad(50) As Boolean
    Private m_bCalc As Boolean


    ''' <summary>
    ''' Must run after New has created omAlpha_a and omAlpha_n, since it sets their Value. It leaves
    ''' both alpha switches on and fills m_Bsnowload.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        Dim pos As enumNyttigLastRad
        m_CurrentVaning = -1
        m_Antal = -1

        omAlpha_a.Value = True
        omAlpha_n.Value = True

        ' The two loops mark slots by enumNyttigLastRad value: from eNyttigLast_Snozon_10 up to 8
        ' as True, and from eNyttigLast_A_Bjalklag up to 30 as False. Slots outside both ranges
        ' keep the Boolean default False.
        For pos = enumNyttigLastRad.eNyttigLast_Snozon_10 To CType(8, enumNyttigLastRad)
            m_bSnowLoad(pos) = True
        Next pos
        For pos = enumNyttigLastRad.eNyttigLast_A_Bjalklag To CType(30, enumNyttigLastRad)
            m_bSnowLoad(pos) = False
        Next pos
        m_bCalc = True
    End Sub
    ''' <summary>
    ''' Creates the owned helper objects before calling Class_Initialize_Renamed, which writes to
    ''' omAlpha_a and omAlpha_n and would fail on Nothing.
    ''' </summary>
    Public Sub New()
        FloorLoad = New clsFloorLoad
        SafetyClass = New clsLoadSafetyClass
        omAlpha_a = New clsCheckJN
        omAlpha_n = New clsCheckJN
        Report = New clsRapport
        EcNad = New clsEcNad
        Class_Initialize_Renamed()
    End Sub

    Public Property CurrentVaning() As Int16
        Get
            CurrentVaning = m_CurrentVaning
        End Get
        Set(ByVal Value As Int16)
            ' A value past the last used slot creates a new clsLastVaning there and makes it the
            ' last slot. Add and copy pass m_Antal + 1, so the list grows one slot at a time. A
            ' value at or below m_Antal only selects the existing floor.
            If Value > m_Antal Then 'New Item
                m_pLastVaning(Value) = New clsLastVaning
                m_Antal = Value
            End If
            m_CurrentVaning = Value
            ' LastVaning is kept equal to the selected slot so callers can edit the current floor
            ' through it.
            LastVaning = m_pLastVaning(Value)
        End Set
    End Property
    ''' <summary>
    ''' Alias of CurrentVaning for list-style callers, so setting it past the last floor creates a
    ''' floor too.
    ''' </summary>
    Public Property ListIndex() As Int16
        Get
            ListIndex = m_CurrentVaning
        End Get
        Set(ByVal Value As Int16)
            CurrentVaning = Value
        End Set
    End Property
    ''' <summary>
    ''' Drops every floor and clears the selection, so antal then reports 0.
    ''' </summary>
    Public Sub Init()
        For i As Int16 = 0 To m_Antal
            m_pLastVaning(i) = Nothing
        Next
        m_CurrentVaning = -1
        m_Antal = -1
    End Sub
    ''' <summary>
    ''' Number of floors, e.g. 3 when slots 0 to 2 are in use.
    ''' </summary>
    Public ReadOnly Property antal() As Int16
        Get
            antal = m_Antal + 1
        End Get
    End Property
    ''' <summary>
    ''' Appends an empty floor and selects it through the CurrentVaning setter.
    ''' </summary>
    Public Sub Add()
        CurrentVaning = m_Antal + 1
    End Sub
    ''' <summary>
    ''' Appends a duplicate of the selected floor and leaves the duplicate selected. A floor must be
    ''' selected first, since m_CurrentVaning of -1 would index slot -1.
    ''' </summary>
    Public Sub copy()
        Dim indx_i, indx_j As Int16
        Dim Vaning As Int16
        Vaning = m_CurrentVaning 'source copy
        ' The setter creates the new slot and moves m_CurrentVaning to it, so from here
        ' m_CurrentVaning is the destination and Vaning the source.
        CurrentVaning = m_Antal + 1 ' destination copy
        m_pLastVaning(m_CurrentVaning).text = "Kopiera" + m_pLastVaning(Vaning).text

        ' Both floors' row cursors are set to the same index before each copy call, so source row
        ' i is handed to the destination's row i. The NyttigLast loop below uses the same pairing.
        For indx_i = 0 To m_pLastVaning(Vaning).AntalRader_Egentyngd - 1
            m_pLastVaning(Vaning).EgentyngdRad_Current = indx_i
            m_pLastVaning(m_CurrentVaning).EgentyngdRad_Current = indx_i
            m_pLastVaning(Vaning).EgentyngdRad.copy(m_pLastVaning(m_CurrentVaning).EgentyngdRad)
        Next indx_i
        For indx_j = 0 To m_pLastVaning(Vaning).AntalRader_NyttigLast - 1
            m_pLastVaning(Vaning).NyttigLastRad_Current = indx_j
            m_pLastVaning(m_CurrentVaning).NyttigLastRad_Current = indx_j
            m_pLastVaning(Vaning).NyttigLastRad.copy(m_pLastVaning(m_CurrentVaning).NyttigLastRad)
        Next indx_j
        LastVaning = m_pLastVaning(m_CurrentVaning)
    End Sub
    ''' <summary>
    ''' Removes the selected floor. With none selected, m_CurrentVaning of -1 would make the loop
    ''' write slot -1 and fail.
    ''' </summary>
    Public Sub Delete()
        Dim j As Int16
        ' Decrementing first makes the loop's last read, j + 1, land on the old last slot.
        m_Antal -= 1
        ' Later floors shift down one slot over the deleted one. CurrentVaning keeps its index and
        ' so now addresses the floor that followed, or the new last floor if the last was deleted.
        For j = m_CurrentVaning To m_Antal
            m_pLastVaning(j) = m_pLastVaning(j + 1)
        Next
        ' Deleting the only floor leaves m_Antal at -1, so this clamps the selection to -1 and
        ' LastVaning becomes Nothing below.
        If m_CurrentVaning > m_Antal Then m_CurrentVaning = m_Antal
        If m_CurrentVaning >= 0 Then
            LastVaning = m_pLastVaning(m_CurrentVaning)
        Else
            LastVaning = Nothing
        End If

    End Sub
    Public Sub Update()

    End Sub
    ''' <summary>
    ''' Order matters: SummaVaning reads the group totals that CalcLastkombGrp has just rebuilt, so
    ''' calling it alone uses totals from the previous run.
    ''' </summary>
    Public Sub Calc()
        Call CalcLastkombGrp()
        Call SummaVaning()
    End Sub

    ''' <summary>
    ''' Rebuilds LastkombGrp for every floor from its rows in three passes. The first sums
    ''' EgentyngdRad Gk into each group, the second decides per group whether alpha_n may apply, and
    ''' the third sums the NyttigLastRad values into the group each row names. Every slot from 0 to
    ''' m_Antal must hold a floor, since each is dereferenced.
    ''' </summary>
    Public Sub CalcLastkombGrp()
        Dim indx_i, indx_j, indx_k As Int16
        Dim bdefNyttigLast(3) As Boolean

        For indx_i = 0 To m_Antal
            ' Only groups 1 to nGrp are reset here. Setting NyttigLastTyp to eNyttigLast_Snozon_10
            ' acts as an unset marker that the third pass replaces with a row's type.
            For indx_j = 1 To nGrp
                LastkombGrp(indx_i, indx_j).Gk = 0
                LastkombGrp(indx_i, indx_j).Definierad = False
                LastkombGrp(indx_i, indx_j).Qk0 = 0
                LastkombGrp(indx_i, indx_j).Qk = 0
                LastkombGrp(indx_i, indx_j).Qk_psi0 = 0
                LastkombGrp(indx_i, indx_j).Qk_psi1 = 0
                LastkombGrp(indx_i, indx_j).Qk_psi2 = 0
                LastkombGrp(indx_i, indx_j).NyttigLastTyp = enumNyttigLastRad.eNyttigLast_Snozon_10
                ' Each group's alpha_n flag starts True on every floor, and only the next pass can
                ' switch it off.
                bdefNyttigLast(indx_j) = True
            Next indx_j
            ' Every EgentyngdRad row adds its Gk to every group, so rows of 4.0 and 2.5 give each
            ' group Gk = 6.5.
            For indx_j = 0 To m_pLastVaning(indx_i).AntalRader_Egentyngd - 1
                m_pLastVaning(indx_i).EgentyngdRad_Current = indx_j
                For indx_k = 1 To nGrp
                    LastkombGrp(indx_i, indx_k).Gk += m_pLastVaning(indx_i).EgentyngdRad.Gk
                Next indx_k
            Next indx_j
            ' Once a group's flag is False it is never tested again. It therefore ends True only
            ' if every row in that group has Snowload False and om_alhpa_n True; a single row
            ' failing either test turns it off for the whole group on this floor.
            For indx_j = 0 To m_pLastVaning(indx_i).AntalRader_NyttigLast - 1
                m_pLastVaning(indx_i).NyttigLastRad_Current = indx_j
                indx_k = m_pLastVaning(indx_i).NyttigLastRad.Grp.num
                If bdefNyttigLast(indx_k) Then
                    If m_pLastVaning(indx_i).NyttigLastRad.Snowload Then
                        bdefNyttigLast(indx_k) = False
                    Else
                        bdefNyttigLast(indx_k) = m_pLastVaning(indx_i).NyttigLastRad.om_alhpa_n
                    End If
                End If
            Next indx_j
            ' A row's Grp.num selects the LastkombGrp column directly, so it has to lie within 0
            ' to 3.
            For indx_j = 0 To m_pLastVaning(indx_i).AntalRader_NyttigLast - 1
                m_pLastVaning(indx_i).NyttigLastRad_Current = indx_j
                ' Each row is recalculated with the current alpha_a switch before its values are
                ' summed.
                m_pLastVaning(indx_i).NyttigLastRad.Calc(omAlpha_a.Value)
                indx_k = m_pLastVaning(indx_i).NyttigLastRad.Grp.num
                ' Type and psi0 are taken from the first row that finds the marker still set. A
                ' row whose own type equals the marker leaves the slot open for the next row.
                If LastkombGrp(indx_i, indx_k).NyttigLastTyp = enumNyttigLastRad.eNyttigLast_Snozon_10 Then
                    LastkombGrp(indx_i, indx_k).NyttigLastTyp = m_pLastVaning(indx_i).NyttigLastRad.Lista.Index
                    LastkombGrp(indx_i, indx_k).psi0 = m_pLastVaning(indx_i).NyttigLastRad.psi0
                End If
                LastkombGrp(indx_i, indx_k).Definierad = True

                ' Values from all rows in a group add up, e.g. two rows with Qk 2.0 and 1.5 give
                ' the group Qk = 3.5.
                LastkombGrp(indx_i, indx_k).Qk0 += m_pLastVaning(indx_i).NyttigLastRad.Qk0

                LastkombGrp(indx_i, indx_k).Qk += m_pLastVaning(indx_i).NyttigLastRad.Qk
                LastkombGrp(indx_i, indx_k).Qk_psi0 += m_pLastVaning(indx_i).NyttigLastRad.Qk_psi0
                LastkombGrp(indx_i, indx_k).Qk_psi1 += m_pLastVaning(indx_i).NyttigLastRad.Qk_psi1
                LastkombGrp(indx_i, indx_k).Qk_psi2 += m_pLastVaning(indx_i).NyttigLastRad.Qk_psi2
                ' Copies the group flag decided in the second pass; CalcAlpha_n counts only groups
                ' where this is True.
                LastkombGrp(indx_i, indx_k).om_alhpa_n = bdefNyttigLast(indx_k)

            Next indx_j
        Next indx_i


    End Sub

    ''' <summary>
    ''' Fills Pz for every floor: Pz(i, combination) sums floor i and every floor with a higher
    ''' index, so floor 0 carries the most. Each block evaluates one sum per group and keeps the
    ''' largest. Where two blocks share a combination, the second can only raise the first block's
    ''' value. The hText strings feed Debug.Print only and do not affect Pz.
    ''' </summary>
    Public Sub SummaVaning()
        Dim indx_i, indx_j As Int16
        Dim PZ_610a As Single
        Dim PZ_610b As Single
        Dim PZ_Snolast As Single
        Dim PZ_Snolast_alpha_a As Single
        Dim PZ_Snolast_alpha_n As Single
        Dim Faktor As Single
        Dim hText As String
        Dim indx_k As Int16

        Dim SafetyClass_Gammad As Single
        ' Gammad multiplies every ULS term, while the eSLS and eOlyckslast sums use unfactored Gk
        ' and Qk values.
        SafetyClass_Gammad = SafetyClass.Gammad
        For indx_i = 0 To m_Antal
            ' alhpa_n depends on how many flagged floors lie from indx_i upward, so it is
            ' recomputed for each starting floor before the sums below use it.
            Call CalcAlpha_n(indx_i)
            Diagnostics.Debug.Print(vbCrLf + "ULS_STR_610a" + " Egentyngd huvudlast #" & indx_i.ToString("0"))
            ' Reset per floor so that Max compares only sums from this run; a sum below 0 is
            ' clamped to 0 by Max.
            Pz(indx_i, enumLastKomb.eULS_STR_610a) = 0
            For indx_k = 1 To nGrp
                PZ_610a = 0
                hText = Nothing
                For indx_j = indx_i To m_Antal
                    ' With eq610a_std set, only the factored Gk is summed. Otherwise each floor
                    ' adds Gammad*1.35*Gk + Gammad*1.5*Qk_psi0; e.g. Gammad 1.0, Gk 10 and Qk_psi0
                    ' 2 give 13.5 + 3.0 = 16.5.
                    If EcNad.eq610a_std Then
                        PZ_610a += (SafetyClass_Gammad * 1.35 * LastkombGrp(indx_j, indx_k).Gk)
                        hText += "#" & indx_j.ToString("0") & "(" & SafetyClass_Gammad.ToString("0.00") & "*1.2*" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") "
                        hText += vbCrLf
                    Else
                        PZ_610a += (SafetyClass_Gammad * 1.35 * LastkombGrp(indx_j, indx_k).Gk + SafetyClass_Gammad * 1.5 * LastkombGrp(indx_j, indx_k).Qk_psi0)
                        hText += "#" & indx_j.ToString("0") & "(" & SafetyClass_Gammad.ToString("0.00") & "*1.35*" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & SafetyClass_Gammad.ToString("0.00") & "*1.5*" & LastkombGrp(indx_j, indx_k).Qk_psi0.ToString("0.00") & ")"
                        hText += vbCrLf
                    End If
                Next indx_j
                Pz(indx_i, enumLastKomb.eULS_STR_610a) = System.Math.Max(Pz(indx_i, enumLastKomb.eULS_STR_610a), PZ_610a)
                Diagnostics.Debug.Print(indx_i & vbTab & hText & "Pz=" & Pz(indx_i, enumLastKomb.eULS_STR_610a).ToString("0.00"))
            Next indx_k

            Diagnostics.Debug.Print(vbCrLf + "ULS_STR_610b" + " Taklasten huvudlast #" & indx_i.ToString("0"))
            Pz(indx_i, enumLastKomb.eULS_STR_610b) = 0
            For indx_k = 1 To nGrp
                PZ_610b = 0
                hText = Nothing
                For indx_j = indx_i To m_Antal
                    ' Groups whose type is flagged in m_bSnowLoad use full Qk here, and all other
                    ' groups use Qk_psi0, both with 1.2 on Gk. With Gammad 1.0, Gk 10 and Qk 3,
                    ' the flagged branch adds 12 + 4.5 = 16.5.
                    If m_bSnowLoad(LastkombGrp(indx_j, indx_k).NyttigLastTyp) Then
                        PZ_610b += (SafetyClass_Gammad * 1.2 * LastkombGrp(indx_j, indx_k).Gk + SafetyClass_Gammad * 1.5 * LastkombGrp(indx_j, indx_k).Qk)
                        hText += "#" & indx_j.ToString("0") & "(" & SafetyClass_Gammad.ToString("0.00") & "*1.2*" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & SafetyClass_Gammad.ToString("0.00") & "*1.5*" & LastkombGrp(indx_j, indx_k).Qk.ToString("0.00") & ")"
                        hText += vbCrLf
                    Else
                        PZ_610b += (SafetyClass_Gammad * 1.2 * LastkombGrp(indx_j, indx_k).Gk + SafetyClass_Gammad * 1.5 * LastkombGrp(indx_j, indx_k).Qk_psi0)
                        hText += "#" & indx_j.ToString("0") & "(" & SafetyClass_Gammad.ToString("0.00") & "*1.2*" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & SafetyClass_Gammad.ToString("0.00") & "*1.5*" & LastkombGrp(indx_j, indx_k).Qk_psi0.ToString("0.00") & ")"
                        hText += vbCrLf
                    End If
                Next indx_j
                Pz(indx_i, enumLastKomb.eULS_STR_610b) = System.Math.Max(Pz(indx_i, enumLastKomb.eULS_STR_610b), PZ_610b)
                Diagnostics.Debug.Print(indx_i & vbTab & hText & "Pz=" & Pz(indx_i, enumLastKomb.eULS_STR_610b).ToString("0.00"))
            Next indx_k

            Diagnostics.Debug.Print(vbCrLf + "ULS_STR_610b" + " : Nyttig last huvudlast #" & indx_i.ToString("0"))

            ' Second block of eULS_STR_610b. Flagged groups now take Qk_psi0, and flagged floors
            ' add the same Faktor to all three sums. Other groups are summed three ways in
            ' parallel: with Qk, with Qk0*alhpa_n and with Qk*alhpa_n.
            For indx_k = 1 To nGrp
                PZ_Snolast_alpha_a = 0
                PZ_Snolast_alpha_n = 0
                PZ_610b = 0
                hText = Nothing
                For indx_j = indx_i To m_Antal
                    If m_bSnowLoad(LastkombGrp(indx_j, indx_k).NyttigLastTyp) Then
                        Faktor = SafetyClass_Gammad * 1.2 * LastkombGrp(indx_j, indx_k).Gk + SafetyClass_Gammad * 1.5 * LastkombGrp(indx_j, indx_k).Qk_psi0
                        hText += "#" & indx_j.ToString("0") & "(" & SafetyClass_Gammad.ToString("0.00") & "*1.2*" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & SafetyClass_Gammad.ToString("0.00") & "*1.5*" & LastkombGrp(indx_j, indx_k).Qk_psi0.ToString("0.00") & ")"
                        hText += vbCrLf
                        PZ_Snolast_alpha_a = PZ_Snolast_alpha_a + Faktor
                        PZ_Snolast_alpha_n = PZ_Snolast_alpha_n + Faktor
                        PZ_610b = PZ_610b + Faktor
                    Else
                        PZ_Snolast_alpha_a += (SafetyClass_Gammad * 1.2 * LastkombGrp(indx_j, indx_k).Gk + SafetyClass_Gammad * 1.5 * LastkombGrp(indx_j, indx_k).Qk)
                        hText += "#" & indx_j.ToString("0") & "/alpha_a(" & SafetyClass_Gammad.ToString("0.00") & "*1.2*" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & SafetyClass_Gammad.ToString("0.00") & "*1.5*" & LastkombGrp(indx_j, indx_k).Qk.ToString("0.00") & ")"
                        hText += vbCrLf
                        PZ_Snolast_alpha_n += (SafetyClass_Gammad * 1.2 * LastkombGrp(indx_j, indx_k).Gk + SafetyClass_Gammad * 1.5 * LastkombGrp(indx_j, indx_k).Qk0 * LastkombGrp(indx_j, indx_k).alhpa_n)
                        hText += "#" & indx_j.ToString("0") & "/alpha_n(" & SafetyClass_Gammad.ToString("0.00") & "*1.2*" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & SafetyClass_Gammad.ToString("0.00") & "*1.5*" & LastkombGrp(indx_j, indx_k).Qk0.ToString("0.00") & "*" & LastkombGrp(indx_j, indx_k).alhpa_n & ")"
                        hText += vbCrLf
                        PZ_610b += (SafetyClass_Gammad * 1.2 * LastkombGrp(indx_j, indx_k).Gk + SafetyClass_Gammad * 1.5 * LastkombGrp(indx_j, indx_k).Qk * LastkombGrp(indx_j, indx_k).alhpa_n)
                        hText += "#" & indx_j.ToString("0") & "/alpha_a_n(" & SafetyClass_Gammad.ToString("0.00") & "*1.2*" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & SafetyClass_Gammad.ToString("0.00") & "*1.5*" & LastkombGrp(indx_j, indx_k).Qk.ToString("0.00") & "*" & LastkombGrp(indx_j, indx_k).alhpa_n & ")"
                        hText += vbCrLf
                    End If
                Next indx_j
                ' The smallest of the three sums competes with the first block's result. With
                ' Gammad 1.0, Gk 10, Qk0 4, Qk 3 and alhpa_n 0.8, the sums are 16.5, 16.8 and
                ' 15.6, so 15.6 is kept unless the first block gave more.
                Pz(indx_i, enumLastKomb.eULS_STR_610b) = System.Math.Max(Pz(indx_i, enumLastKomb.eULS_STR_610b), System.Math.Min(PZ_Snolast_alpha_a, System.Math.Min(PZ_Snolast_alpha_n, PZ_610b)))
                Diagnostics.Debug.Print(indx_i & vbTab & hText & "Pz_alpha_a=" & PZ_Snolast_alpha_a.ToString("0.00") & vbTab & "Pz_alpha_n=" & PZ_Snolast_alpha_n.ToString("0.00") & vbTab & "Pz_alpha_a_n=" & PZ_610b.ToString("0.00") & vbTab & Pz(indx_i, enumLastKomb.eULS_STR_610b).ToString("0.00"))
            Next indx_k

            ' The eSLS blocks have the same shape without Gammad or factors. Flagged groups take
            ' full Qk and others Qk_psi0, so Gk 10 and Qk 3 add 13.
            Diagnostics.Debug.Print(vbCrLf + "SLS_Karakteristisk" + " : Snölast huvudlast #" & indx_i.ToString("0"))
            Pz(indx_i, enumLastKomb.eSLS_Karakteristisk) = 0
            For indx_k = 1 To nGrp
                PZ_Snolast = 0
                hText = Nothing
                For indx_j = indx_i To m_Antal
                    If m_bSnowLoad(LastkombGrp(indx_j, indx_k).NyttigLastTyp) Then
                        PZ_Snolast += (LastkombGrp(indx_j, indx_k).Gk + LastkombGrp(indx_j, indx_k).Qk)
                        hText += "#" & indx_j.ToString("0") & "(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & LastkombGrp(indx_j, indx_k).Qk.ToString("0.00") & ")"
                        hText += vbCrLf
                    Else
                        PZ_Snolast += (LastkombGrp(indx_j, indx_k).Gk + LastkombGrp(indx_j, indx_k).Qk_psi0)
                        hText += "#" & indx_j.ToString("0") & "(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & LastkombGrp(indx_j, indx_k).Qk_psi0.ToString("0.00") & ")"
                        hText += vbCrLf
                    End If
                Next indx_j
                Pz(indx_i, enumLastKomb.eSLS_Karakteristisk) = System.Math.Max(Pz(indx_i, enumLastKomb.eSLS_Karakteristisk), PZ_Snolast)
                Diagnostics.Debug.Print(indx_i & vbTab & hText & "Pz=" & PZ_Snolast.ToString("0.00") & vbTab & Pz(indx_i, enumLastKomb.eSLS_Karakteristisk).ToString("0.00"))
            Next indx_k

            Diagnostics.Debug.Print(vbCrLf + "SLS_Karakteristisk" + " Nyttig last huvudlast #" & indx_i.ToString("0"))
            For indx_k = 1 To nGrp
                PZ_Snolast_alpha_a = 0
                PZ_Snolast_alpha_n = 0
                hText = Nothing
                For indx_j = indx_i To m_Antal
                    ' PZ_Snolast is reused here as a per-floor term, not a running total; flagged
                    ' groups add Gk + Qk_psi0 to both sums.
                    If m_bSnowLoad(LastkombGrp(indx_j, indx_k).NyttigLastTyp) Then
                        PZ_Snolast = LastkombGrp(indx_j, indx_k).Gk + LastkombGrp(indx_j, indx_k).Qk_psi0
                        hText += "#" & indx_j.ToString("0") & "(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & LastkombGrp(indx_j, indx_k).Qk_psi0.ToString("0.00") & ")"
                        hText += vbCrLf
                        PZ_Snolast_alpha_a = PZ_Snolast_alpha_a + PZ_Snolast
                        PZ_Snolast_alpha_n = PZ_Snolast_alpha_n + PZ_Snolast
                    Else
                        PZ_Snolast_alpha_a += (LastkombGrp(indx_j, indx_k).Gk + LastkombGrp(indx_j, indx_k).Qk)
                        hText += "#" & indx_j.ToString("0") & "alpha_a(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & LastkombGrp(indx_j, indx_k).Qk.ToString("0.00") & ")"
                        hText += vbCrLf
                        ' Other groups add Gk + Qk to the alpha_a sum and Gk + Qk0*alhpa_n to the
                        ' alpha_n sum. The smaller total is then compared with the first block's
                        ' result.
                        PZ_Snolast_alpha_n += (LastkombGrp(indx_j, indx_k).Gk + LastkombGrp(indx_j, indx_k).Qk0 * LastkombGrp(indx_j, indx_k).alhpa_n)
                        hText += "#" & indx_j.ToString("0") & "alpha_n(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & LastkombGrp(indx_j, indx_k).Qk0.ToString("0.00") & "*" & LastkombGrp(indx_j, indx_k).alhpa_n & ")"
                        hText += vbCrLf
                    End If
                Next indx_j
                Pz(indx_i, enumLastKomb.eSLS_Karakteristisk) = System.Math.Max(Pz(indx_i, enumLastKomb.eSLS_Karakteristisk), System.Math.Min(PZ_Snolast_alpha_a, PZ_Snolast_alpha_n))
                Diagnostics.Debug.Print(indx_i & vbTab & hText & "Pz_alpha_a=" & PZ_Snolast_alpha_a.ToString("0.00") & vbTab & "Pz_alpha_n=" & PZ_Snolast_alpha_n.ToString("0.00") & vbTab & Pz(indx_i, enumLastKomb.eSLS_Karakteristisk).ToString("0.00"))
            Next indx_k

            Diagnostics.Debug.Print(vbCrLf + "SLS_Frekvent" + " Snölast huvudlast #" & indx_i.ToString("0"))
            Pz(indx_i, enumLastKomb.eSLS_Frekvent) = 0
            For indx_k = 1 To nGrp
                PZ_Snolast = 0
                hText = Nothing
                For indx_j = indx_i To m_Antal
                    ' In eSLS_Frekvent, flagged groups take Qk_psi1 and other groups take the
                    ' smaller of Qk and Qk_psi2, so with Qk 3 and Qk_psi2 0.9 the 0.9 is used.
                    If m_bSnowLoad(LastkombGrp(indx_j, indx_k).NyttigLastTyp) Then
                        PZ_Snolast += (LastkombGrp(indx_j, indx_k).Gk + LastkombGrp(indx_j, indx_k).Qk_psi1)
                        hText += "#" & indx_j.ToString("0") & "(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & LastkombGrp(indx_j, indx_k).Qk_psi1.ToString("0.00") & ")"
                        hText += vbCrLf
                    Else
                        PZ_Snolast += (LastkombGrp(indx_j, indx_k).Gk + System.Math.Min(LastkombGrp(indx_j, indx_k).Qk, LastkombGrp(indx_j, indx_k).Qk_psi2))
                        hText += "#" & indx_j.ToString("0") & "(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & LastkombGrp(indx_j, indx_k).Qk_psi2.ToString("0.00") & ")"
                        hText += vbCrLf
                    End If
                Next indx_j
                Pz(indx_i, enumLastKomb.eSLS_Frekvent) = System.Math.Max(Pz(indx_i, enumLastKomb.eSLS_Frekvent), PZ_Snolast)
                Diagnostics.Debug.Print(indx_i & vbTab & hText & vbTab & Pz(indx_i, enumLastKomb.eSLS_Frekvent).ToString("0.00"))
            Next indx_k
            Diagnostics.Debug.Print(vbCrLf + "SLS_Frekvent" + " Nyttiglast huvudlast #" & indx_i.ToString("0"))
            For indx_k = 1 To nGrp
                PZ_Snolast_alpha_a = 0
                PZ_Snolast_alpha_n = 0
                hText = Nothing
                For indx_j = indx_i To m_Antal
                    ' Flagged groups drop to Qk_psi2 here. Other groups take Qk or Qk0*alhpa_n,
                    ' each capped by Qk_psi1 through Min.
                    If m_bSnowLoad(LastkombGrp(indx_j, indx_k).NyttigLastTyp) Then
                        PZ_Snolast = (LastkombGrp(indx_j, indx_k).Gk + LastkombGrp(indx_j, indx_k).Qk_psi2)
                        hText += "#" & indx_j.ToString("0") & "(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & LastkombGrp(indx_j, indx_k).Qk_psi2.ToString("0.00") & ")"
                        hText += vbCrLf
                        PZ_Snolast_alpha_a += PZ_Snolast
                        PZ_Snolast_alpha_n += PZ_Snolast
                    Else
                        ' With Qk 3, Qk_psi1 1.5, Qk0 4 and alhpa_n 0.3, the alpha_a term is 1.5
                        ' and the alpha_n term 1.2, so the alpha_n sum is the lower for this
                        ' floor.
                        PZ_Snolast_alpha_a += (LastkombGrp(indx_j, indx_k).Gk + System.Math.Min(LastkombGrp(indx_j, indx_k).Qk, LastkombGrp(indx_j, indx_k).Qk_psi1))
                        hText += "#" & indx_j.ToString("0") & "alpha_a(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & LastkombGrp(indx_j, indx_k).Qk_psi1.ToString("0.00") & ")"
                        hText += vbCrLf
                        PZ_Snolast_alpha_n += (LastkombGrp(indx_j, indx_k).Gk + System.Math.Min(LastkombGrp(indx_j, indx_k).Qk0 * LastkombGrp(indx_j, indx_k).alhpa_n, LastkombGrp(indx_j, indx_k).Qk_psi1))
                        hText += "#" & indx_j.ToString("0") & "alpha_n(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & LastkombGrp(indx_j, indx_k).Qk0.ToString("0.00") & "*" & LastkombGrp(indx_j, indx_k).alhpa_n.ToString("0.00") & ") (" & LastkombGrp(indx_j, indx_k).Qk_psi1.ToString("0.00") & ")"
                        hText += vbCrLf
                    End If
                Next indx_j
                Pz(indx_i, enumLastKomb.eSLS_Frekvent) = System.Math.Max(Pz(indx_i, enumLastKomb.eSLS_Frekvent), System.Math.Min(PZ_Snolast_alpha_a, PZ_Snolast_alpha_n))
                Diagnostics.Debug.Print(indx_i & vbTab & hText & "Pz_alpha_a=" & PZ_Snolast_alpha_a.ToString("0.00") & vbTab & "Pz_alpha_n=" & PZ_Snolast_alpha_n.ToString("0.00") & vbTab & Pz(indx_i, enumLastKomb.eSLS_Frekvent).ToString("0.00"))
            Next indx_k


            ' eSLS_Kvasipermanent uses Qk_psi2 for flagged groups in both blocks and caps every
            ' other term at Qk_psi2 as well.
            Diagnostics.Debug.Print(vbCrLf + "SLS_Kvasipermanent" + " Snölast huvudlast #" & indx_i.ToString("0"))
            Pz(indx_i, enumLastKomb.eSLS_Kvasipermanent) = 0
            For indx_k = 1 To nGrp
                PZ_Snolast = 0
                hText = Nothing
                For indx_j = indx_i To m_Antal
                    If m_bSnowLoad(LastkombGrp(indx_j, indx_k).NyttigLastTyp) Then
                        PZ_Snolast += (LastkombGrp(indx_j, indx_k).Gk + LastkombGrp(indx_j, indx_k).Qk_psi2)
                        hText += "#" & indx_j.ToString("0") & "(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & LastkombGrp(indx_j, indx_k).Qk_psi2.ToString("0.00") & ")"
                        hText += vbCrLf
                    Else
                        PZ_Snolast += (LastkombGrp(indx_j, indx_k).Gk + System.Math.Min(LastkombGrp(indx_j, indx_k).Qk, LastkombGrp(indx_j, indx_k).Qk_psi2))
                        hText += "#" & indx_j.ToString("0") & "(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & LastkombGrp(indx_j, indx_k).Qk_psi2.ToString("0.00") & ")"
                        hText += vbCrLf
                    End If
                Next indx_j
                Pz(indx_i, enumLastKomb.eSLS_Kvasipermanent) = System.Math.Max(Pz(indx_i, enumLastKomb.eSLS_Kvasipermanent), PZ_Snolast)
                Diagnostics.Debug.Print(indx_i & vbTab & hText & vbTab & Pz(indx_i, enumLastKomb.eSLS_Kvasipermanent).ToString("0.00"))
            Next indx_k

            Diagnostics.Debug.Print(vbCrLf + "SLS_Kvasipermanent" + " Nyttig last huvudlast #" & indx_i.ToString("0"))
            For indx_k = 1 To nGrp
                PZ_Snolast_alpha_a = 0
                PZ_Snolast_alpha_n = 0
                hText = Nothing
                For indx_j = indx_i To m_Antal
                    If m_bSnowLoad(LastkombGrp(indx_j, indx_k).NyttigLastTyp) Then
                        PZ_Snolast = (LastkombGrp(indx_j, indx_k).Gk + LastkombGrp(indx_j, indx_k).Qk_psi2)
                        hText += "#" & indx_j.ToString("0") & "(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & LastkombGrp(indx_j, indx_k).Qk_psi2.ToString("0.00") & ")"
                        hText += vbCrLf
                        PZ_Snolast_alpha_a = PZ_Snolast_alpha_a + PZ_Snolast
                        PZ_Snolast_alpha_n = PZ_Snolast_alpha_n + PZ_Snolast
                    Else
                        ' Both variants share the Qk_psi2 cap, so the two sums differ only where
                        ' Qk and Qk0*alhpa_n give different values after the cap.
                        PZ_Snolast_alpha_a += (LastkombGrp(indx_j, indx_k).Gk + System.Math.Min(LastkombGrp(indx_j, indx_k).Qk, LastkombGrp(indx_j, indx_k).Qk_psi2))
                        hText += "#" & indx_j.ToString("0") & "alpha_a(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & LastkombGrp(indx_j, indx_k).Qk_psi2.ToString("0.00") & ")"
                        hText += vbCrLf
                        PZ_Snolast_alpha_n += (LastkombGrp(indx_j, indx_k).Gk + System.Math.Min(LastkombGrp(indx_j, indx_k).Qk0 * LastkombGrp(indx_j, indx_k).alhpa_n, LastkombGrp(indx_j, indx_k).Qk_psi2))
                        hText += "#" & indx_j.ToString("0") & "alpha_n(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") + (" & LastkombGrp(indx_j, indx_k).Qk0.ToString("0.00") & "*" & LastkombGrp(indx_j, indx_k).alhpa_n.ToString("0.00") & "(" & LastkombGrp(indx_j, indx_k).Qk_psi2.ToString("0.00") & ")"
                        hText += vbCrLf
                    End If
                Next indx_j
                Pz(indx_i, enumLastKomb.eSLS_Kvasipermanent) = System.Math.Max(Pz(indx_i, enumLastKomb.eSLS_Kvasipermanent), System.Math.Min(PZ_Snolast_alpha_a, PZ_Snolast_alpha_n))
                Diagnostics.Debug.Print(indx_i & vbTab & hText & "Pz_alpha_a=" & PZ_Snolast_alpha_a.ToString("0.00") & vbTab & "Pz_alpha_n=" & PZ_Snolast_alpha_n.ToString("0.00") & vbTab & Pz(indx_i, enumLastKomb.eSLS_Kvasipermanent).ToString("0.00"))
            Next indx_k

            ' eOlyckslast repeats the eSLS_Frekvent pattern in its arithmetic. Flagged groups take
            ' Qk_psi1 in the first block and Qk_psi2 in the second. Other terms are capped by
            ' Qk_psi2 and Qk_psi1 respectively.
            Diagnostics.Debug.Print(vbCrLf + "Olycklast" + " Snölast huvudlast #" & indx_i.ToString("0"))
            Pz(indx_i, enumLastKomb.eOlyckslast) = 0
            For indx_k = 1 To nGrp
                PZ_Snolast = 0
                hText = Nothing
                For indx_j = indx_i To m_Antal
                    If m_bSnowLoad(LastkombGrp(indx_j, indx_k).NyttigLastTyp) Then
                        PZ_Snolast += (LastkombGrp(indx_j, indx_k).Gk + LastkombGrp(indx_j, indx_k).Qk_psi1)
                        hText += "#" & indx_j.ToString("0") & "(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") (" & LastkombGrp(indx_j, indx_k).Qk_psi1.ToString("0.00") & ")"
                        hText += vbCrLf
                    Else
                        PZ_Snolast += (LastkombGrp(indx_j, indx_k).Gk + System.Math.Min(LastkombGrp(indx_j, indx_k).Qk, LastkombGrp(indx_j, indx_k).Qk_psi2))
                        hText += "#" & indx_j.ToString("0") & "(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") (" & LastkombGrp(indx_j, indx_k).Qk.ToString("0.00") & ") (" & LastkombGrp(indx_j, indx_k).Qk_psi2.ToString("0.00") & ")"
                        hText += vbCrLf
                    End If
                Next indx_j
                Pz(indx_i, enumLastKomb.eOlyckslast) = System.Math.Max(Pz(indx_i, enumLastKomb.eOlyckslast), PZ_Snolast)
                Diagnostics.Debug.Print(indx_i & vbTab & hText & vbTab & Pz(indx_i, enumLastKomb.eOlyckslast).ToString("0.00"))
            Next indx_k

            Diagnostics.Debug.Print(vbCrLf + "Olycklast" + " Nyttig last huvudlast #" & indx_i.ToString("0"))
            For indx_k = 1 To nGrp
                PZ_Snolast_alpha_a = 0
                PZ_Snolast_alpha_n = 0
                hText = Nothing
                For indx_j = indx_i To m_Antal
                    If m_bSnowLoad(LastkombGrp(indx_j, indx_k).NyttigLastTyp) Then
                        PZ_Snolast = LastkombGrp(indx_j, indx_k).Gk + LastkombGrp(indx_j, indx_k).Qk_psi2
                        hText += "#" & indx_j.ToString("0") & "(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") (" & LastkombGrp(indx_j, indx_k).Qk_psi2.ToString("0.00") & ")"
                        hText += vbCrLf
                        PZ_Snolast_alpha_a += PZ_Snolast
                        PZ_Snolast_alpha_n += PZ_Snolast
                    Else
                        PZ_Snolast_alpha_a += (LastkombGrp(indx_j, indx_k).Gk + System.Math.Min(LastkombGrp(indx_j, indx_k).Qk, LastkombGrp(indx_j, indx_k).Qk_psi1))
                        hText += "#" & indx_j.ToString("0") & "alpha_a(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") min(" & LastkombGrp(indx_j, indx_k).Qk.ToString("0.00") & ") (" & LastkombGrp(indx_j, indx_k).Qk_psi2.ToString("0.00") & ")"
                        hText += vbCrLf

                        PZ_Snolast_alpha_n += (LastkombGrp(indx_j, indx_k).Gk + System.Math.Min(LastkombGrp(indx_j, indx_k).Qk0 * LastkombGrp(indx_j, indx_k).alhpa_n, LastkombGrp(indx_j, indx_k).Qk_psi1))
                        hText += "#" & indx_j.ToString("0") & "alpha_n(" & LastkombGrp(indx_j, indx_k).Gk.ToString("0.00") & ") min(" & LastkombGrp(indx_j, indx_k).Qk0.ToString("0.00") & "*" & LastkombGrp(indx_j, indx_k).alhpa_n.ToString("0.00") & ") (" & LastkombGrp(indx_j, indx_k).Qk_psi2.ToString("0.00") & ")"
                        hText += vbCrLf
                    End If
                Next indx_j
                Pz(indx_i, enumLastKomb.eOlyckslast) = System.Math.Max(Pz(indx_i, enumLastKomb.eOlyckslast), System.Math.Min(PZ_Snolast_alpha_a, PZ_Snolast_alpha_n))
                Diagnostics.Debug.Print(indx_i & vbTab & hText & "Pz_alpha_a=" & PZ_Snolast_alpha_a.ToString("0.00") & vbTab & "Pz_alpha_n=" & PZ_Snolast_alpha_n.ToString("0.00") & vbTab & Pz(indx_i, enumLastKomb.eOlyckslast).ToString("0.00"))
            Next indx_k
        Next indx_i


    End Sub
    ''' <summary>
    ''' Sets alhpa_n for groups 1 to 3 on every floor from FromVaning to m_Antal. With omAlpha_n on,
    ''' floors whose om_alhpa_n is True are counted per NyttigLastTyp. Each such floor gets min((2 +
    ''' (n - 2)*psi0)/n, 1), where n is its type's count, and every other case gets 1.
    ''' </summary>
    Public Sub CalcAlpha_n(ByVal FromVaning As Int16)
        Dim cQkAntal(33) As Int16
        Dim Qkantal As Int16
        Dim indx_i As Int16
        Dim Qktyp As enumNyttigLastRad
        Dim indx As Int16

        If omAlpha_n.Value Then
            For indx_i = 1 To 3 'GrpNum
                ' cQkAntal is indexed by enumNyttigLastRad value, so it covers types up to 33; the
                ' counts restart for each group.
                For Qktyp = enumNyttigLastRad.eNyttigLast_Snozon_10 To CType(33, enumNyttigLastRad)
                    cQkAntal(Qktyp) = 0
                Next Qktyp
                For indx = FromVaning To m_Antal
                    If LastkombGrp(indx, indx_i).om_alhpa_n Then cQkAntal(LastkombGrp(indx, indx_i).NyttigLastTyp) += 1
                Next
                For indx = FromVaning To m_Antal
                    If LastkombGrp(indx, indx_i).om_alhpa_n Then
                        ' The floor being set was itself counted, so n is at least 1 here and the
                        ' division below never divides by zero.
                        Qkantal = cQkAntal(LastkombGrp(indx, indx_i).NyttigLastTyp)
                        ' With psi0 0.7: n = 4 gives (2 + 2*0.7)/4 = 0.85, n = 3 gives 0.9, n = 2
                        ' gives 1, and n = 1 gives 1.3, capped to 1. With psi0 below 1, only three
                        ' or more counted floors of one type bring the value below 1.
                        LastkombGrp(indx, indx_i).alhpa_n = Math.Min((2 + (Qkantal - 2) * LastkombGrp(indx, indx_i).psi0) / Qkantal, 1.0)
                    Else
                        LastkombGrp(indx, indx_i).alhpa_n = 1
                    End If
                Next
            Next
        Else
            ' With the switch off no reduction applies, so terms multiplied by alhpa_n in
            ' SummaVaning keep their full values.
            For indx_i = 1 To 3 'GrpNum
                For indx = FromVaning To m_Antal
                    LastkombGrp(indx, indx_i).alhpa_n = 1
                Next
            Next
        End If
        ' Records the starting floor's own alhpa_n, which alhpa_n() later returns for that floor.
        For indx_i = 1 To 3 'GrpNum
            LastkombGrpAlpha_n(FromVaning, indx_i) = LastkombGrp(FromVaning, indx_i).alhpa_n
        Next

    End Sub
    ''' <summary>
    ''' These functions read results of the last Calc for the selected floor and group 1. They raise
    ''' IndexOutOfRangeException while no floor is selected, and return the previous values until
    ''' Calc runs again after a change.
    ''' </summary>
    Public Function Pz_ULS_STR_610a() As Single
        Pz_ULS_STR_610a = Me.Pz(CurrentVaning, enumLastKomb.eULS_STR_610a)
    End Function
    Public Function Pz_ULS_STR_610b() As Single
        Pz_ULS_STR_610b = Me.Pz(CurrentVaning, enumLastKomb.eULS_STR_610b)
    End Function
    Public Function Pz_SLS_Karakteristisk() As Single
        Pz_SLS_Karakteristisk = Me.Pz(CurrentVaning, enumLastKomb.eSLS_Karakteristisk)
    End Function
    Public Function Pz_SLS_Frekvent() As Single
        Pz_SLS_Frekvent = Me.Pz(CurrentVaning, enumLastKomb.eSLS_Frekvent)
    End Function
    Public Function Pz_SLS_Kvasipermanent() As Single
        Pz_SLS_Kvasipermanent = Me.Pz(CurrentVaning, enumLastKomb.eSLS_Kvasipermanent)
    End Function
    ''' <summary>
    ''' Gk and the Qk functions return the selected floor's own group-1 totals from CalcLastkombGrp,
    ''' not the sums over higher floors that Pz holds.
    ''' </summary>
    Public Function Gk() As Single
        Gk = Me.LastkombGrp(CurrentVaning, 1).Gk
    End Function
    Public Function Qk() As Single
        Qk = Me.LastkombGrp(CurrentVaning, 1).Qk
    End Function
    Public Function Qk_psi0() As Single
        Qk_psi0 = Me.LastkombGrp(CurrentVaning, 1).Qk_psi0
    End Function
    Public Function Qk_psi1() As Single
        Qk_psi1 = Me.LastkombGrp(CurrentVaning, 1).Qk_psi1
    End Function
    Public Function Qk_psi2() As Single
        Qk_psi2 = Me.LastkombGrp(CurrentVaning, 1).Qk_psi2
    End Function
    ''' <summary>
    ''' Ratio of the group's summed Qk to its summed Qk0, e.g. 3.0/4.0 = 0.75. When Qk0 is 0 or
    ''' negative it returns 1 instead of dividing.
    ''' </summary>
    Public Function alhpa_a() As Single
        If Me.LastkombGrp(CurrentVaning, 1).Qk0 > 0 Then
            alhpa_a = Me.LastkombGrp(CurrentVaning, 1).Qk / Me.LastkombGrp(CurrentVaning, 1).Qk0
        Else
            alhpa_a = 1
        End If
    End Function
    ''' <summary>
    ''' Returns the copy in LastkombGrpAlpha_n, that is, the value computed when this floor was the
    ''' starting floor in SummaVaning.
    ''' </summary>
    Public Function alhpa_n() As Single
        'Allmänt:
        '   	Qk0	Unreduced characteristic imposed floor load [kN/m2]	:	Qk0 = the current kN / m2 value of the variable action (before being affected by any area reduction factor)
        'Snowload(field = False):	
        '   alpha_n	:	alpha_n = 2 + (n-2)*psi_0_i / n
        '     where:	
        '   	n	= the number of storeys (in one category) above that being considered
        '   	psi_0_i	Conservative factor of psi_0 used for each category of loaded area in a 'mixed occupancy' building.	Also refer to Table A.1.1 in EN 1990.
        '   	alpha_n	=	1
        alhpa_n = Me.LastkombGrpAlpha_n(CurrentVaning, 1)
    End Function

    ''' <summary>
    ''' Writes the model into the shared cyraDex input store. It writes the floor setting and both
    ''' alpha switches, then the helper objects' own parameters, then each floor's rows under that
    ''' floor's index.
    ''' </summary>
    Public Sub SetIndataParam()
        ' m_Antal is stored as the last slot index, not the count, and GetIndataParam reads it
        ' back the same way, so a change on one side needs the same change on the other.
        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePlan_Antal, m_Antal, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_Alpha_a, omAlpha_a.ValueJN, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_Alpha_n, omAlpha_n.ValueJN, 0, 0)
        SafetyClass.SetIndataParam()
        EcNad.SetIndataParam()
        'FloorLoad
        FloorLoad.SetIndataParam()


        ' The row item lists are deleted before the loop below has each floor write its rows under
        ' its index.
        basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePlan_Egenvikt_rad_Kol_Text)
        basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePlan_Egenvikt_rad_Kol_InfYta)
        basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePlan_Egenvikt_rad_Kol_Qinp)

        basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePlan_Nyttig_Last_rad_Kol_Grp)
        basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePlan_Nyttig_Last_rad_Kol_Typ)
        basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePlan_Nyttig_Last_rad_Kol_InfYta)
        basCyraDex.cyraDex.InputParam.DeleteIndataParamItems(enumInPar.ePlan_Nyttig_Last_rad_Kol_BelYta)

        For i As Int16 = 0 To m_Antal
            m_pLastVaning(i).SetIndataParam(i)
        Next
        m_bCalc = True
    End Sub
    ''' <summary>
    ''' Reads the model back from the store, then rebuilds every floor slot from 0 to the stored
    ''' last index with a fresh clsLastVaning.
    ''' </summary>
    Public Sub GetIndataParam()
        ' Read first because it bounds the floor loop below.
        m_Antal = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePlan_Antal, 0, 0)
        omAlpha_a.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_Alpha_a, 0, 0)
        omAlpha_n.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_Alpha_n, 0, 0)
        SafetyClass.GetIndataParam()
        FloorLoad.GetIndataParam()
        EcNad.GetIndataParam()

        ' Each slot is replaced by a new object filled from the store under the same index that
        ' SetIndataParam used when saving.
        For indx_Vaning As Int16 = 0 To m_Antal
            m_pLastVaning(indx_Vaning) = Nothing
            m_pLastVaning(indx_Vaning) = New clsLastVaning
            m_pLastVaning(indx_Vaning).GetIndataParam(indx_Vaning)
        Next
        m_bCalc = True
    End Sub

End Class
