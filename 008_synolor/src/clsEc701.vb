' Computes how a rigid cap spreads three-dimensional loads over a group of inclined piles, then
' reports, draws and exports the results. Calc rebuilds the type table PalTypDataFile, then PALBER
' builds each pile's local stiffness (PALDAT, GENKQ) and turns it into cap coordinates with GENAQ
' and GENCQ. It then sums the group matrix, obtains the cap movement for each load, and works back
' to each pile's deformations and forces in PalGruppDeformationer, PalDeformationer and
' PalKrafter. PileType records which type key each pile uses for each load; with DifferentStiffnes
' set, CalcDifferent reruns PALBER per load so piles with negative axial force switch to their
' tension type. InitKraft then keeps per-pile axial extremes for colouring, and the reports and
' the two file writers read the stored results, so Calc has to run before them.
Imports System.IO

Public Class clsEc701
    ''' <summary>
    ''' Calc copies Plan.Value into bPlan, and GENKQ then fills only the x, z and rotation-about-y
    ''' terms when it is set.
    ''' </summary>
    Public Plan As New clsCheckJN(False)                ' nej
    ''' <summary>
    ''' Makes Calc choose CalcDifferent over CalcStd, lets GetKeyCurrent switch piles to their
    ''' tension type, and makes the geometry table print each pile's tension type instead of
    ''' repeating the compression type.
    ''' </summary>
    Public DifferentStiffnes As New clsCheckJN(False)   ' nej
    Public omxykrd As New clsCheckJN
    ''' <summary>
    ''' The four plate extents are stored as non-negative distances from the origin; xmin and ymin
    ''' negate the left and upper ones, so x_vanster 1.8 gives xmin -1.8.
    ''' </summary>
    Public x_vanster As New clsFlyttal(0.0F, 9999.9F, "##0.0")
    Public x_hoger As New clsFlyttal(0.0F, 9999.9F, "##0.0")
    Public y_uppe As New clsFlyttal(0.0F, 9999.9F, "##0.0")
    Public y_nere As New clsFlyttal(0.0F, 9999.9F, "##0.0")
    Public Paldatafile As New clsPalDataFile
    ''' <summary>
    ''' Rebuilt by each Calc in the order of clsPalDataFile.List, so a type key from PileType is a
    ''' direct index into it.
    ''' </summary>
    Public PalTypDataFile As New List(Of clsPalTypData)
    Public Palfile As New clsPalFile
    ''' <summary>
    ''' Holds, for each pile and load, the type key the solver actually used; GetPalTypData and the
    ''' force reports read it back.
    ''' </summary>
    Public PileType As New clsPileType
    Public Lasterfile As New clsLasterFile
    Public LastKombination As New clsLoadCombFile
    ''' <summary>
    ''' Defaults are 0.4 and 0.8; InitMattPlatta restores them when they are zero and adds
    ''' KantAvstand around the outermost piles.
    ''' </summary>
    Public KantAvstand As New clsFlyttal(0.0F, 99.9F, "##0.0", 0.4F)
    Public PalAvstand As New clsFlyttal(0.0F, 9999.9F, "##0.0", 0.8F)
    ''' <summary>
    ''' RitaOm returns this flag and clears it in the same call.
    ''' </summary>
    Public m_bRitaOm As Boolean                         ' yes if all is inited
    Public PalPlanSkiss As New clsPalPlanSkiss
    Public Graphics As New clsGraphics
    Public VisaPalavstand As New clsCheckJN(True)

    ''' <summary>
    ''' Per pile, at zero-based position, the largest and smallest axial force FQ(4) over all load
    ''' cases; InitKraft sizes them one past the pile count.
    ''' </summary>
    Protected fMaxKraft() As Single
    Protected fMinKraft() As Single
    Protected PileForces As New List(Of clsPileForces)
    ''' <summary>
    ''' Extremes of fMaxKraft and fMinKraft across all piles; they bound the colour scales in
    ''' MaxKraftFarg and MinKraftFarg.
    ''' </summary>
    Protected fMaxMax, fMinMax As Single
    Protected fMaxMin, fMinMin As Single

    ''' <summary>
    ''' While True, InitKraft leaves the per-pile extremes as they are; GetIndataParam and pile or
    ''' load changes through IndataModifierad set it back to False.
    ''' </summary>
    Protected mCalculated As Boolean = False
    ''' <summary>
    ''' Gates MaxKraft, MinKraft and the two colour properties; set by CalcMaxMinPalKraft and
    ''' cleared by pile or load changes.
    ''' </summary>
    Protected mMaxMinCalculated As Boolean = False
    Protected bMaxMinPalKrafterCalculated As Boolean

    ''' <summary>
    ''' Snapshot of Plan.Value taken at the start of Calc and handed to PALBER.
    ''' </summary>
    Private bPlan As Boolean


    Protected mReportType As enumReportType


    ''' <summary>
    ''' Cap movements per load, pile-axis deformations per pile and load, and pile-axis forces per
    ''' pile and load; PALBER writes them and clear empties them.
    ''' </summary>
    Public PalGruppDeformationer As New clsPalGruppDeformationer
    Public PalDeformationer As New clsPalResult
    Public PalKrafter As New clsPalResult

    ''' <summary>
    ''' Length of the extended force vector built by MAXVM; arrays declared with M have indices 0 to
    ''' 8, of which 1 to 8 are filled.
    ''' </summary>
    Private Const M As Integer = 8

    ''' <summary>
    ''' Resets the pile and load files only; pile type data and system values are kept.
    ''' </summary>
    Public Overridable Sub Initialize()
        Palfile.Initialize()
        Lasterfile.Initialize()
    End Sub

    ''' <summary>
    ''' Gives every pile-load pair its base type key from Palar701 before solving, so
    ''' PileType.GetKey finds an entry for each pair; GetKeyCurrent may later replace entries.
    ''' </summary>
    Public Sub InitPileType()
        Dim Typ, KeyTension As Integer
        Dim Alpha, XA, YA, ZA As Single
        Dim Lutning As Integer
        Dim Lengd As Single
        Dim iLast, iPale As Integer

        ' clsPalFile.List is reached through the class name, so the pile list is shared rather
        ' than held per instance; pile ids here run from 1.
        Dim Pale_maxId_base_1 = clsPalFile.List.Count

        For iPale = 1 To Pale_maxId_base_1
            Palar701(iPale, Typ, KeyTension, Alpha, XA, YA, ZA, Lutning, Lengd)
            For iLast = 1 To clsLasterFile.List.Count
                PileType.Update(iPale, iLast, Typ)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Left edge of the plate, negated because x_vanster is stored as a positive distance.
    ''' </summary>
    Public ReadOnly Property xmin() As Single
        Get
            Return -x_vanster.num
        End Get
    End Property

    Public ReadOnly Property xmax() As Single
        Get
            Return x_hoger.num
        End Get
    End Property

    ''' <summary>
    ''' y_uppe lies on the negative y side and y_nere on the positive side, as ymin and ymax show.
    ''' </summary>
    Public ReadOnly Property ymin() As Single
        Get
            Return -y_uppe.num
        End Get
    End Property

    Public ReadOnly Property ymax() As Single
        Get
            Return y_nere.num
        End Get
    End Property

    Public Property ReportType As enumReportType
        Get
            Return mReportType
        End Get
        Set(ByVal Value As enumReportType)
            mReportType = Value
        End Set
    End Property

    Public Function Calculated() As Boolean
        Return (mCalculated)
    End Function

    Public Function MaxMinCalculated() As Boolean
        Return (mMaxMinCalculated)
    End Function

    ''' <summary>
    ''' VB's Or evaluates every operand, so both Modifierad calls run each time; Calc then runs
    ''' whatever the result, with bInitKraft passed on.
    ''' </summary>
    Public Function Modifierad(Optional bInitKraft As Boolean = True) As Boolean
        Modifierad = Plan.Modifierad() Or m_bRitaOm Or VisaPalavstand.Modifierad()
        Calc(bInitKraft)
    End Function

    ''' <summary>
    ''' Pushes the system values to cyraDex.InputParam, the two flags as J/N text and the rest as
    ''' numbers; GetIndataParam reads the same keys back.
    ''' </summary>
    Public Overridable Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamText(enumInPar.ePale_param_plan, Plan.ValueJN)
        cyraDex.InputParam.SetIndataParamText(enumInPar.ePale_param_differentStiffnes, DifferentStiffnes.ValueJN)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_platta_xvanster, x_vanster.num)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_platta_xhoger, x_hoger.num)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_platta_yuppe, y_uppe.num)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_platta_ynere, y_nere.num)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_Avstand_kant, KantAvstand.num)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePale_Avstand_pale, PalAvstand.num)
    End Sub

    ''' <summary>
    ''' Pushes system values, pile types, piles and loads; load combinations are not pushed here,
    ''' though GetIndataParam reads them back.
    ''' </summary>
    Public Sub SetIndataParamAll()
        SetIndataParam()
        Paldatafile.SetIndataParam()
        Palfile.SetIndataParam()
        Lasterfile.SetIndataParam()
    End Sub

    ''' <summary>
    ''' Reads everything back from InputParam, then marks a redraw, drops mCalculated so InitKraft
    ''' recomputes the extremes, and recalculates.
    ''' </summary>
    Public Overridable Sub GetIndataParam()
        Plan.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.ePale_param_plan)
        DifferentStiffnes.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.ePale_param_differentStiffnes)
        x_vanster.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_platta_xvanster)
        x_hoger.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_platta_xhoger)
        y_uppe.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_platta_yuppe)
        y_nere.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_platta_ynere)
        KantAvstand.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_Avstand_kant)
        PalAvstand.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePale_Avstand_pale)
        Paldatafile.GetIndataParam()
        Palfile.GetIndataParam()
        Lasterfile.GetIndataParam()
        LastKombination.GetIndataParam()

        ' Set before Calc so the next RitaOm call reports that the picture must be redrawn.
        m_bRitaOm = True

        mCalculated = False

        Calc()
    End Sub

    ''' <summary>
    ''' Write-only trigger: setting it pushes just the named input group to InputParam and raises
    ''' the flags that group needs.
    ''' </summary>
    Public WriteOnly Property IndataModifierad() As enumPalGruppData
        Set(value As enumPalGruppData)
            ' Changes to piles or loads make the stored max and min, and clsEc702's combined
            ' forces (Calculated), stale. Changes to piles or pile types also need a redraw.
            Select Case value
                ' System data is pushed without raising any flag, so plate size or plan-mode edits
                ' alone mark nothing stale here.
                Case enumPalGruppData.eSystemdata
                    SetIndataParam()
                ' Pile type edits ask for a redraw but leave the max and min flags as they are.
                Case enumPalGruppData.ePaldata
                    Paldatafile.SetIndataParam()
                    m_bRitaOm = True
                Case enumPalGruppData.ePalar
                    Palfile.SetIndataParam()
                    m_bRitaOm = True
                    mMaxMinCalculated = False
                    mCalculated = False
                Case enumPalGruppData.eLaster
                    Lasterfile.SetIndataParam()
                    mMaxMinCalculated = False
                    mCalculated = False
                Case enumPalGruppData.eLastkombination
                    LastKombination.SetIndataParam()
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Read-and-clear: a second call returns False until an input change sets m_bRitaOm again.
    ''' </summary>
    Public Function RitaOm() As Boolean
        RitaOm = m_bRitaOm
        m_bRitaOm = False
    End Function

    ''' <summary>
    ''' Sizes the cap plate from the pile coordinates, only when piles exist and the left extent is
    ''' still about zero, so values already entered are kept.
    ''' </summary>
    Public Sub InitMattPlatta()
        Dim minx, miny As Single
        If clsPalFile.List.Count > 0 Then
            If PalAvstand.num = 0.0F Then PalAvstand.num = 0.8F ' avstand från kant till största påle
            If KantAvstand.num = 0.0F Then KantAvstand.num = 0.4F ' avstand från palcentrum

            If x_vanster.num < 0.001 Then
                ' Start bounds of 100 and -100 are narrowed by each pile coordinate in the loop
                ' below.
                minx = 100
                x_hoger.num = -100
                miny = 100
                y_nere.num = -100

                For Each Pale In clsPalFile.List
                    minx = Math.Min(Pale.xcrd.num, minx)
                    x_hoger.num = Math.Max(Pale.xcrd.num, x_hoger.num)
                    miny = Math.Min(Pale.ycrd.num, miny)
                    y_nere.num = Math.Max(Pale.ycrd.num, y_nere.num)
                Next

                ' Worked example with KantAvstand 0.4 and piles spanning x -1.42 to 1.45 and y
                ' -1.2 to 0.8: x_vanster 1.82, x_hoger 1.85, y_uppe 1.6, y_nere 1.2.
                x_vanster.num = Math.Abs(minx - KantAvstand.num)
                x_hoger.num += KantAvstand.num

                y_uppe.num = Math.Abs(miny - KantAvstand.num)
                y_nere.num += KantAvstand.num
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the whole analysis; InitPileType has to run first so every pile-load pair has a type
    ''' key, and PalTypDataFile has to be rebuilt before InitKraft and GetPileForces look up types
    ''' by those keys.
    ''' </summary>
    Public Sub Calc(Optional ByVal bInitKraft As Boolean = True)
        bPlan = Plan.Value

        InitPileType()

        ' Cleared and refilled so list positions match clsPalDataFile.List positions, which is
        ' what the type keys index.
        PalTypDataFile.Clear()

        For Each TypData As clsPalData In clsPalDataFile.List
            PalTypDataFile.Add(New clsPalTypData(TypData.GetTyp(), TypData.Insp.Value, TypData.Em_kPa(), TypData.Gm_kPa(), TypData.Area_m2(), TypData.Ix_m4(), TypData.Kv_m4(), TypData.BX.num, TypData.BY.num, TypData.GrTyp.Value, TypData.Nh_kNm3(), TypData.kd.num, TypData.lengd.num))
        Next

        ' CalcDifferent is called without bInitKraft, so with different stiffness InitKraft is
        ' reached whatever the caller passed.
        If DifferentStiffnes.Value Then
            CalcDifferent()
        Else
            CalcStd(bInitKraft)
        End If

    End Sub

    ''' <summary>
    ''' Calculation of piles when there's no different stiffnes in piles
    ''' </summary>
    Public Sub CalcStd(Optional ByVal bInitKraft As Boolean = True)
        ' One PALBER call solves loads 1 to the last with a single stiffness matrix; PileForces is
        ' passed along, but GetKeyCurrent reads it only when DifferentStiffnes is set.
        Dim Last_minId_base_1 As Integer
        Dim Last_maxId_base_1 As Integer
        Dim Pale_maxId_base_1 As Integer

        ' Empties the three result stores before PALBER refills them.
        clear()

        Pale_maxId_base_1 = clsPalFile.List.Count
        Last_minId_base_1 = 1
        Last_maxId_base_1 = clsLasterFile.List.Count

        PALBER(Pale_maxId_base_1, Last_minId_base_1, Last_maxId_base_1, bPlan, PileForces)
        ' With bInitKraft False the previous per-pile extremes stay in place.
        If bInitKraft Then InitKraft()

    End Sub

    ''' <summary>
    ''' Calculation of piles when there's different stiffnes in piles
    ''' </summary>
    Public Sub CalcDifferent(Optional ByVal bInitKraft As Boolean = True)
        ' Solves each load on its own, four times over: the first pass for the first load uses
        ' base types, each pass records axial forces with GetPileForces, and later passes let
        ' GetKeyCurrent give piles with negative force their tension type.
        Dim Last_maxId_base_1 As Integer
        Dim Pale_maxId_base_1 As Integer
        Dim iLast, i As Integer

        clear()

        ' Emptied so the first pass of load 1 finds no forces and GetPileForces creates one entry
        ' per pile.
        PileForces.Clear()

        Last_maxId_base_1 = clsLasterFile.List.Count

        ' For a later load, the first pass finds no force stored under that load number,
        ' clsPileForces.Dragen returns False, and the base type is used.
        For iLast = 1 To Last_maxId_base_1
            i = 1
            Do
                Pale_maxId_base_1 = clsPalFile.List.Count
                PALBER(Pale_maxId_base_1, iLast, iLast, bPlan, PileForces)
                GetPileForces(iLast, PileForces)
                i += 1
            Loop While i <= 4
        Next

        ' Runs regardless of any bInitKraft argument, subject to InitKraft's own mCalculated
        ' check.
        InitKraft()

    End Sub

    ''' <summary>
    ''' Writes one report section chosen by mReportType; eRapport chains input data, load
    ''' combinations, pile centre, cap movements and forces per load in that order, taking the load
    ''' count from Lasterfile.Antal.
    ''' </summary>
    Public Overridable Sub Report()
        Dim Antal As Integer
        Select Case mReportType
            Case enumReportType.eRapport
                Indata()
                cyraDex.Construction.LastKombination.Report() ' Lastkombinationer till rapporten
                UTPalcentrum() ' Efter geometrifil, för att utskriften ska hamna tidigt i rapporten
                Antal = Lasterfile.Antal
                Report_Deformationer(Antal)
                Antal = Lasterfile.Antal
                Report_Krafter_per_last(Antal, clsPalFile.List.Count)
            Case enumReportType.eDeformationer
                Antal = Lasterfile.Antal
                Report_Deformationer(Antal)
            Case enumReportType.ePalcentrum
                UTPalcentrum()
            Case enumReportType.ePalkrafter_1
                Antal = Lasterfile.Antal
                Report_Krafter_per_last(Antal, clsPalFile.List.Count)
            Case enumReportType.ePalkrafter_2
                Antal = Lasterfile.Antal
                Report_Krafter_per_pale(Antal, clsPalFile.List.Count)
            Case enumReportType.eLastkombinationer
                ' Only the pile count is passed; the loads come from each combination's factors.
                Report_LoadComb(clsPalFile.List.Count)
        End Select
    End Sub

    ''' <summary>
    ''' Sizes the arrays from the pile count, fills the per-pile extremes over all loads, then the
    ''' extremes across piles.
    ''' </summary>
    Private Sub InitKraft()
        Dim Last_maxId_base_1 As Integer
        Dim Pale_maxId_base_1 As Integer

        ' The combined forces' max and min (clsEc702, Calculated) are not replaced by the unit load cases'.
        If mCalculated Then Exit Sub
        ' ReDim gives fresh zeroed arrays with indices 0 to the pile count.
        ReDim fMaxKraft(clsPalFile.List.Count)
        ReDim fMinKraft(clsPalFile.List.Count)
        Last_maxId_base_1 = clsLasterFile.List.Count
        Pale_maxId_base_1 = clsPalFile.List.Count
        CalcMaxMinKraft(Last_maxId_base_1, Pale_maxId_base_1, fMaxKraft, fMinKraft)
        CalcMaxMinPalKraft()
    End Sub

    ''' <summary>
    ''' Takes the axial force FQ(4) of every pile for one load; the first call creates one
    ''' clsPileForces per pile in pile order, later calls update them by position, which needs the
    ''' pile count to stay the same between calls.
    ''' </summary>
    Private Sub GetPileForces(Last_Id_base_1 As Integer, PileForces As List(Of clsPileForces))
        Dim i As Integer
        ' A fresh list each call, since CalcForce only appends to it.
        Dim fForce As New List(Of Single)

        CalcForce(Last_Id_base_1, clsPalFile.List.Count, fForce)
        If PileForces.Count > 0 Then
            i = 0
            ' Index i is pile id minus one, matching fForce and GetKeyCurrent's PileForces(iPale -
            ' 1).
            While i <= clsPalFile.List.Count - 1
                PileForces(i).SetCurrent(Last_Id_base_1, fForce(i))
                i += 1
            End While
        Else
            i = 0
            While i <= clsPalFile.List.Count - 1
                PileForces.Add(New clsPileForces(Last_Id_base_1, fForce(i)))
                i += 1
            End While
        End If
    End Sub

    ''' <summary>
    ''' Sentinels of plus and minus 100000 are replaced by the first pile's values and stay only
    ''' when there are no piles. Example: fMaxKraft {500, 800, 650} gives fMaxMax 800 and fMinMax
    ''' 500.
    ''' </summary>
    Protected Sub CalcMaxMinPalKraft()
        fMaxMax = -100000.0F
        fMinMax = 100000.0F
        fMaxMin = -100000.0F
        fMinMin = 100000.0F

        Dim i As Integer = 0
        ' The loop variable only counts piles; the values come from the arrays by position.
        For Each Pale As clsPale In clsPalFile.List
            If fMaxMax < fMaxKraft(i) Then fMaxMax = fMaxKraft(i)
            If fMinMax > fMaxKraft(i) Then fMinMax = fMaxKraft(i)
            If fMaxMin < fMinKraft(i) Then fMaxMin = fMinKraft(i)
            If fMinMin > fMinKraft(i) Then fMinMin = fMinKraft(i)
            i += 1
        Next

        bMaxMinPalKrafterCalculated = True
        mMaxMinCalculated = True

    End Sub

    ''' <summary>
    ''' Default property indexed by zero-based pile position; before the extremes exist it returns
    ''' 0.
    ''' </summary>
    Default Public ReadOnly Property MaxKraft(ByVal iPale As Short) As Single
        Get
            If mMaxMinCalculated Then MaxKraft = fMaxKraft(iPale)
        End Get
    End Property

    Public ReadOnly Property MinKraft(ByVal iPale As Short) As Single
        Get
            If mMaxMinCalculated Then MinKraft = fMinKraft(iPale)
        End Get
    End Property

    Public ReadOnly Property MaxMaxKraft() As Single
        Get
            MaxMaxKraft = fMaxMax
        End Get
    End Property

    Public ReadOnly Property MaxMinKraft() As Single
        Get
            MaxMinKraft = fMaxMin
        End Get
    End Property

    Public ReadOnly Property MinMaxKraft() As Single
        Get
            MinMaxKraft = fMinMax
        End Get
    End Property

    Public ReadOnly Property MinMinKraft() As Single
        Get
            MinMinKraft = fMinMin
        End Get
    End Property

    ''' <summary>
    ''' True when the pile's smallest axial force over all loads is below zero, the same sign test
    ''' clsPileForces uses when choosing a tension type.
    ''' </summary>
    Public ReadOnly Property Dragen(ByVal iPale As Short) As Boolean
        Get
            Dragen = (fMinKraft(iPale) < 0.0F)
        End Get
    End Property

    ''' <summary>
    ''' Scales a pile's largest force linearly onto 0 to 10 between fMinMax and fMaxMax, rounded on
    ''' conversion to Short. Example: range 500 to 800 and force 650 give 5; a zero range leaves 0.
    ''' </summary>
    Public ReadOnly Property MaxKraftFarg(ByVal iPale As Short) As Short
        Get
            If mMaxMinCalculated Then
                If Math.Abs(fMaxMax - fMinMax) > 0.0F Then
                    MaxKraftFarg = (fMaxKraft(iPale) - fMinMax) / (fMaxMax - fMinMax) * 10
                End If
            End If
        End Get
    End Property

    ''' <summary>
    ''' Same for the smallest forces, flipped so fMaxMin maps to 0 and fMinMin to 10. Example:
    ''' fMaxMin -100, fMinMin -300 and force -200 give 100/200*10 = 5.
    ''' </summary>
    Public ReadOnly Property MinKraftFarg(ByVal iPale As Short) As Short
        Get
            If mMaxMinCalculated Then
                If Math.Abs(fMaxMin - fMinMin) > 0.0F Then
                    MinKraftFarg = -(fMinKraft(iPale) - fMaxMin) / (fMaxMin - fMinMin) * 10
                End If
            End If
        End Get
    End Property

    '*******************************************************/

    Public Sub WritePalkrafter2Skv(ByVal szFilePath As String)

        ' Writes a semicolon-separated table through clsFileXMLBuffert: a geometry block of pile
        ' number and coordinates, a header of load numbers, then one row per pile with its axial
        ' force per load rounded to whole units; the header and force rows end with a semicolon.
        Dim oFileXML As clsFileXMLBuffert
        Dim Last_base_1, Pale_Id_base_1 As Integer
        Dim fKraft As Single
        Dim sz As String

        oFileXML = New clsFileXMLBuffert

        Last_base_1 = 1

        sz = "Pålgeometri;xKrd;yKrd"
        oFileXML.AdRow(sz)

        For Each Pale As clsPale In clsPalFile.List
            ' Pile ids are zero-based, so the file shows them from 1.
            Pale_Id_base_1 = Pale.Id + 1
            sz = Pale_Id_base_1.ToString("0") & ";" & Pale.xcrd.txt & ";" & Pale.ycrd.txt
            oFileXML.AdRow(sz)
        Next

        sz = "Påle/Last nr;"
        ' The loop counter runs from 0 here, and adding 1 turns it into the load number.
        For Last_base_1 = 0 To Lasterfile.Antal - 1
            sz += (Last_base_1 + 1).ToString("0") & ";"
        Next
        oFileXML.AdRow(sz)

        For Each Pale As clsPale In clsPalFile.List
            Pale_Id_base_1 = Pale.Id + 1
            sz = Pale_Id_base_1.ToString("0") & ";"
            For Last_base_1 = 0 To Lasterfile.Antal - 1
                ' PalKraft takes the load number first and the pile number second.
                PalKraft(Last_base_1 + 1, Pale_Id_base_1, fKraft)
                sz += fKraft.ToString("0") & ";"
            Next
            oFileXML.AdRow(sz)
        Next

        oFileXML.FilePath = szFilePath
        oFileXML.WriteFile()
    End Sub

    ''' <summary>
    ''' Builds a sample case: one cohesion-soil pile type, ten vertical or inclined piles, one load
    ''' and plan mode off, then pushes it all to InputParam. Only the pile type list is cleared
    ''' first; piles and the load are appended.
    ''' </summary>
    Public Sub Testdata()
        Dim Pale As clsPale

        Plan.ValueJN = "N"

        clsPalDataFile.List.Clear()
        Dim PalData As New clsPalData
        PalData.Em.num = 30.0F : PalData.Gm.num = 12.0F : PalData.lengd.num = 10.0F : PalData.BX.num = 0.27F : PalData.BY.num = 0.27F : PalData.kd.num = 200.0F
        PalData.GrTyp.Value = "K"
        Paldatafile.Add(PalData)

        ' Lutning 0 gives a vertical pile in GENAQ; Alpha gives the direction of lean in degrees.
        Pale = New clsPale : Pale.Lutning.num = 4.55F : Pale.Alpha.num = 0.0F : Pale.xcrd.num = 1.31F : Pale.ycrd.num = -0.81F : Palfile.Add(Pale)
        Pale = New clsPale : Pale.Lutning.num = 0.0F : Pale.Alpha.num = 0.0F : Pale.xcrd.num = 1.45F : Pale.ycrd.num = -0.08F : Palfile.Add(Pale)
        Pale = New clsPale : Pale.Lutning.num = 4.55F : Pale.Alpha.num = 0.0F : Pale.xcrd.num = 1.31F : Pale.ycrd.num = 0.64F : Palfile.Add(Pale)

        Pale = New clsPale : Pale.Lutning.num = 4.17F : Pale.Alpha.num = 270.0F : Pale.xcrd.num = 0.47F : Pale.ycrd.num = -0.9F : Palfile.Add(Pale)
        Pale = New clsPale : Pale.Lutning.num = 5.0F : Pale.Alpha.num = 90.0F : Pale.xcrd.num = 0.65F : Pale.ycrd.num = 0.79F : Palfile.Add(Pale)

        Pale = New clsPale : Pale.Lutning.num = 4.55F : Pale.Alpha.num = 270.0F : Pale.xcrd.num = -0.52F : Pale.ycrd.num = -1.03F : Palfile.Add(Pale)
        Pale = New clsPale : Pale.Lutning.num = 5.0F : Pale.Alpha.num = 90.0F : Pale.xcrd.num = -0.4F : Pale.ycrd.num = 0.8F : Palfile.Add(Pale)

        Pale = New clsPale : Pale.Lutning.num = 3.85F : Pale.Alpha.num = 180.0F : Pale.xcrd.num = -1.27F : Pale.ycrd.num = -1.2F : Palfile.Add(Pale)
        Pale = New clsPale : Pale.Lutning.num = 0.0F : Pale.Alpha.num = 0.0F : Pale.xcrd.num = -1.42F : Pale.ycrd.num = 0.09F : Palfile.Add(Pale)
        Pale = New clsPale : Pale.Lutning.num = 3.33F : Pale.Alpha.num = 180.0F : Pale.xcrd.num = -1.13F : Pale.ycrd.num = 0.67F : Palfile.Add(Pale)

        ' The load goes straight into the shared clsLasterFile.List rather than through
        ' Lasterfile.
        Dim Last As New clsLast
        Last.NEdx.num = -75.0F : Last.NEdy.num = -98.0F : Last.NEdz.num = 1940.0F
        Last.MEdy.num = 685.0F
        clsLasterFile.List.Add(Last)

        SetIndataParamAll()
    End Sub

    ''' <summary>
    ''' The mouse moves
    ''' </summary>
    ''' <param name="x">The x co-ordinate.</param>
    ''' <param name="y">The y co-ordinate.</param>
    Public Function MouseMove(ByVal x As Single, ByVal y As Single, ByRef drawObjects As List(Of clsDrawObject)) As String
        ' Hit-tests from the last draw object back to the first, so the first hit found from the
        ' end wins; only a pile geometry object yields text, and Nothing comes back when no object
        ' matches.
        Dim i As Integer
        Dim lx As Integer
        Dim lz As Integer
        Dim sz, sz1, sz2, sz3, sz4 As String
        Dim Result As String

        For i = drawObjects.Count - 1 To 0 Step -1
            ' The mouse position is made relative to each object's start point before Klickad
            ' tests it.
            lx = CInt(x - drawObjects.Item(i).lxstart)
            lz = CInt(y - drawObjects.Item(i).lzstart)
            If drawObjects.Item(i).Klickad(lx, lz) Then
                If drawObjects.Item(i).bGeometri Then
                    Dim pale As clsPale = clsPalFile.List(drawObjects.Item(i).Id)
                    ' The pile's base type key indexes clsPalDataFile.List.
                    Dim PalData As clsPalData = clsPalDataFile.List.Item(pale.Key.num)
                    sz = "Påle=" & (drawObjects.Item(i).Id + 1).ToString()
                    ' A pile's own length, when set, is shown in place of its type length.
                    If pale.IsLengdDefined() Then
                        sz3 = " L=" & pale.Length.txt
                    Else
                        sz3 = " L=" & PalData.lengd.txt
                    End If
                    sz4 = " Lf=" & PalData.LFri.txt
                    sz1 = " Alpha=" & pale.Alpha.txt
                    sz2 = " Insp=" & PalData.Insp.cValueJN

                    ' Section types other than these three fall through, and the search carries on
                    ' with the next object.
                    Select Case PalData.GetTyp()
                        Case PalTyper.Rektangular
                            Result = sz & sz1 & sz2 & " Bx=" & PalData.BX.txtmm & " By=" & PalData.BY.txtmm & sz3 & sz4
                            Return Result
                        Case PalTyper.Cirkular
                            Result = sz & sz1 & sz2 & " Diam=" & PalData.BX.txtmm & sz3 & sz4
                            Return Result
                        Case PalTyper.Generell
                            Result = sz & sz1 & sz2 & " Ix=" & PalData.Ix.txt & sz3 & sz4
                            Return Result
                    End Select
                End If
            End If
        Next
        Return Nothing
    End Function

    '*****************************************************************************

    Public Sub Export2csv(ByVal szFilePath As String, ByVal zmax As Single)

        ' Writes one row per pile and load case with geometry, type data, extended forces and
        ' deformations; any exception shows a message box and ends the export.
        Dim Palex As New clsPalExport
        Dim FQ(6), RP(6) As Single
        Dim FQS(M) As Single
        Dim iLast As Integer
        Dim Pale_Id_base_1 As Integer
        Dim Fil As StreamWriter

        Try
            Fil = My.Computer.FileSystem.OpenTextFileWriter(szFilePath, False)

            ' Starts from the first pile's type length and takes the longest length set on any
            ' pile, so SetAntalkrd covers the longest pile down to zmax; at least one pile has to
            ' exist.
            Dim pdat = clsPalDataFile.List(clsPalFile.List(0).Key.num)

            Dim lengd = pdat.lengd.num

            For Each Pale In clsPalFile.List
                If Pale.IsLengdDefined Then lengd = Math.Max(Pale.Length.num, lengd)
            Next

            ' The row layout is set from the first entry of PalTypDataFile.
            Palex.SetAntalkrd(PalTypDataFile(0), lengd, zmax)

            Fil.WriteLine(Palex.MkCsvHead())
            For Each Pale In clsPalFile.List
                For iLast = 1 To Lasterfile.Antal
                    Palex.LastId = iLast
                    pdat = clsPalDataFile.List(Pale.Key.num)

                    Dim Length = pdat.lengd.num
                    If Pale.IsLengdDefined Then Length = Pale.Length.num
                    Palex.SetPale(Pale.Id + 1, Pale.Alpha.num, Pale.xcrd.num, Pale.ycrd.num, Pale.zcrd.num, Pale.Lutning.num, Length)
                    With pdat
                        ' Type data here comes from the pile's base key, while MAXVM below uses
                        ' the key PileType stored for that load, which may be the tension type.
                        Palex.SetPaltypData(PalTypDataFile(Pale.Key.num))
                    End With
                    Pale_Id_base_1 = Pale.Id + 1
                    ' FQ holds six pile-axis forces at 1..6; MAXVM expands them into eight in FQS.
                    PalKrafter.Load(Pale_Id_base_1, iLast, FQ)
                    Dim PileType = GetPalTypData(Pale_Id_base_1, iLast)
                    MAXVM(PileType, FQ, FQS)
                    Palex.SetKrafter(FQS)

                    PalDeformationer.Load(Pale_Id_base_1, iLast, RP)
                    Palex.SetDeformationer(RP)

                    Fil.WriteLine(Palex.MkCsv())
                Next
            Next
            Fil.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, "Rymdpålgrupp : Export till fil")
        End Try

    End Sub

    ''' <summary>
    ''' Two passes over the piles. The first builds each pile's local stiffness K and its transform
    ''' CAQ = TRCQ·BQ, and adds CAQ·K·CAQᵀ to DKQ. Loads become columns of BUE, LES fills UEF from
    ''' DKQ and BUE, and each column is saved as cap movement. The second pass rebuilds K and CAQ,
    ''' then gives pile deformations CAQᵀ·u and forces K·d for every load.
    ''' </summary>
    Public Sub PALBER(
    ByRef NumberOfPiles As Integer,
    ByRef iLastFrom_base_1 As Integer,
    ByRef iLastTo_base_1 As Integer,
    ByRef PLAN As Boolean,
    PileForces As List(Of clsPileForces)
)
        ' N and N_frihets_grader are both six; the arrays are declared up to index 6, so positions
        ' 1..6 are used and 0 stays zero.
        Const N As Integer = 6
        Dim N_frihets_grader As Integer = 6
        Dim Inspand, key, Typ, KeyTension As Integer
        Dim LENGD, LENGD_Current, LFRI, LUTA, ALPHA, IX, JX, FMX_kN, FMY_kN, V_kN, MMX_kNm, MMY_kNm, MT_kNm, EM, BX, BY, DIAM, AREA, XA, YA, ZA, GM As Single
        Dim SUMMA As Double
        Dim PaltypEnum As PalTyper
        Dim GRTYP As String = Nothing
        Dim BEDD, NH, LELI As Single
        Dim Postfix As String
        Dim Pale_Id_base_1, nLast, j, lLast, i, it As Integer

        ' CQ receives the local stiffness from GENKQ, while TRCQ gets the lever-arm matrix from
        ' GENCQ.
        Dim CQ(N_frihets_grader, N_frihets_grader) As Single
        Dim TRCQ(N_frihets_grader, N_frihets_grader) As Single
        Dim BQ(N_frihets_grader, N_frihets_grader) As Single
        Dim CAQ(N_frihets_grader, N_frihets_grader) As Single
        Dim TRBQ(N_frihets_grader, N_frihets_grader) As Single
        Dim W1(N_frihets_grader, N_frihets_grader) As Single
        Dim W2(N_frihets_grader, N_frihets_grader) As Single

        Dim Deformationer(N_frihets_grader) As Single
        Dim Fqc(N_frihets_grader) As Single

        Dim DKQ(N_frihets_grader, N_frihets_grader) As Double
        ' One BUE and UEF column per load, counted from 1.
        Dim BUE(N_frihets_grader, iLastTo_base_1 + 1) As Double
        Dim UEF(N_frihets_grader, iLastTo_base_1 + 1) As Double

        Array.Clear(DKQ, 0, DKQ.Length)
        Array.Clear(BUE, 0, BUE.Length)
        Array.Clear(UEF, 0, UEF.Length)

        For Pale_Id_base_1 = 1 To NumberOfPiles
            Palar701(Pale_Id_base_1, Typ, KeyTension, ALPHA, XA, YA, ZA, LUTA, LENGD)
            ' The key is chosen for iLastFrom_base_1 only, so when CalcStd solves many loads at
            ' once every load uses that key; GetKeyCurrent also stores it in PileType.
            key = GetKeyCurrent(Pale_Id_base_1, iLastFrom_base_1, PileForces, Typ, KeyTension)
            Postfix = "LOAD"
            PalTyper701(key, PaltypEnum, Inspand, EM, GM, BX, BY, AREA, IX, JX, LENGD_Current, LFRI, GRTYP, BEDD, NH, Postfix)

            ' A pile without its own length takes the length of its type.
            If Not clsPale.IsLengdDefined(LENGD) Then
                LENGD = LENGD_Current
            End If

            PALDAT(PaltypEnum, BX, BY, DIAM, IX, JX, AREA)
            GENKQ(PLAN, GRTYP, DIAM, EM, GM, IX, JX, AREA, BEDD, NH, LENGD, LFRI, Inspand, LELI, CQ)
            GENCQ(Inspand, XA, YA, ZA, TRCQ)
            GENAQ(LUTA, ALPHA, BQ)
            ' CAQ = TRCQ·BQ, then TRBQ = CAQᵀ, W1 = K·CAQᵀ and W2 = CAQ·K·CAQᵀ, the pile's
            ' stiffness in cap coordinates.
            MATGGR(N, N, N, TRCQ, BQ, CAQ)
            MATTRN(N, N, CAQ, TRBQ)
            MATGGR(N, N, N, CQ, TRBQ, W1)
            MATGGR(N, N, N, CAQ, W1, W2)

            ' The group stiffness is the plain sum of the transformed pile matrices.
            For i = 1 To N
                For it = 1 To N
                    DKQ(i, it) = DKQ(i, it) + W2(i, it)
                Next
            Next
        Next

        ' Columns count from 1; after the loop nLast is one more than the number of loads filled,
        ' and that value goes to LES and to the loops below.
        nLast = 1

        For lLast = iLastFrom_base_1 To iLastTo_base_1
            ' Each load supplies three forces and three moments at the cap origin, placed in BUE
            ' rows 1 to 6.
            Laster701(lLast, FMX_kN, FMY_kN, V_kN, MMX_kNm, MMY_kNm, MT_kNm)
            Debug.Print(lLast & vbTab & FMX_kN & vbTab & FMY_kN & vbTab & V_kN & vbTab & MMX_kNm & vbTab & MMY_kNm & vbTab & MT_kNm)
            BUE(1, nLast) = FMX_kN
            BUE(2, nLast) = FMY_kN
            BUE(3, nLast) = V_kN
            BUE(4, nLast) = MMX_kNm
            BUE(5, nLast) = MMY_kNm
            BUE(6, nLast) = MT_kNm
            nLast += 1
        Next

        PALCEN(DKQ)
        ' UEF columns are used as the cap's six movements, three displacements then three
        ' rotations, as Report_Deformationer prints them.
        LES(N_frihets_grader, nLast, DKQ, BUE, UEF)

        ' Column k maps back to load number iLastFrom_base_1 + k - 1.
        j = iLastFrom_base_1
        For k = 1 To nLast
            For l = 1 To N
                Deformationer(l) = UEF(l, k)
            Next
            PalGruppDeformationer.Save(j, Deformationer)
            j += 1
        Next

        For Pale_Id_base_1 = 1 To NumberOfPiles
            Palar701(Pale_Id_base_1, Typ, KeyTension, ALPHA, XA, YA, ZA, LUTA, LENGD)
            ' Reads the key GetKeyCurrent stored in the first pass, so both passes use the same
            ' type for a pile.
            key = PileType.GetKey(Pale_Id_base_1, iLastFrom_base_1)
            Postfix = "LOAD"
            PalTyper701(key, PaltypEnum, Inspand, EM, GM, BX, BY, AREA, IX, JX, LENGD_Current, LFRI, GRTYP, BEDD, NH, Postfix)

            If Not clsPale.IsLengdDefined(LENGD) Then
                LENGD = LENGD_Current
            End If

            PALDAT(PaltypEnum, BX, BY, DIAM, IX, JX, AREA)
            GENKQ(PLAN, GRTYP, DIAM, EM, GM, IX, JX, AREA, BEDD, NH, LENGD, LFRI, Inspand, LELI, CQ)
            GENCQ(Inspand, XA, YA, ZA, TRCQ)
            GENAQ(LUTA, ALPHA, BQ)
            MATGGR(N, N, N, TRCQ, BQ, CAQ)
            MATTRN(N, N, CAQ, TRBQ)

            j = iLastFrom_base_1
            For k = 1 To nLast
                For i = 1 To N_frihets_grader
                    SUMMA = 0.0
                    For it = 1 To N_frihets_grader
                        ' Pile deformation is CAQᵀ times the cap movement column, the cap movement
                        ' expressed at the pile head along the pile axes.
                        SUMMA += TRBQ(i, it) * UEF(it, k)
                    Next
                    Deformationer(i) = CSng(SUMMA)
                Next
                PalDeformationer.Save(Pale_Id_base_1, j, Deformationer)
                For i = 1 To N_frihets_grader
                    SUMMA = 0.0
                    For it = 1 To N_frihets_grader
                        ' Pile forces are the local stiffness times the pile deformation just
                        ' saved.
                        SUMMA += CQ(i, it) * Deformationer(it)
                    Next
                    Fqc(i) = CSng(SUMMA)
                Next

                '------------ Store in a palfile -------------
                PalKrafter.Save(Pale_Id_base_1, j, Fqc)
                Debug.Print(Pale_Id_base_1 & vbTab & j & vbTab & Fqc(1) & vbTab & Fqc(2) & vbTab & Fqc(3) & vbTab & Fqc(4) & vbTab & Fqc(5) & vbTab & Fqc(6))
                j += 1
            Next
        Next
    End Sub

    ''' <summary>
    ''' Empties the three result stores; PileForces and PileType are left alone.
    ''' </summary>
    Public Sub clear()
        PalGruppDeformationer.Clear()
        PalDeformationer.Clear()
        PalKrafter.Clear()
    End Sub

    ''' <summary>
    ''' Picks the tension key when DifferentStiffnes is set, forces exist and this pile's force for
    ''' this load counts as tension; otherwise the compression key. The choice is stored in PileType
    ''' and returned boxed as Object.
    ''' </summary>
    Public Function GetKeyCurrent(iPale_base_1 As Integer, iLast_base_1 As Integer, PileForces As List(Of clsPileForces), key As Integer, KeyTension As Integer) As Object
        Dim KeyCurrent As Integer
        If DifferentStiffnes.Value Then
            If PileForces.Count > 0 Then
                ' PileForces is indexed by pile position, as GetPileForces filled it.
                If PileForces(iPale_base_1 - 1).Dragen(iLast_base_1) Then
                    KeyCurrent = KeyTension
                Else
                    KeyCurrent = key
                End If
                Debug.Print("GetKeyCurrent" & vbTab & iPale_base_1 & vbTab & iLast_base_1 & vbTab & KeyCurrent & vbTab & PileForces(iPale_base_1 - 1).GetForce(iLast_base_1))
            Else
                KeyCurrent = key
            End If
        Else
            KeyCurrent = key
        End If
        PileType.Update(iPale_base_1, iLast_base_1, KeyCurrent)
        Return KeyCurrent
    End Function

    ''' <summary>
    ''' Builds the 6×6 matrix that carries forces at the pile head, at (Z1, Z2, Z3), to moments
    ''' about the origin: the lower rows add r × F, so row 4 gives Z2·Fz − Z3·Fy. With Inspand 0 the
    ''' rotational diagonal is zero, so head moments are not carried over.
    ''' </summary>
    Public Sub GENCQ(ByRef Inspand As Integer, ByRef Z1 As Single, ByRef Z2 As Single, ByRef Z3 As Single, ByRef CQ(,) As Single)
        Array.Clear(CQ, 0, CQ.Length)

        Dim i As Integer
        For i = 1 To 6 ' en etta i diagonalen
            CQ(i, i) = 1
        Next

        CQ(4, 4) = Inspand
        CQ(5, 5) = Inspand
        CQ(6, 6) = Inspand

        CQ(4, 2) = -Z3
        CQ(4, 3) = +Z2
        CQ(5, 1) = +Z3
        CQ(5, 3) = -Z1
        CQ(6, 1) = -Z2
        CQ(6, 2) = +Z1

    End Sub

    ''' <summary>
    ''' Builds the rotation from pile axes to global axes: PHI is the tilt from vertical for an
    ''' inclination LUTA:1 and ALPHA the direction of tilt in degrees; the same 3×3 block is copied
    ''' to the rotational part.
    ''' </summary>
    Public Sub GENAQ(ByRef LUTA As Single, ByRef ALPHA As Single, ByRef AQ(,) As Single)
        Dim RADIAN As Double = Math.PI * 2.0 / 360.0
        Dim PHI As Double
        Dim SFI As Double
        Dim CFI As Double
        Dim SAL As Double
        Dim CAL As Double

        Array.Clear(AQ, 0, AQ.Length)

        If (LUTA = 0.0F) Then
            PHI = 0.0
        Else
            ' Example: LUTA 4.55 gives PHI = atan(1/4.55) ≈ 0.216 rad, about 12.4°; LUTA 0 is
            ' treated as vertical.
            PHI = Math.Atan(1.0F / LUTA)
        End If

        SFI = Math.Sin(PHI)
        CFI = Math.Cos(PHI)
        SAL = Math.Sin(ALPHA * RADIAN)
        ' Tiny sine and cosine values are set to exactly zero so that ALPHA of 90, 180 or 270
        ' gives clean axes.
        If (Math.Abs(SAL) < 0.0000001) Then SAL = 0.0

        CAL = Math.Cos(ALPHA * RADIAN)
        If (Math.Abs(CAL) < 0.0000001) Then CAL = 0.0

        ' Column 3, (SFI·CAL, SFI·SAL, CFI), is the pile axis direction in global axes.
        AQ(1, 1) = CFI * CAL
        AQ(1, 2) = -SAL
        AQ(1, 3) = SFI * CAL
        AQ(2, 1) = CFI * SAL
        AQ(2, 2) = CAL
        AQ(2, 3) = SFI * SAL
        AQ(3, 1) = -SFI
        AQ(3, 2) = 0.0F
        AQ(3, 3) = CFI

        For i = 1 To 3
            For it = 1 To 3
                AQ(3 + i, 3 + it) = AQ(i, it)
            Next
        Next

    End Sub

    ''' <summary>
    ''' Initiera kqp matrisen för en påle
    ''' </summary>
    Public Sub GENKQ(ByRef PLAN As Boolean, ByRef GRTYP As String, ByRef DIAM As Single, ByRef EM As Single, ByRef GM As Single, ByRef I As Single, ByRef J As Single, ByRef AREA As Single, ByRef BEDD As Single, ByRef NH As Single, ByRef LENGD As Single, ByRef LFRI As Single, ByRef Inspand As Integer, ByRef LELI As Single, ByRef KQ(,) As Single)
        Dim EI As Single = EM * I
        Dim LE As Single
        Dim CK11 As Single
        Dim CK15 As Single
        Dim CK22 As Single
        Dim TOM As Single
        Dim TORS As Single

        If (GRTYP = "F") Then ' FRI
            ' Elastic length LE = 1.8·(EI/NH)^0.2, used in place of the pile length for the
            ' lateral terms.
            LE = 1.8 * Math.Pow(EI / NH, 0.2)
            LELI = LE
            CK11 = (1 + 3 * Inspand) * 3 * EI / Math.Pow(LE, 3)
            CK15 = 4 * Inspand * EI / LE
            CK22 = 6 * Inspand * EI / Math.Pow(LE, 2)
            TOM = AREA * EM / LENGD
            TORS = Inspand * J * GM / LENGD
        ElseIf (GRTYP = "K") Then ' KOHESION
            Dim eb As Single
            ' A free length under 0.01 counts as none.
            If Math.Abs(LFRI) < 0.01 Then
                eb = Math.Pow(4 * EI / BEDD, 0.25)
                CK11 = (1 + Inspand) * 2 * EI / Math.Pow(eb, 3)
                CK15 = 2 * Inspand * EI / eb
                CK22 = 2 * Inspand * EI / Math.Pow(eb, 2)
                TOM = AREA * EM / LENGD
                TORS = Inspand * J * GM / LENGD
            Else
                eb = Math.Pow(4 * EI / BEDD, 0.25)
                Dim FLFRI As Single = LFRI / eb
                ' With FLFRI = 0 the denominator is 3 and GFRIN_dr = 2EI/3, so CK11, CK15 and CK22
                ' reduce to the branch above, e.g. CK11 = 3(1+Inspand)(2EI/3)/eb³ =
                ' 2(1+Inspand)EI/eb³.
                Dim GFRIN_dr As Single = 2 * EI / (3 + 6 * FLFRI + 6 * Math.Pow(FLFRI, 2) + 2 * (1 + Inspand) * Math.Pow(FLFRI, 3) + Inspand * Math.Pow(FLFRI, 4))

                CK11 = 3 * (1 + Inspand * (1 + 2 * FLFRI)) * GFRIN_dr / Math.Pow(eb, 3)
                CK15 = Inspand * (3 + 6 * FLFRI + 6 * Math.Pow(FLFRI, 2) + 2 * Math.Pow(FLFRI, 3)) * GFRIN_dr / eb
                CK22 = 3 * Inspand * (1 + 2 * FLFRI + Math.Pow(FLFRI, 2)) * GFRIN_dr / Math.Pow(eb, 2)

                TOM = AREA * EM / LENGD
                TORS = Inspand * J * GM / LENGD
            End If
            LELI = eb

        ElseIf (GRTYP = "I") Then 'INGEN
            LELI = 0
            ' With Inspand 1 the lateral terms are those of a cantilever of full length LENGD;
            ' otherwise they are zero.
            If (Inspand = 1) Then
                CK11 = 3 * EI / Math.Pow(LENGD, 3)
                CK15 = 3 * EI / LENGD
                CK22 = 3 * EI / Math.Pow(LENGD, 2)
            Else
                CK11 = 0
                CK15 = 0
                CK22 = 0
            End If
            TOM = AREA * EM / LENGD
            TORS = Inspand * J * GM / LENGD
        End If

        Array.Clear(KQ, 0, KQ.Length)

        ' Plan mode keeps only x, z and rotation about y, with CK22 coupling positions 1 and 5;
        ' the full case adds the y-direction mirror with negative coupling, plus torsion.
        If (PLAN) Then
            KQ(1, 1) = CK11
            KQ(1, 5) = CK22
            KQ(3, 3) = TOM
            KQ(5, 5) = CK15
            KQ(5, 1) = CK22
        Else
            KQ(1, 1) = CK11
            KQ(1, 5) = CK22
            KQ(2, 2) = CK11
            KQ(2, 4) = -CK22
            KQ(3, 3) = TOM
            KQ(4, 2) = -CK22
            KQ(4, 4) = CK15
            KQ(5, 5) = CK15
            KQ(5, 1) = CK22
            KQ(6, 6) = TORS
        End If
    End Sub

    ''' <summary>
    ''' Derives section values from BX and BY: circular uses BX as diameter, rectangular uses an
    ''' equal-area circle for DIAM and the torsion constant; for the general type only DIAM is set
    ''' and the other values come in from the caller.
    ''' </summary>
    Public Sub PALDAT(ByRef ePaltyp As PalTyper, ByRef BX As Single, ByRef BY As Single, ByRef DIAM As Single, ByRef IX As Single, ByRef JX As Single, ByRef AREA As Single)

        Select Case ePaltyp
            Case PalTyper.Cirkular
                IX = Math.PI * BX ^ 4.0! / 64.0!
                AREA = Math.PI * BX ^ 2.0! / 4.0!
                DIAM = BX
                ' 0.098 is close to π/32, the factor of a solid circle's polar moment.
                JX = 0.098 * DIAM ^ 4.0
            Case PalTyper.Rektangular
                IX = BX * BY ^ 3.0! / 12.0!
                AREA = BX * BY
                ' Example 0.27 × 0.27: AREA 0.0729, IX about 0.000443, DIAM about 0.305.
                DIAM = Math.Sqrt(AREA / Math.PI * 4)
                JX = 0.14 * DIAM ^ 4.0
            Case PalTyper.Generell
                DIAM = BX
        End Select

    End Sub

    ''' <summary>
    ''' Matrisgenomgång
    ''' </summary>
    ''' <param name="M">Number of rows in MATA</param>
    ''' <param name="N">Number of columns in MATA</param>
    ''' <param name="R">Number of columns in MATB</param>
    Public Sub MATGGR(ByRef M As Integer, ByRef N As Integer, ByRef R As Integer, ByRef MATA(,) As Single, ByRef MATB(,) As Single, ByRef MATC(,) As Single)
        ' C = A·B for 1-based arrays of M×N and N×R, summed in Single; MATC has to be a separate
        ' array from MATA and MATB, since results are written while those are still being read.
        Dim SUMMA As Single

        For I = 1 To M
            For j = 1 To R
                SUMMA = 0.0F
                For k = 1 To N
                    SUMMA = SUMMA + MATA(I, k) * MATB(k, j)
                Next
                MATC(I, j) = SUMMA
            Next
        Next
    End Sub

    ''' <summary>
    ''' Writes the transpose, MATB(j, i) = MATA(i, j), on 1-based indices; the row count comes in as
    ''' Single.
    ''' </summary>
    Public Sub MATTRN(ByRef M As Single, ByRef N As Integer, ByRef MATA(,) As Single, ByRef MATB(,) As Single)
        Dim i As Integer
        Dim j As Integer
        For i = 1 To M
            For j = 1 To N
                MATB(j, i) = MATA(i, j)
            Next
        Next
    End Sub

    ''' <summary>
    ''' Expands six pile-axis forces FQS into eight: two shears, resultant shear, axial force, two
    ''' moments, a design moment FQ(7) and torque. Example: shears 30 and 40 give FQ(3) = 50;
    ''' without isInspand in K soil with Le 1.2, FQ(7) = 0.32·50·1.2 = 19.2.
    ''' </summary>
    Public Sub MAXVM(ByRef PalTypData As clsPalTypData, ByRef FQS() As Single, ByRef FQ() As Single)
        FQ(1) = FQS(1)
        FQ(2) = FQS(2)
        FQ(3) = Math.Sqrt(FQS(1) ^ 2.0! + FQS(2) ^ 2.0!)
        FQ(4) = FQS(3)
        FQ(5) = FQS(4)
        FQ(6) = FQS(5)

        ' A fixed head takes the resultant of the two head moments; otherwise the moment is shear
        ' times a factor of the type's Li or Le, and zero for other soil types.
        If PalTypData.isInspand Then
            FQ(7) = Math.Sqrt(FQS(4) ^ 2.0! + FQS(5) ^ 2.0!)
        Else

            If PalTypData.Grtyp = "F" Then
                FQ(7) = 0.43 * FQ(3) * PalTypData.Li
            ElseIf PalTypData.Grtyp = "K" Then
                FQ(7) = 0.32 * FQ(3) * PalTypData.Le
            Else
                FQ(7) = 0.0F
            End If
        End If

        FQ(8) = FQS(6)
    End Sub

    ''' <summary>
    ''' Returns the axial force Fz of one pile for one load; the arguments are load first, pile
    ''' second.
    ''' </summary>
    Public Sub PalKraft(ByRef lLast As Integer, ByRef Pale_Id_base_1 As Integer, ByRef fKraft As Single)
        fKraft = PalKrafter.GetFz(Pale_Id_base_1, lLast)
    End Sub

    ''' <summary>
    ''' Type of pile
    ''' </summary>
    Public Class clsPileType
        ''' <summary>
        ''' Keyed by pile × 10000 + load, so pile 3 load 2 gives 30002; keys stay distinct while
        ''' load numbers are below 10000. GetKey throws KeyNotFoundException for a pair never
        ''' stored.
        ''' </summary>
        Public PileTypelist As New Dictionary(Of Integer, Integer)
        Public Sub Update(Pale_Id_base_1 As Integer, Last_Id_base_1 As Integer, Key As Integer)
            Dim key2 As Integer = GetPileTypeKey(Pale_Id_base_1, Last_Id_base_1)
            If PileTypelist.ContainsKey(key2) Then
                PileTypelist.Item(key2) = Key
            Else
                PileTypelist.Add(key2, Key)
            End If
        End Sub

        Public Function GetKey(Pale_Id_base_1 As Integer, Last_Id_base_1 As Integer) As Integer
            Dim key As Integer = GetPileTypeKey(Pale_Id_base_1, Last_Id_base_1)
            Return PileTypelist.Item(key)
        End Function

        Private Function GetPileTypeKey(Pale_Id_base_1 As Integer, Last_Id_base_1 As Integer) As Integer
            Return Pale_Id_base_1 * 10000 + Last_Id_base_1
        End Function

        ''' <summary>
        ''' Lists the pairs one per line, key and value joined without a separator; returns Nothing
        ''' when the dictionary is empty.
        ''' </summary>
        Public Function Desc() As String
            Dim sz As String = Nothing
            For Each kvp In PileTypelist
                sz += kvp.Key & kvp.Value & vbNewLine
            Next
            Return sz
        End Function

    End Class

    ''' <summary>
    ''' Returns the type data the solver used for that pile and load; throws if the pair was never
    ''' stored.
    ''' </summary>
    Public Function GetPalTypData(Pale_Id_base_1 As Integer, Last_Id_base_1 As Integer) As clsPalTypData
        Dim key As Integer
        key = PileType.GetKey(Pale_Id_base_1, Last_Id_base_1)
        Return PalTypDataFile(key)
    End Function

    ''' <summary>
    ''' Reads the pile's own Length whether or not IsLengdDefined holds; ids count from 1.
    ''' </summary>
    Public Function GetPalLength(Pale_Id_base_1 As Integer) As Single
        Return clsPalFile.List(Pale_Id_base_1 - 1).Length.num
    End Function

    ''' <summary>
    ''' Writes the input section: a system heading, then separate tables for rectangular (R),
    ''' circular (C) and general (G) types, the pile geometry and the loads. Nr counts every type in
    ''' each loop, so a printed type number is its list position plus one, matching the type numbers
    ''' in the geometry table.
    ''' </summary>
    Public Sub Indata()
        Dim Nr As Integer
        Dim szSystem() As String = {"Rymdpålgrupp..................................................@", "Systemdata....................................................@", "Vertikalt avstånd till lastangrepp................. --.--"}
        cyraDex.Doc.AddRub(szSystem(0))
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(szSystem(1))
        cyraDex.Doc.AddRows(1)

        Dim szRekt() As String = {"Retangulära påltyper..............................@", "Data Insp    E     G    bx   by   Längd Lfri    kd   nh", " nr         GPa   GPa   mm   mm     m     m    kPa  MN/m3"}
        Nr = 0
        cyraDex.Doc.BeginTable(5)
        For Each PalData As clsPalData In clsPalDataFile.List
            If PalData.Typ.Value = "R" Then
                If cyraDex.Doc.PrintHeading(1) Then
                    cyraDex.Doc.AddRows(1)
                    cyraDex.Doc.AddText(szRekt(0))
                    cyraDex.Doc.AddRows(1)
                    cyraDex.Doc.AddText(szRekt(1))
                    cyraDex.Doc.AddText(szRekt(2))
                End If
                Select Case PalData.GrTyp.Value
                    Case "F"
                        ' F rows leave a 6X gap where kd would go and print nh; K rows print kd;
                        ' other soil types print neither.
                        cyraDex.Doc.AddWrite(New String() {"I3", "3X", "A", "2X", "F6.1", "F6.1", "F6.0", "F6.0", "F6.2", "F6.2", "6X", "F6.0"}, New Object() {Nr + 1, PalData.Insp.ValueJN, PalData.Em.numbase, PalData.Gm.numbase, PalData.BX.nummm, PalData.BY.nummm, PalData.lengd.num, PalData.LFri.num, PalData.nh.num})
                    Case "K"
                        cyraDex.Doc.AddWrite(New String() {"I3", "3X", "A", "2X", "F6.1", "F6.1", "F6.0", "F6.0", "F6.2", "F6.2", "F6.0"}, New Object() {Nr + 1, PalData.Insp.ValueJN, PalData.Em.numbase, PalData.Gm.numbase, PalData.BX.nummm, PalData.BY.nummm, PalData.lengd.num, PalData.LFri.num, PalData.kd.num})
                    Case Else
                        cyraDex.Doc.AddWrite(New String() {"I3", "3X", "A", "2X", "F6.1", "F6.1", "F6.0", "F6.0", "F6.2", "F6.2"}, New Object() {Nr + 1, PalData.Insp.ValueJN, PalData.Em.numbase, PalData.Gm.numbase, PalData.BX.nummm, PalData.BY.nummm, PalData.lengd.num, PalData.LFri.num})
                End Select
            End If
            Nr += 1
        Next
        cyraDex.Doc.EndTable()

        Dim szCirk() As String = {"Cirkulära påltyper..............................@", "Data Insp    E     G    d   Längd Lfri   kd    nh ", " nr         GPa   GPa   mm    m     m   kPa  MN/m3"}
        Nr = 0
        cyraDex.Doc.BeginTable(5)
        For Each PalData As clsPalData In clsPalDataFile.List
            If PalData.Typ.Value = "C" Then
                If cyraDex.Doc.PrintHeading(1) Then
                    cyraDex.Doc.AddRows(1)
                    cyraDex.Doc.AddText(szCirk(0))
                    cyraDex.Doc.AddRows(1)
                    cyraDex.Doc.AddText(szCirk(1))
                    cyraDex.Doc.AddText(szCirk(2))
                End If
                Select Case PalData.GrTyp.Value
                    Case "F"
                        cyraDex.Doc.AddWrite(New String() {"I3", "3X", "A", "2X", "F6.1", "F6.1", "F6.0", "F6.2", "F6.2", "6X", "F6.0"}, New Object() {Nr + 1, PalData.Insp.ValueJN, PalData.Em.numbase, PalData.Gm.numbase, PalData.BX.nummm, PalData.lengd.num, PalData.LFri.num, PalData.nh.num})
                    Case "K"
                        cyraDex.Doc.AddWrite(New String() {"I3", "3X", "A", "2X", "F6.1", "F6.1", "F6.0", "F6.2", "F6.2", "F6.0"}, New Object() {Nr + 1, PalData.Insp.ValueJN, PalData.Em.numbase, PalData.Gm.numbase, PalData.BX.nummm, PalData.lengd.num, PalData.LFri.num, PalData.kd.num})
                    Case Else
                        cyraDex.Doc.AddWrite(New String() {"I3", "3X", "A", "2X", "F6.1", "F6.1", "F6.0", "F6.2", "F6.2"}, New Object() {Nr + 1, PalData.Insp.ValueJN, PalData.Em.numbase, PalData.Gm.numbase, PalData.BX.nummm, PalData.lengd.num, PalData.LFri.num})
                End Select
            End If
            Nr += 1
        Next
        cyraDex.Doc.EndTable()

        Dim szGenerell() As String = {"Påltyper med generelt tvärsnitt...............................@", "Data Insp   E     G      Area      I       Kv    Längd Lfri   kd     nh ", " nr        GPa   GPa      mm2  *10^4mm4 *10^4mm4   m     m    kPa  MN/m3 "}
        cyraDex.Doc.BeginTable(5)
        Nr = 0
        For Each PalData As clsPalData In clsPalDataFile.List
            If PalData.Typ.Value = "G" Then
                If cyraDex.Doc.PrintHeading(1) Then
                    cyraDex.Doc.AddRows(1)
                    cyraDex.Doc.AddText(szGenerell(0))
                    cyraDex.Doc.AddRows(1)
                    cyraDex.Doc.AddText(szGenerell(1))
                    cyraDex.Doc.AddText(szGenerell(2))
                End If
                Select Case PalData.GrTyp.Value
                    Case "F"
                        cyraDex.Doc.AddWrite(New String() {"I3", "3X", "A", "2X", "F5.1", "F6.1", "1X", "F9.0", "F9.0", "F9.0", "F6.2", "F6.2", "6X", "F6.0"}, New Object() {Nr + 1, PalData.Insp.ValueJN, PalData.Em.num, PalData.Gm.num, PalData.Area.numbase, PalData.Ix.numbase, PalData.Kv.numbase, PalData.lengd.num, PalData.LFri.num, PalData.nh.num})
                    Case "K"
                        cyraDex.Doc.AddWrite(New String() {"I3", "3X", "A", "2X", "F5.1", "F6.1", "1X", "F9.0", "F9.0", "F9.0", "F6.2", "F6.2", "F6.0"}, New Object() {Nr + 1, PalData.Insp.ValueJN, PalData.Em.num, PalData.Gm.num, PalData.Area.numbase, PalData.Ix.numbase, PalData.Kv.numbase, PalData.lengd.num, PalData.LFri.num, PalData.kd.num})
                    Case Else
                        cyraDex.Doc.AddWrite(New String() {"I3", "3X", "A", "2X", "F5.1", "F6.1", "1X", "F9.0", "F9.0", "F9.0", "F6.2", "F6.2"}, New Object() {Nr + 1, PalData.Insp.ValueJN, PalData.Em.num, PalData.Gm.num, PalData.Area.numbase, PalData.Ix.numbase, PalData.Kv.numbase, PalData.lengd.num, PalData.LFri.num})
                End Select
            End If
            Nr += 1
        Next
        cyraDex.Doc.EndTable()

        Dim szGeometri() As String = {"Geometri......................................................@", "Påle  Påltyp.....  Alpha      x        y        z    Lutning    Längd", " nr   Tryck  Drag   grad      m        m        m      N:1        m "}
        cyraDex.Doc.BeginTable(5)
        Nr = 0
        For Each Pale As clsPale In clsPalFile.List
            If cyraDex.Doc.PrintHeading(1) Then
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(szGeometri(0))
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(szGeometri(1))
                cyraDex.Doc.AddText(szGeometri(2))
            End If
            Dim KeyTension As Integer = Pale.Key.num
            ' The tension column repeats the compression type unless different stiffness is on.
            If DifferentStiffnes.Value Then KeyTension = Pale.KeyTension.num
            ' Length is printed only for piles that have their own length.
            If Pale.IsLengdDefined() Then
                cyraDex.Doc.AddWrite(New String() {"I3", "I7", "I6", "F8.0", "F9.2", "F9.2", "F9.2", "F9.2", "F9.2"}, New Object() {Nr + 1, Pale.Key.num + 1, KeyTension + 1, Pale.Alpha.num, Pale.xcrd.num, Pale.ycrd.num, Pale.zcrd.num, Pale.Lutning.num, Pale.Length.num})
            Else
                cyraDex.Doc.AddWrite(New String() {"I3", "I7", "I6", "F8.0", "F9.2", "F9.2", "F9.2", "F9.2", "F9.2"}, New Object() {Nr + 1, Pale.Key.num + 1, KeyTension + 1, Pale.Alpha.num, Pale.xcrd.num, Pale.ycrd.num, Pale.zcrd.num, Pale.Lutning.num})
            End If
            Nr += 1
        Next
        cyraDex.Doc.EndTable()

        Dim szLaster() As String = {"Laster.......................................................@", "    Krafter..................     Moment.....................@", "Nr      PxEd      PyEd    PzEd         MxEd    MyEd     MzEd  ", "         kN       kN       kN          kNm     kNm      kNm "}
        cyraDex.Doc.BeginTable(5)
        Nr = 0
        For Each Last As clsLast In clsLasterFile.List
            If cyraDex.Doc.PrintHeading(1) Then
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(szLaster(0))
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(szLaster(1))
                cyraDex.Doc.AddText(szLaster(2))
                cyraDex.Doc.AddText(szLaster(3))
            End If
            cyraDex.Doc.AddWrite(New String() {"I3", "F9.1", "F9.1", "F9.1", "3X", "F9.1", "F9.1", "F9.1"}, New Object() {Nr + 1, Last.NEdx.num, Last.NEdy.num, Last.NEdz.num, Last.MEdx.num, Last.MEdy.num, Last.MEdz.num})
            Nr += 1
        Next
        cyraDex.Doc.EndTable()
    End Sub

    ''' <summary>
    ''' Prints the cap movements per load scaled by 1000, so metres become mm and radians per mille;
    ''' e.g. 0.0021 prints as 2.10.
    ''' </summary>
    Public Sub Report_Deformationer(ByRef NLAST As Integer)
        Dim Deformationer(6) As Single
        Dim sz As String
        Dim szRubrik() As String = {"Pålgruppens deformationer redovisas i plintorigo..............@", "Last Förskjutningar.................. Rotationer promille radianer...", "            x          y          z          x          y          z", "nr         mm         mm         mm         %.         %.          %."}

        cyraDex.Doc.BeginTable(10)
        For iLast As Integer = 1 To NLAST
            If cyraDex.Doc.PrintHeading(1) Then
                cyraDex.Doc.AddRows(2)
                cyraDex.Doc.AddText(szRubrik(0))
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(szRubrik(1))
                cyraDex.Doc.AddText(szRubrik(2))
                cyraDex.Doc.AddText(szRubrik(3))
            End If
            sz = Nothing
            ' Load fills positions 1 to 6 of Deformationer, which the loop below prints.
            PalGruppDeformationer.Load(iLast, Deformationer)
            For i As Integer = 1 To 6
                sz &= cyraDex.Doc.Format_Flyttal(Deformationer(i) * 1000, 11, 2)
            Next
            cyraDex.Doc.AddWrite(New String() {"I3", "T5", "A"}, New Object() {iLast, sz})
        Next
        cyraDex.Doc.EndTable()
    End Sub

    ''' <summary>
    ''' For each non-zero load combination, sums each pile's results over the combination's load
    ''' cases times their factors, prints a row per pile, then min and max across the piles.
    ''' </summary>
    Public Sub Report_LoadComb(ByRef NPALE As Integer)
        Dim Krafter(6) As Single
        Dim PalResMin As New clsPalRes
        Dim PalResMax As New clsPalRes
        Dim sz As String
        Dim szRubrik() As String = {"Utskrift lastkombinationer...................................@", "             Kraft...................  Moment.........................", " Lkb   Påle     Vx    Vy   Vmax    N      Mx    My  Minsp Mmax     z      T ", "  nr    nr      kN    kN    kN     kN     kNm   kNm   kNm   kNm    m      kN  "}
        Dim iLkb, iLast As Integer
        Dim bFirst As Boolean
        Dim iPale As Integer
        Dim PalTypData As clsPalTypData
        Dim Lengd As Single
        Dim PalResSum, PalRes As clsPalRes

        If clsLoadCombFile.NonZero() Then
            cyraDex.Doc.BeginTable(5)
            iLkb = 1
            ' iLkb advances for zero combinations too, so printed numbers keep their list
            ' positions.
            For Each LoadComb As clsLoadComb In clsLoadCombFile.list
                If LoadComb.NonZero() Then
                    bFirst = True
                    For iPale = 1 To NPALE
                        Lengd = GetPalLength(iPale)
                        If cyraDex.Doc.PrintHeading(1) Then
                            cyraDex.Doc.AddRows(2)
                            cyraDex.Doc.AddText(szRubrik(0))
                            cyraDex.Doc.AddRows(1)
                            cyraDex.Doc.AddText(szRubrik(1))
                            cyraDex.Doc.AddText(szRubrik(2))
                            cyraDex.Doc.AddText(szRubrik(3))
                        End If
                        PalResSum = New clsPalRes
                        PalRes = New clsPalRes
                        For Each LoadFaktor As KeyValuePair(Of clsLoadType.enumStandard, clsCombFakt) In LoadComb.LoadFaktors
                            ' The load standard's enum value plus one is the load number.
                            iLast = LoadFaktor.Key + 1
                            PalTypData = GetPalTypData(iPale, iLast)
                            PalKrafter.Load(iPale, iLast, Krafter)
                            PalRes.SetLengd(PalTypData, Lengd)
                            PalRes.calcmaxmin(PalTypData, Krafter)
                            PalResSum.Add(PalRes, LoadFaktor.Value.num)
                        Next
                        ' The first pile seeds both min and max; later piles are folded in by
                        ' SetMin and SetMax.
                        If bFirst Then
                            PalResMin.AddInit(PalResSum, 1)
                            PalResMax.AddInit(PalResSum, 1)
                            bFirst = False
                        Else
                            PalResMin.SetMin(PalResSum)
                            PalResMax.SetMax(PalResSum)
                        End If
                        sz = PalResSum.GetResult()
                        cyraDex.Doc.AddWrite(New String() {"I4", "I6", "T13", "A"}, New Object() {iLkb, iPale, sz})
                    Next
                    cyraDex.Doc.AddText("@")
                    sz = PalResMin.GetResult()
                    cyraDex.Doc.AddWrite(New String() {"I4", "3X", "A", "T13", "A"}, New Object() {iLkb, "min  ", sz})
                    sz = PalResMax.GetResult()
                    cyraDex.Doc.AddWrite(New String() {"I4", "3X", "A", "T13", "A"}, New Object() {iLkb, "max  ", sz})
                    cyraDex.Doc.AddText("@")
                End If
                iLkb += 1
            Next
            cyraDex.Doc.EndTable()
        End If
    End Sub

    ''' <summary>
    ''' For each load, a row per pile with the type key used for it, then min and max over the piles
    ''' of that load.
    ''' </summary>
    Public Sub Report_Krafter_per_last(ByRef NLAST As Integer, ByRef NPALE As Integer)
        Dim Krafter(6) As Single
        Dim PalResMin As New clsPalRes
        Dim PalResMax As New clsPalRes
        Dim sz As String
        Dim szRubrik() As String = {"Utskrift krafter.............................................@", "                  Kraft...................  Moment.........................", "Last   Påle  Typ    Vx    Vy   Vmax    N      Mx    My  Minsp Mmax     z     T ", "  nr    nr    nr    kN    kN    kN     kN     kNm   kNm   kNm   kNm    m     kN"}

        cyraDex.Doc.BeginTable(5)
        For iLast As Integer = 1 To NLAST
            Dim bFirst As Boolean = True
            For iPale As Integer = 1 To NPALE
                Dim PalTypData As clsPalTypData = GetPalTypData(iPale, iLast)
                Dim Key As Integer = PileType.GetKey(iPale, iLast)
                Dim Lengd As Single = GetPalLength(iPale)
                Dim PalRes As New clsPalRes
                PalKrafter.Load(iPale, iLast, Krafter)
                PalRes.SetLengd(PalTypData, Lengd)
                PalRes.calcmaxmin(PalTypData, Krafter)
                If cyraDex.Doc.PrintHeading(5) Then
                    cyraDex.Doc.AddRows(2)
                    cyraDex.Doc.AddText(szRubrik(0))
                    cyraDex.Doc.AddRows(1)
                    cyraDex.Doc.AddText(szRubrik(1))
                    cyraDex.Doc.AddText(szRubrik(2))
                    cyraDex.Doc.AddText(szRubrik(3))
                End If
                If bFirst Then
                    PalResMin.AddInit(PalRes, 1)
                    PalResMax.AddInit(PalRes, 1)
                    bFirst = False
                Else
                    PalResMin.SetMin(PalRes)
                    PalResMax.SetMax(PalRes)
                End If
                sz = PalRes.GetResult()
                cyraDex.Doc.AddWrite(New String() {"I4", "I6", "I5", "T17", "A"}, New Object() {iLast, iPale, Key + 1, sz})
            Next
            cyraDex.Doc.AddText("@")
            sz = PalResMin.GetResult()
            cyraDex.Doc.AddWrite(New String() {"I4", "3X", "A", "T17", "A"}, New Object() {iLast, "min", sz})
            sz = PalResMax.GetResult()
            cyraDex.Doc.AddWrite(New String() {"I4", "3X", "A", "T17", "A"}, New Object() {iLast, "max", sz})
            cyraDex.Doc.AddText("@")
        Next
        cyraDex.Doc.EndTable()
    End Sub

    ''' <summary>
    ''' For each pile, a row per load with the type used for that load, then min and max over the
    ''' loads.
    ''' </summary>
    Public Sub Report_Krafter_per_pale(ByRef NLAST As Integer, ByRef NPALE As Integer)
        Dim Krafter(6) As Single
        Dim PalResMin As New clsPalRes
        Dim PalResMax As New clsPalRes
        Dim sz As String
        Dim szRubrik() As String = {"Utskrift krafter.............................................@", "             Kraft...................  Moment.........................", "Påle       Last    Vx    Vy   Vmax    N      Mx    My  Minsp Mmax     z     T ", "  nr  typ    nr    kN    kN    kN     kN     kNm   kNm   kNm   kNm    m     kN"}

        cyraDex.Doc.BeginTable(5)
        For iPale As Integer = 1 To NPALE
            Dim bFirst As Boolean = True
            Dim Lengd As Single = GetPalLength(iPale)
            For iLast As Integer = 1 To NLAST
                Dim PalTypData As clsPalTypData = GetPalTypData(iPale, iLast)
                Dim Key As Integer = PileType.GetKey(iPale, iLast)
                Dim PalRes As New clsPalRes
                PalKrafter.Load(iPale, iLast, Krafter)
                PalRes.SetLengd(PalTypData, Lengd)
                PalRes.calcmaxmin(PalTypData, Krafter)
                If cyraDex.Doc.PrintHeading(5) Then
                    cyraDex.Doc.AddRows(2)
                    cyraDex.Doc.AddText(szRubrik(0))
                    cyraDex.Doc.AddRows(1)
                    cyraDex.Doc.AddText(szRubrik(1))
                    cyraDex.Doc.AddText(szRubrik(2))
                    cyraDex.Doc.AddText(szRubrik(3))
                End If
                If bFirst Then
                    PalResMin.AddInit(PalRes, 1)
                    PalResMax.AddInit(PalRes, 1)
                    bFirst = False
                Else
                    PalResMin.SetMin(PalRes)
                    PalResMax.SetMax(PalRes)
                End If
                sz = PalRes.GetResult()
                cyraDex.Doc.AddWrite(New String() {"I4", "I4", "I6", "T18", "A"}, New Object() {iPale, Key + 1, iLast, sz})
            Next
            cyraDex.Doc.AddText("@")
            sz = PalResMin.GetResult()
            cyraDex.Doc.AddWrite(New String() {"I4", "3X", "A", "T18", "A"}, New Object() {iPale, "min", sz})
            sz = PalResMax.GetResult()
            cyraDex.Doc.AddWrite(New String() {"I4", "3X", "A", "T18", "A"}, New Object() {iPale, "max", sz})
            cyraDex.Doc.AddText("@")
        Next
        cyraDex.Doc.EndTable()
    End Sub

    ''' <summary>
    ''' For each pile, the smallest and largest axial force FQ(4) over loads 1..lNLast; load 1 seeds
    ''' both and later loads widen them. Results go at position pile minus one, and with no loads
    ''' the arrays keep the zeros InitKraft gave them.
    ''' </summary>
    Public Sub CalcMaxMinKraft(ByRef lNLast As Integer, ByRef lNPalar As Integer, ByRef fMaxKraft() As Single, ByRef fMinKraft() As Single)
        Dim FQ(M) As Single
        Dim FQS(6) As Single

        For iPale As Integer = 1 To lNPalar
            For iLast As Integer = 1 To lNLast
                PalKrafter.Load(iPale, iLast, FQS)
                Dim PalTypData As clsPalTypData = GetPalTypData(iPale, iLast)
                MAXVM(PalTypData, FQS, FQ)
                If iLast = 1 Then
                    fMinKraft(iPale - 1) = FQ(4)
                    fMaxKraft(iPale - 1) = FQ(4)
                Else
                    fMinKraft(iPale - 1) = Math.Min(fMinKraft(iPale - 1), FQ(4))
                    fMaxKraft(iPale - 1) = Math.Max(fMaxKraft(iPale - 1), FQ(4))
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Appends one axial force FQ(4) per pile for one load, in pile order, so the list should be
    ''' empty on entry.
    ''' </summary>
    Public Sub CalcForce(ByRef Last_Id_base_1 As Integer, ByRef lNPalar As Integer, ByRef fForce As List(Of Single))
        Dim FQ(M) As Single
        Dim FQS(6) As Single

        For iPale As Integer = 1 To lNPalar
            PalKrafter.Load(iPale, Last_Id_base_1, FQS)
            Dim PalTypData As clsPalTypData = GetPalTypData(iPale, Last_Id_base_1)
            MAXVM(PalTypData, FQS, FQ)
            fForce.Add(FQ(4))
        Next
    End Sub

    ''' <summary>
    ''' Per-pile axial forces keyed by load number, read by GetKeyCurrent to choose tension or
    ''' compression stiffness.
    ''' </summary>
    Public Class clsPileForces
        Public Previus As New Dictionary(Of Integer, Single)
        Public bPrevius As New Dictionary(Of Integer, Single)
        Public Force As New Dictionary(Of Integer, Single)
        ''' <summary>
        ''' On a new instance the dictionaries are empty, so the Add branch runs and stores the
        ''' force with bPrevius 0.
        ''' </summary>
        Public Sub New(iLkb As Integer, Force As Single)
            If (Me.Force.ContainsKey(iLkb)) Then
                Me.Force.Item(iLkb) = Force
                bPrevius(iLkb) = 0.0F
            Else
                Me.Force.Add(iLkb, Force)
                bPrevius.Add(iLkb, 0.0F)
            End If
        End Sub

        ''' <summary>
        ''' Stores the same force as previous and current and sets bPrevius to 0; the Dictionary
        ''' indexer adds the load key when it is missing.
        ''' </summary>
        Public Sub SetCurrent(iLkb As Integer, Force As Single)
            If Previus.ContainsKey(iLkb) Then
                Previus.Item(iLkb) = Force
            Else
                Previus.Add(iLkb, Force)
            End If
            Me.Force.Item(iLkb) = Force
            Me.bPrevius(iLkb) = 0.0F
        End Sub

        ''' <summary>
        ''' A negative force counts as tension; the average of previous and current force is used
        ''' only when bPrevius for that load is non-zero, which the constructor and SetCurrent leave
        ''' at 0. An unknown load gives False.
        ''' </summary>
        Public Function Dragen(iLkb As Integer) As Object
            If Me.Force.ContainsKey(iLkb) Then
                If (bPrevius(iLkb)) <> 0 Then
                    If (((Previus.Item(iLkb)) + (Me.Force.Item(iLkb))) / 2 < 0.0F) Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    If (Me.Force.Item(iLkb) < 0.0F) Then
                        Return True
                    Else
                        Return False
                    End If
                End If
            Else
                Return False
            End If
        End Function

        ''' <summary>
        ''' Returns 0 when no force is stored for the load.
        ''' </summary>
        Public Function GetForce(iLkb As Integer) As Single
            If Me.Force.ContainsKey(iLkb) Then
                Return Me.Force.Item(iLkb)
            Else
                Return 0.0F
            End If
        End Function
    End Class

End Class
