''' <summary>
''' Holds the steel-design inputs for one element: a steel grade, yes/no buckling and bracing flags,
''' and bounded numeric lengths and factors, moved to and from the shared input-parameter store by
''' row id. clsSteelGrade carries one catalogue entry's grade names, standard and strengths, with an
''' optional reduced pair above 40 mm thickness. clsListOfSteelGrades builds the catalogue on first
''' use of Instance and resolves text and profile names to entries. Konstruktion must be set before
''' eMomentfordelning or ShowPsi are used, because both the list contents and the index offset
''' depend on it. Modifierad_SetIndataParam writes back only when some member reports a change.
''' </summary>
Public Class clsSteelInputData
    Public pSteelGrade As clsSteelGrade
    Public MomentfordelningLista As New clsAlternativLista
    Public BuckForh As New clsCheckJN(False)
    Public Stagad_Veka As New clsCheckJN(False)
    Public Knacklangd As New clsCheckJN(False)
    Public Rot90 As New clsCheckJN(False)
    Public Stagad_Kontinuerligt As New clsCheckJN(False)
    Public psi As New clsFlyttal(-1, 1, "###0.0", 1)
    Public L1Ok As New clsFlyttal(0, 999, "###0.0", 0.6)
    Public L1Uk As New clsFlyttal(0, 999, "###0.0", 0.6)
    Public Kcr As New clsFlyttal(0.5, 3, "###0.0", 1)
    Public Lky As New clsFlyttal(0, 999, "###0.0", 6)
    Public Lkz As New clsFlyttal(0, 999, "###0.0", 6)

    ''' <summary>
    ''' Row index passed to every per-row parameter call in GetIndataParam and SetIndataParam. The
    ''' Lky and Lkz values always use row 0 regardless of id.
    ''' </summary>
    Public id As Integer = 0
    Public m_Konstruktion As enumKonstruktion

    Sub New()
        ' Starts with the first catalogue entry that lists "S355J2", which is the EN 10025-2 S355
        ' entry.
        pSteelGrade = clsListOfSteelGrades.Instance.pSteelStdGradeTruss
    End Sub

    ''' <summary>
    ''' True only for a non-ePelare construction whose selection is index 0. In the eBalkPelare list
    ''' that index is "Automatiskt".
    ''' </summary>
    Function MomentfordelningAutomatiskt() As Boolean
        Return m_Konstruktion <> enumKonstruktion.ePelare AndAlso MomentfordelningLista.Index = 0
    End Function

    ''' <summary>
    ''' True when "Ändmoment" is selected. It sits at index 0 in the ePelare list and at index 1 in
    ''' the eBalkPelare list, because "Automatiskt" is inserted first there.
    ''' </summary>
    Function ShowPsi() As Boolean

        Select Case m_Konstruktion
            Case enumKonstruktion.ePelare
                'Visas ändmoment
                Return MomentfordelningLista.Index = 0

            Case Else
                'Visas ändmoment
                Return MomentfordelningLista.Index = 1
        End Select
    End Function
    ''' <summary>
    ''' Rebuilds the moment-distribution list with a new object, which drops the previous selection.
    ''' After the optional "Automatiskt" entry, items follow enumRandv_Mcr order from eAndmoment to
    ''' eAccessSteelRafter. Other construction values keep whatever list was there.
    ''' </summary>
    Public WriteOnly Property Konstruktion() As enumKonstruktion
        Set(value As enumKonstruktion)
            m_Konstruktion = value
            Select Case value
                Case enumKonstruktion.ePelare
                    MomentfordelningLista = Nothing
                    MomentfordelningLista = New clsAlternativLista
                    MomentfordelningLista.MaxAntal = 7
                    MomentfordelningLista.AddItem = "Ändmoment"
                    MomentfordelningLista.AddItem = "Fritt upplagd, q-last"
                    MomentfordelningLista.AddItem = "Fritt upplagd, punktlast"
                    MomentfordelningLista.AddItem = "Fast inspänd, q-last"
                    MomentfordelningLista.AddItem = "Fast inspänd, punktlast"
                    MomentfordelningLista.AddItem = "Ensidigt inspänd, q-last"
                    MomentfordelningLista.AddItem = "Ensidigt inspänd, punktlast"
                    MomentfordelningLista.AddItem = "AccessSteelRafter"

                Case enumKonstruktion.eBalkPelare
                    MomentfordelningLista = Nothing
                    MomentfordelningLista = New clsAlternativLista
                    MomentfordelningLista.MaxAntal = 8
                    MomentfordelningLista.AddItem = "Automatiskt"
                    MomentfordelningLista.AddItem = "Ändmoment"
                    MomentfordelningLista.AddItem = "Fritt upplagd, q-last"
                    MomentfordelningLista.AddItem = "Fritt upplagd, punktlast"
                    MomentfordelningLista.AddItem = "Fast inspänd, q-last"
                    MomentfordelningLista.AddItem = "Fast inspänd, punktlast"
                    MomentfordelningLista.AddItem = "Ensidigt inspänd, q-last"
                    MomentfordelningLista.AddItem = "Ensidigt inspänd, punktlast"
                    MomentfordelningLista.AddItem = "AccessSteelRafter"
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Maps list index to enum with the "Automatiskt" offset removed. For example, with
    ''' eBalkPelare, index 3 ("Fritt upplagd, punktlast") gives 2 = ePunktlastiMitten_L_L, and the
    ''' setter adds 1 back. With "Automatiskt" selected, the getter returns -1, which is no named
    ''' member.
    ''' </summary>
    Property eMomentfordelning() As clsec3_Analys.enumRandv_Mcr
        Get
            Select Case m_Konstruktion
                Case enumKonstruktion.ePelare
                    Return MomentfordelningLista.Index
                Case Else
                    Return MomentfordelningLista.Index - 1
            End Select
        End Get
        Set(value As clsec3_Analys.enumRandv_Mcr)

            Select Case m_Konstruktion
                Case enumKonstruktion.ePelare
                    MomentfordelningLista.Index = value
                Case Else
                    MomentfordelningLista.Index = value + 1
            End Select
        End Set
    End Property

    ReadOnly Property KontinuerligtStagad As String
        Get
            ' "J" only when both the bracing flag and the continuous-bracing flag are set,
            ' otherwise "N".
            If Stagad_Veka.Value And Stagad_Kontinuerligt.Value Then Return "J" Else Return "N"
        End Get
    End Property

    'Subrutiner och funktioner
    Public Sub GetIndataParam()

        ' GetpSteelGrade keeps only the text before "/" and matches the grade name alone, falling
        ' back to S355J2 when nothing matches. So when a name occurs under two standards, the
        ' earlier catalogue entry wins.
        pSteelGrade = clsListOfSteelGrades.Instance.GetpSteelGrade(basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Kvalite, id, 0))

        BuckForh.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_BuckForh, id, 0)
        Stagad_Veka.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Stagad_Veka, id, 0)
        Stagad_Kontinuerligt.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Stagad_Kontinuerligt, id, 0)

        L1Ok.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lv_Ok, id, 0)
        L1Uk.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_lv_Uk, id, 0)
        Kcr.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Kcr, id, 0)

        Lky.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lkx, 0, 0)
        Lkz.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lky, 0, 0)

        Modifierad()
    End Sub

    Public Sub SetIndataParam()

        ' Grade returns only the name at the entry's current index, without the standard.
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Kvalite, pSteelGrade.Grade, id, 0)

        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_BuckForh, BuckForh.ValueJN, id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Stagad_Veka, Stagad_Veka.ValueJN, id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eTvarsnitt_Stal_rad_Stagad_Kontinuerligt, Stagad_Kontinuerligt.ValueJN, id, 0)

        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lv_Ok, L1Ok.num, id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_lv_Uk, L1Uk.num, id, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Kcr, Kcr.num, id, 0)

        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lkx, Lky.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lky, Lkz.num, 0, 0)

    End Sub

    ''' <summary>
    ''' Uses non-short-circuit Or, so every member's Modifierad is called even after one returns
    ''' true.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Return pSteelGrade.Modifierad Or
            BuckForh.Modifierad() Or
            Stagad_Veka.Modifierad() Or
            Stagad_Kontinuerligt.Modifierad() Or
            L1Ok.Modifierad() Or
            L1Uk.Modifierad() Or
            Kcr.Modifierad() Or
            Lky.Modifierad() Or
            Lkz.Modifierad() Or
            Rot90.Modifierad()

    End Function


    ''' <summary>
    ''' Writes back and returns True only when something changed. Otherwise it falls through to the
    ''' default False.
    ''' </summary>
    Function Modifierad_SetIndataParam() As Boolean
        If Modifierad() Then
            SetIndataParam()
            Return True
        End If

    End Function

End Class

''' <summary>
''' One catalogue entry: several grade names that share a standard, strengths and a weld correlation
''' factor.
''' </summary>
Public Class clsSteelGrade
    Public ListSteelGrades As List(Of String)

    Public eStandard As enumSteelStandard

    Private m_Modifierad As Boolean = False
    ''' <summary>
    ''' Stays -10 until Contains matches. Grade, Desc and Description index with it, so they need a
    ''' prior successful Contains on this entry.
    ''' </summary>
    Private m_IdGrade As Integer = -10
    Private m_bDefined40mm As Boolean = False

    Private m_fy As Single
    Private m_fu As Single
    Private m_fy40 As Single
    Private m_fu40 As Single

    Private m_Betaw As Single

    ''' <summary>
    ''' Indexed by the integer value of eStandard, so the enum members must keep this list's order.
    ''' </summary>
    Private ListStandards As New List(Of String) From {"EN 10025-2", "EN 10025-3", "EN 10025-4", "EN 10210-1", "EN 10219-1", "EN 10149-2"}

    'Sek,  0-73 mm EN 1993-1-1, Table 5.1 EN 1993-1-1/Nationellt Anneks Sverige
    Sub New(szSteelGrade As List(Of String), eStandard As enumSteelStandard, fy As Single, fu As Single, fy40 As Single, fu40 As Single, Betaw As Single)

        ListSteelGrades = szSteelGrade
        Me.eStandard = eStandard

        m_fy = fy
        m_fu = fu
        m_fy40 = fy40
        m_fu40 = fu40
        ' Only this constructor enables the switch to the reduced values above 40 mm.
        m_bDefined40mm = True
        m_Modifierad = False
        m_Betaw = Betaw
    End Sub

    'Sek,  0-73 mm EN 1993-1-1, Table 5.1 EN 1993-1-1/Nationellt Anneks Sverige
    Sub New(szSteelGrade As List(Of String), eStandard As enumSteelStandard, fy As Single, fu As Single, Betaw As Single)

        ListSteelGrades = szSteelGrade
        Me.eStandard = eStandard
        m_fy = fy
        m_fu = fu
        ' Without 40 mm values, fy and fu return the base strengths for any thickness.
        m_bDefined40mm = False
        m_Modifierad = False
        m_Betaw = Betaw
    End Sub

    ''' <summary>
    ''' Besides testing, it records the matched name's position for Grade and Description. A failed
    ''' test leaves the earlier position untouched.
    ''' </summary>
    Function Contains(szSteelGrade As String) As Boolean
        Dim idGrade As Integer = ListSteelGrades.IndexOf(szSteelGrade)
        If idGrade = -1 Then Return False Else m_IdGrade = idGrade
        Return True
    End Function

    Function Grade() As String
        Return ListSteelGrades(m_IdGrade)
    End Function

    Function Desc() As String
        Return ListSteelGrades(m_IdGrade) & "/" & ListStandards(eStandard)
    End Function
    Function Description() As String
        Return ListSteelGrades(m_IdGrade) & " " & ListStandards(eStandard)
    End Function

    Function Standard() As String
        Return ListStandards(eStandard)
    End Function

    ''' <summary>
    ''' Thickness in metres is turned into whole millimetres by CInt, and a value of 40 or more
    ''' selects the reduced strength. For the EN 10025-2 S355 entry, tf = 0.012 gives 12 and returns
    ''' 355, while tf = 0.04 gives 40 and returns 335.
    ''' </summary>
    Function fy(ByRef tf As Single) As Single
        Dim t As Integer = CInt(tf * 1000)
        If m_bDefined40mm Then
            If t < 40 Then
                Return m_fy
            Else
                Return m_fy40
            End If
        Else
            Return m_fy
        End If
    End Function

    ''' <summary>
    ''' Same thickness rule as fy. For the EN 10025-2 S355 entry, 0.012 returns 510 and 0.04 returns
    ''' 470.
    ''' </summary>
    Function fu(ByRef tf As Single) As Single
        Dim t As Integer = CInt(tf * 1000)
        If m_bDefined40mm Then
            If t < 40 Then
                Return m_fu
            Else
                Return m_fu40
            End If
        Else
            Return m_fu
        End If
    End Function

    ''' <summary>
    ''' The same for every grade, as are Gk and Alpha.
    ''' </summary>
    ReadOnly Property Ek() As Single
        Get
            Return 210
        End Get
    End Property

    ReadOnly Property Gk() As Single
        Get
            Return 81
        End Get
    End Property

    ReadOnly Property Alpha() As Single
        Get
            Return 0.000012
        End Get
    End Property

    ''' <summary>
    ''' Raised by pSteelGradeModifierad and not cleared by this class. Entries are shared catalogue
    ''' objects, so the flag is seen by every holder of the same entry.
    ''' </summary>
    Property Modifierad() As Boolean
        Get
            Return m_Modifierad
        End Get
        Set(value As Boolean)
            m_Modifierad = value
        End Set
    End Property

    ''' <summary>
    ''' Lists the profile families tied to a standard. Standards not listed give an empty string.
    ''' </summary>
    ReadOnly Property ToolTipText As String
        Get
            Select Case eStandard
                Case enumSteelStandard.EN10025_2
                    Return "HEA, IPE,L, UNP, UPE"
                Case enumSteelStandard.EN10210_1
                    Return "VKR"
                Case enumSteelStandard.EN10219_1
                    Return "KKR,KCKR"
                Case Else
                    Return ""
            End Select

        End Get
    End Property

    '***********************************************
    'fvwd               Design shear resistance
    'fwu                Utmattningshållfasthet
    '***********************************************

    Function fvwd(tf As Single) As Single
        ' The factor is 1.2, or 1.35 when clsEcNad.NadDenmark is true. For example, the EN 10025-2
        ' S355 entry at tf = 0.01 gives 510 / 1.732 / (0.9 × 1.2) ≈ 272.6.
        Dim m As Single = 1.2
        If clsEcNad.NadDenmark() Then m = 1.35
        'EN 1993-1-8, (3.4)
        'EN 1993-1-8, Eq:4.14 NA:11
        '6.2.3(2) Figure 6.3
        '14 Berekening der naden (2) Abbildung 14.4
        '6.2.3(2) Figure 6.3
        Return fu(tf) / Math.Sqrt(3) / (m_Betaw * m)
    End Function

    ''' <summary>
    ''' Same factor as fvwd but without the √3 division. For the same S355 case, 510 / 1.08 ≈ 472.2.
    ''' </summary>
    Function fwu(tf As Single) As Single
        Dim m As Single = 1.2
        If clsEcNad.NadDenmark() Then m = 1.35
        'EN 1993-1-8, (3.4)
        'EN 1993-1-8, Eq:4.14 NA:11
        '6.2.3(2) Figure 6.3
        '14 Berekening der naden (2) Abbildung 14.4
        '6.2.3(2) Figure 6.3
        Return fu(tf) / (m_Betaw * m)
    End Function
End Class

Public Class clsListOfSteelGrades
    ''' <summary>
    ''' Created on first read of Instance and reused afterwards.
    ''' </summary>
    Private Shared m_Instance As clsListOfSteelGrades

    ''' <summary>
    ''' Shared catalogue, filled by the constructor in declaration order. Lookups by name alone
    ''' return the first hit, so this order decides ties.
    ''' </summary>
    Private Shared ListOfSteelGrades As New List(Of clsSteelGrade)
    Public Shared szListOfSteelGrades As New List(Of String)

    Public Shared ReadOnly Property Instance() As clsListOfSteelGrades
        Get
            ' Lazily creates the instance on first access.
            If m_Instance Is Nothing Then m_Instance = New clsListOfSteelGrades()
            Return m_Instance
        End Get
    End Property

    'Tabell NA2   Vilda NA.2.1
    'Konsekvens NA.2.1.1 tabell utgår
    'Sek,  0-73 mm EN 1993-1-1, Table 5.1 EN 1993-1-1/Nationellt Anneks Sverige

    Sub New()

        ''EN 10025-2/Nationellt Anneks Sverige
        ListOfSteelGrades.Add(New clsSteelGrade({"S235", "S235J2", "S235JR"}.ToList, enumSteelStandard.EN10025_2, 235, 360, 215, 360, 0.8))
        ListOfSteelGrades.Add(New clsSteelGrade({"S275", "S275J2", "S275JR"}.ToList, enumSteelStandard.EN10025_2, 275, 430, 255, 410, 0.85))
        ListOfSteelGrades.Add(New clsSteelGrade({"S355", "S355J2", "S355JR"}.ToList, enumSteelStandard.EN10025_2, 355, 510, 335, 470, 0.9))
        ListOfSteelGrades.Add(New clsSteelGrade({"S420", "S420J2", "S420JR"}.ToList, enumSteelStandard.EN10025_2, 440, 550, 410, 550, 1))

        ''EN 10025-3
        ListOfSteelGrades.Add(New clsSteelGrade({"S275N", "S275NL"}.ToList, enumSteelStandard.EN10025_3, 275, 390, 255, 370, 0.85)) 'EN 1993-1-1/Nationellt Anneks Sverige Sek 6.1 Tab NA.5
        ListOfSteelGrades.Add(New clsSteelGrade({"S355N", "S355NL"}.ToList, enumSteelStandard.EN10025_3, 355, 490, 335, 470, 0.9))
        ' Entry for the Z_plat_desc name, with the same strengths and factor as S355N.
        ListOfSteelGrades.Add(New clsSteelGrade({Z_plat_desc}.ToList, enumSteelStandard.EN10025_3, 355, 490, 335, 470, 0.9))
        ListOfSteelGrades.Add(New clsSteelGrade({"S420N", "S420NL"}.ToList, enumSteelStandard.EN10025_3, 420, 520, 390, 520, 1))
        ListOfSteelGrades.Add(New clsSteelGrade({"S460N", "S460NL"}.ToList, enumSteelStandard.EN10025_3, 460, 540, 430, 540, 1))

        'EN 10210-1
        ListOfSteelGrades.Add(New clsSteelGrade({"S235H", "S235J2H"}.ToList, enumSteelStandard.EN10210_1, 235, 360, 215, 340, 0.8))
        ListOfSteelGrades.Add(New clsSteelGrade({"S275H", "S275J2H"}.ToList, enumSteelStandard.EN10210_1, 275, 430, 255, 410, 0.85))
        ListOfSteelGrades.Add(New clsSteelGrade({"S355H", "S355J2H"}.ToList, enumSteelStandard.EN10210_1, 355, 510, 335, 490, 0.9))

        'EN 10025-4 Thermo Mechanically rolled steels
        ListOfSteelGrades.Add(New clsSteelGrade({"S275M", "S275ML"}.ToList, enumSteelStandard.EN10025_4, 275, 370, 255, 360, 0.85))
        ListOfSteelGrades.Add(New clsSteelGrade({"S355M", "S355ML"}.ToList, enumSteelStandard.EN10025_4, 355, 470, 335, 450, 0.9))
        ListOfSteelGrades.Add(New clsSteelGrade({"S420M", "S420ML"}.ToList, enumSteelStandard.EN10025_4, 420, 520, 390, 500, 1))
        ListOfSteelGrades.Add(New clsSteelGrade({"S460M", "S460ML"}.ToList, enumSteelStandard.EN10025_4, 460, 540, 430, 530, 1))

        'EN 10210-1
        ListOfSteelGrades.Add(New clsSteelGrade({"S275NH", "S275NLH"}.ToList, enumSteelStandard.EN10210_1, 275, 390, 255, 370, 0.85))
        ListOfSteelGrades.Add(New clsSteelGrade({"S355NH", "S355NLH"}.ToList, enumSteelStandard.EN10210_1, 355, 470, 335, 470, 0.9))
        ListOfSteelGrades.Add(New clsSteelGrade({"S420NH", "S420NLH"}.ToList, enumSteelStandard.EN10210_1, 420, 540, 390, 520, 1))
        ListOfSteelGrades.Add(New clsSteelGrade({"S460NH", "S460NLH"}.ToList, enumSteelStandard.EN10210_1, 460, 550, 430, 550, 1))

        ' EN 10219-1 HRS HRS cold formed structural hollow sections of weldable fine grained structural steels in non-alloy(NA) steels
        ' EN 10219-1 HRVar: S235, S275, S275, S355, S420, S460
        ListOfSteelGrades.Add(New clsSteelGrade({"S235H", "S235J2H"}.ToList, enumSteelStandard.EN10219_1, 235, 360, 0.8))
        ListOfSteelGrades.Add(New clsSteelGrade({"S275H", "S275J2H"}.ToList, enumSteelStandard.EN10219_1, 275, 430, 0.85))
        ListOfSteelGrades.Add(New clsSteelGrade({"S355H", "S355J2H"}.ToList, enumSteelStandard.EN10219_1, 355, 510, 0.9))

        ' EN 10219-1 HRS thermomechanically rolled
        ' EN 10219-1 HRVar: S275M/ML, S355M,ML, S420M, ML, S460M/ML, 
        ListOfSteelGrades.Add(New clsSteelGrade({"S275MH", "S275MLH"}.ToList, enumSteelStandard.EN10219_1, 275, 360, 0.85))
        ListOfSteelGrades.Add(New clsSteelGrade({"S355MH", "S355MLH"}.ToList, enumSteelStandard.EN10219_1, 355, 470, 0.9))
        ListOfSteelGrades.Add(New clsSteelGrade({"S420MH", "S420MLH"}.ToList, enumSteelStandard.EN10219_1, 420, 500, 1))
        ListOfSteelGrades.Add(New clsSteelGrade({"S460MH", "S460MLH"}.ToList, enumSteelStandard.EN10219_1, 460, 530, 1))

        ' EN 10149-2
        ' EN 10149-2 CHS,RCHS produced in all grades of S420MC
        ListOfSteelGrades.Add(New clsSteelGrade({"S420MC"}.ToList, enumSteelStandard.EN10149_2, 420, 500, 0.8))

        ' Builds "grade/standard" strings for every name in every entry, then sorts them.
        ' pSteelGradeModifierad expects input in this same format.
        For Each pStell In ListOfSteelGrades
            For Each Szgrade In pStell.ListSteelGrades
                szListOfSteelGrades.Add(Szgrade & "/" & pStell.Standard)
            Next
        Next
        szListOfSteelGrades.Sort()

    End Sub

    ''' <summary>
    ''' Holds a grade chosen by callers. No lookup in this class reads or writes it.
    ''' </summary>
    Private m_pCurrentSteelGrade As clsSteelGrade
    Public Property pSteelGrade() As clsSteelGrade
        Get
            Return m_pCurrentSteelGrade
        End Get
        Set(value As clsSteelGrade)
            m_pCurrentSteelGrade = value
        End Set
    End Property

    ''' <summary>
    ''' Returns the first entry whose names contain the exact string, or Nothing. Contains records
    ''' the match position on the returned entry.
    ''' </summary>
    Public Function Find_pSteelGrade(szSteelGrade As String) As clsSteelGrade
        For Each Item In ListOfSteelGrades
            If Item.Contains(szSteelGrade) Then
                Return Item
            End If
        Next
        Return Nothing

    End Function

    ''' <summary>
    ''' Uses And, so Contains runs even when the standard differs and can update that entry's stored
    ''' position. The result is the first entry matching both name and standard, or Nothing.
    ''' </summary>
    Public Function Find_pSteelGrade(szSteelGrade As String, eStandard As enumSteelStandard) As clsSteelGrade
        For Each Item In ListOfSteelGrades
            If Item.Contains(szSteelGrade) And Item.eStandard = eStandard Then
                Return Item
            End If
        Next
        Return Nothing

    End Function

    Private Const Z_plat_desc As String = "S355N+Z35"
    ''' <summary>
    ''' Resolves the Z-plate entry by its name constant.
    ''' </summary>
    Function pSteelGrade_Z_plat() As clsSteelGrade
        Return Find_pSteelGrade(Z_plat_desc)
    End Function

    ''' <summary>
    ''' Default grade for trusses: the EN 10025-2 entry holding "S355J2".
    ''' </summary>
    Function pSteelStdGradeTruss() As clsSteelGrade
        Return Find_pSteelGrade("S355J2")
    End Function


    Private Const S_special As String = "S413J2"

#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Keeps the part before the first "/", so "S355J2H/EN 10210-1" looks up "S355J2H". The
    ''' standard text is ignored, and an unknown name falls back to the S355J2 entry.
    ''' </summary>
    Function GetpSteelGrade(Optional szSteelDesc As String = "S355J2") As clsSteelGrade
        Dim szSteelGrade As String
        If szSteelDesc.Contains("/") Then
            Dim splitStr() As String = Split(szSteelDesc, "/")
            szSteelGrade = splitStr(0)
        Else
            szSteelGrade = szSteelDesc
        End If
        For Each Item In ListOfSteelGrades
            If Item.Contains(szSteelGrade) Then
                Return Item
            End If
        Next
        'Returnera  förvalt värde
        Return Find_pSteelGrade("S355J2")
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

#Enable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' The Z-plate name is checked first, and any name starting with "S413" is replaced by
    ''' S_special. "UNP" is tested before "U" because "U" alone would also catch UNP profiles: S420
    ''' becomes S420M for UNP and angles and S420MC for other U profiles, while S460 becomes S460M
    ''' for all three. For any other grade, KKR and VKR profiles get an "H" suffix when none is
    ''' present and are looked up in EN 10219-1 or EN 10210-1. For example, "S355J2" with
    ''' "VKR100x100x5" resolves to "S355J2H" in EN 10210-1.
    ''' </summary>
    Function GetpSteelGradeWithProfile(szProfile As String, szSteelGrade As String) As clsSteelGrade
        'Test Z_plat
        If szSteelGrade = Z_plat_desc Then
            Return pSteelGrade_Z_plat()
        End If
        'Rak begränsning för S413J2
        If Left(szSteelGrade, 4) = Left(S_special, 4) Then
            szSteelGrade = S_special
        ElseIf Left(szSteelGrade, 4) = "S420" Then
            If Left(szProfile, 3) = "UNP" Then
                szSteelGrade = "S420M"
            ElseIf Left(szProfile, 1) = "U" Then
                szSteelGrade = "S420MC"
                'Vinklar
            ElseIf Left(szProfile, 1) = "L" Then
                szSteelGrade = "S420M"
            End If
        ElseIf Left(szSteelGrade, 4) = "S460" Then
            If Left(szProfile, 3) = "UNP" Then
                szSteelGrade = "S460M"
            ElseIf Left(szProfile, 1) = "U" Then
                szSteelGrade = "S460M"
                'Vinklar
            ElseIf Left(szProfile, 1) = "L" Then
                szSteelGrade = "S460M"
            End If

        Else

            If Left(szProfile, 3) = "KKR" Then
                If Not szSteelGrade.Contains("H") Then szSteelGrade &= "H"
                Return Find_pSteelGrade(szSteelGrade, enumSteelStandard.EN10219_1)
            ElseIf Left(szProfile, 3) = "VKR" Then
                If Not szSteelGrade.Contains("H") Then szSteelGrade &= "H"
                Return Find_pSteelGrade(szSteelGrade, enumSteelStandard.EN10210_1)
            End If

        End If
        Return Find_pSteelGrade(szSteelGrade)


    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

    ''' <summary>
    ''' Expects "grade/standard" text, as built for szListOfSteelGrades. Without a "/", reading the
    ''' second part fails. On a match of both name and standard text, it replaces the caller's
    ''' reference and flags that shared entry as modified. With no match, the reference stays as it
    ''' was.
    ''' </summary>
    Sub pSteelGradeModifierad(ByRef pSteelGrade As clsSteelGrade, szSteelDesc As String)

        Dim splitStr() As String = Split(szSteelDesc, "/")

        Dim szSteelGrade As String = splitStr(0)
        Dim szSteelEC As String = splitStr(1)
        For Each Item In ListOfSteelGrades
            If Item.Contains(szSteelGrade) AndAlso Item.Standard() = szSteelEC Then
                pSteelGrade = Item
                pSteelGrade.Modifierad = True
                Exit For
            End If
        Next

    End Sub
End Class
