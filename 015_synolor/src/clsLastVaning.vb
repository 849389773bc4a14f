' Keeps the load rows of one floor plan: up to eleven self-weight rows and eleven imposed-load
' rows, created on demand when a row index is selected, and copies them to and from
' cyraDex.InputParam keyed by plan and row index. Each imposed-load row picks an entry from a list
' whose first nine entries ("Snözon") build a clsSnowLoad and whose later entries build a
' clsFloorLoad. Property access to q, psi and Kategori is forwarded late-bound to that object.
' SetNyttigTyp must run after the list index changes and before those properties or Calc are used.
' Calc turns the area expressions into a characteristic load and its reduction factor alpha_a.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Public Class clsLastVaning

	Public EgentyngdRad As clsEgenTyngdRad
	Public NyttigLastRad As clsNyttigLastRad

    ''' <summary>
    ''' Declared with upper bound 10, so the valid row indices are 0 to 10.
    ''' </summary>
    Private m_pEgentyngdRad(10) As clsEgenTyngdRad
    Private m_pNyttigLastRad(10) As clsNyttigLastRad

    ''' <summary>
    ''' These hold the highest used row index, not a count; -1 means no rows, and the AntalRader
    ''' getters add 1.
    ''' </summary>
    Private m_AntalEgentyngdRader As Short
    Private m_AntalNyttigLastRader As Short
    Private m_Text As String

    Private m_Egentyngd_Current As Short
    Private m_NyttigLast_Current As Short

    ''' <summary>
    ''' Starting at -1 lets the first selection of row 0 create that row.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        m_AntalEgentyngdRader = -1
        m_AntalNyttigLastRader = -1
    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub
    Public Property EgentyngdRad_Current() As Short
        Get
            Return m_Egentyngd_Current
        End Get
        Set(ByVal Value As Short)
            ' A row is created only when the index is above the highest one. Only that slot is
            ' filled, so indices are stepped upward one at a time, as GetIndataParam does.
            If Value > m_AntalEgentyngdRader Then
                m_pEgentyngdRad(Value) = New clsEgenTyngdRad
                m_AntalEgentyngdRader = Value
            End If
            m_Egentyngd_Current = Value
            ' The public field refers to the same object as the array slot, so edits through it
            ' change the stored row.
            EgentyngdRad = m_pEgentyngdRad(Value)
        End Set
    End Property
	Public Property AntalRader_Egentyngd() As Short
        Get
            Return m_AntalEgentyngdRader + 1
        End Get
        Set(ByVal Value As Short)
            ' Only moves the highest index; no row objects are created or removed.
            m_AntalEgentyngdRader = Value - 1
        End Set
    End Property

	Public Property NyttigLastRad_Current() As Short
        Get
            Return m_NyttigLast_Current
        End Get
        Set(ByVal Value As Short)
            If Value > m_AntalNyttigLastRader Then
                m_pNyttigLastRad(Value) = New clsNyttigLastRad
                m_AntalNyttigLastRader = Value
            End If
            m_NyttigLast_Current = Value
            NyttigLastRad = m_pNyttigLastRad(Value)
        End Set
    End Property
	Public Property AntalRader_NyttigLast() As Short
        Get
            Return m_AntalNyttigLastRader + 1
        End Get
        Set(ByVal Value As Short)
            m_AntalNyttigLastRader = Value - 1
        End Set
    End Property

	Public Property text() As String
        Get
            Return m_Text
        End Get
        Set(ByVal Value As String)
            m_Text = Value
        End Set
    End Property


    ''' <summary>
    ''' Writes the plan text at row 0, then each column of rows 0 through the highest index at
    ''' position (iPlan, i). Every slot in that range must hold a row.
    ''' </summary>
    Public Sub SetIndataParam(ByVal iPlan As Short)
        'Text
        Call cyraDex.InputParam.SetIndataParamText(enumInPar.ePlan_rad_Text, text, iPlan, 0)

        Dim i As Short
        'EgentyngdRad
        With cyraDex.InputParam
            For i = 0 To m_AntalEgentyngdRader
                Call .SetIndataParamText(enumInPar.ePlan_Egenvikt_rad_Kol_Text, m_pEgentyngdRad(i).text, iPlan, i)
                Call .SetIndataParamText(enumInPar.ePlan_Egenvikt_rad_Kol_InfYta, m_pEgentyngdRad(i).InfYta, iPlan, i)
                Call .SetIndataParamText(enumInPar.ePlan_Egenvikt_rad_Kol_Qinp, m_pEgentyngdRad(i).Qinp, iPlan, i)
            Next i
        End With

        'NyttigLastRad
        With cyraDex.InputParam
            For i = 0 To m_AntalNyttigLastRader
                ' Group number and list index go out as integers, while the area columns stay as
                ' text expressions that Calc evaluates later.
                Call .SetIndataParamInteger(enumInPar.ePlan_Nyttig_Last_rad_Kol_Grp, m_pNyttigLastRad(i).Grp.num, iPlan, i)
                Call .SetIndataParamInteger(enumInPar.ePlan_Nyttig_Last_rad_Kol_Typ, m_pNyttigLastRad(i).Lista.Index, iPlan, i)
                Call .SetIndataParamText(enumInPar.ePlan_Nyttig_Last_rad_Kol_InfYta, m_pNyttigLastRad(i).InfYta, iPlan, i)
                Call .SetIndataParamText(enumInPar.ePlan_Nyttig_Last_rad_Kol_BelYta, m_pNyttigLastRad(i).BelYta, iPlan, i)
            Next i
        End With
    End Sub

    ''' <summary>
    ''' Rebuilds both row sets from the input store, resetting each highest index to -1 first. Each
    ''' loop pass selects index i, which is then above the highest index, so a fresh row object
    ''' replaces whatever was in that slot.
    ''' </summary>
    Public Sub GetIndataParam(ByVal iPlan As Short)
        m_Text = cyraDex.InputParam.GetIndataParamText(enumInPar.ePlan_rad_Text, iPlan, 0)

        Dim i As Short

        'EgentyngdRad
        i = 0
        m_AntalEgentyngdRader = -1
        With cyraDex.InputParam
            ' A self-weight row counts as present while its text column is defined; reading stops
            ' at the first missing index.
            Do While .GetOmIndataDefinierat(enumInPar.ePlan_Egenvikt_rad_Kol_Text, iPlan, i)
                EgentyngdRad_Current = i
                m_pEgentyngdRad(i).text = .GetIndataParamText(enumInPar.ePlan_Egenvikt_rad_Kol_Text, iPlan, i)
                m_pEgentyngdRad(i).InfYta = .GetIndataParamText(enumInPar.ePlan_Egenvikt_rad_Kol_InfYta, iPlan, i)
                m_pEgentyngdRad(i).Qinp = .GetIndataParamText(enumInPar.ePlan_Egenvikt_rad_Kol_Qinp, iPlan, i)

                i = i + 1
            Loop
        End With

        'NyttgiLastRad
        i = 0
        m_AntalNyttigLastRader = -1
        With cyraDex.InputParam
            ' Imposed-load rows are detected by their group column instead.
            Do While .GetOmIndataDefinierat(enumInPar.ePlan_Nyttig_Last_rad_Kol_Grp, iPlan, i)
                NyttigLastRad_Current = i
                m_pNyttigLastRad(i).Grp.num = .GetIndataParamInteger(enumInPar.ePlan_Nyttig_Last_rad_Kol_Grp, iPlan, i)
                m_pNyttigLastRad(i).Lista.Index = .GetIndataParamInteger(enumInPar.ePlan_Nyttig_Last_rad_Kol_Typ, iPlan, i)
                ' Must follow the list index assignment because the load object is built from
                ' Lista.Index.
                m_pNyttigLastRad(i).SetNyttigTyp()
                m_pNyttigLastRad(i).InfYta = .GetIndataParamText(enumInPar.ePlan_Nyttig_Last_rad_Kol_InfYta, iPlan, i)
                m_pNyttigLastRad(i).BelYta = .GetIndataParamText(enumInPar.ePlan_Nyttig_Last_rad_Kol_BelYta, iPlan, i)

                i = i + 1
            Loop
        End With
    End Sub

End Class

Public Class clsNyttigLastRad

    ''' <summary>
    ''' Group number is limited to 1..3 and starts at 1.
    ''' </summary>
    Public Grp As clsHelTal
    Public Lista As clsAlternativLista
    Public InfYta As String
    Public BelYta As String
    Public q_inp As clsFlyttal
    Public psi0_inp As clsFlyttal
    Public psi1_inp As clsFlyttal
    Public psi2_inp As clsFlyttal
    Public Kategori_inp As clsAlternativLista

    Private szInfYta As String
    Private szBelYta As String
    ''' <summary>
    ''' Late-bound load object, either clsSnowLoad or clsFloorLoad; it stays Nothing until
    ''' SetNyttigTyp runs.
    ''' </summary>
    Private pObject As Object
    Private m_Qk0 As Single
    Private m_Qk As Single
    Private m_alpha_a As Single
    ''' <summary>
    ''' Maps each list index 0..33 to the floor category used by Calc for alpha_a.
    ''' </summary>
    Private m_FloorKategori(33) As clsFloorLoad.enumKategori

    Private Sub Class_Initialize_Renamed()

        Dim lFloorLoad As clsFloorLoad
        lFloorLoad = New clsFloorLoad

        Grp.MinTal = 1
        Grp.MaxTal = 3
        Grp.num = 1

        Dim eId As enumNyttigLastRad
        ' Every slot defaults to eX_Ovrigt, so the snow entries and any unfilled entries give
        ' alpha_a = 1 in Calc.
        For eId = enumNyttigLastRad.eNyttigLast_Snozon_10 To 33
            m_FloorKategori(eId) = clsFloorLoad.enumKategori.eX_Ovrigt
        Next eId

        ' The nine snow entries take indices 0..8 and the floor entries follow from 9. That is why
        ' each floor entry's category is stored at 9 + i.
        Lista.MaxAntal = 34
        Lista.AddItem = "Snözon 1,0"
        Lista.AddItem = "Snözon 1,5"
        Lista.AddItem = "Snözon 2,0"
        Lista.AddItem = "Snözon 2,5"
        Lista.AddItem = "Snözon 3,0"
        Lista.AddItem = "Snözon 3,5"
        Lista.AddItem = "Snözon 4,0"
        Lista.AddItem = "Snözon 4,5"
        Lista.AddItem = "Snözon 5,0"
        Dim i As Integer
        For i = 0 To lFloorLoad.Lista.Antal - 1
            lFloorLoad.Lista.Index = i
            Lista.AddItem = lFloorLoad.Lista.text
            m_FloorKategori(9 + i) = lFloorLoad.Kategori
        Next i

        ' Input limits: q from 0 to 20, each psi factor from 0 to 1, all shown with two decimals.
        q_inp.MinTal = 0.0#
        q_inp.MaxTal = 20.0#
        q_inp.FormatTal = "0.00"

        psi0_inp.MinTal = 0.0#
        psi0_inp.MaxTal = 1.0#
        psi0_inp.FormatTal = "0.00"
        psi1_inp.MinTal = 0.0#
        psi1_inp.MaxTal = 1.0#
        psi1_inp.FormatTal = "0.00"
        psi2_inp.MinTal = 0.0#
        psi2_inp.MaxTal = 1.0#
        psi2_inp.FormatTal = "0.00"

        With Kategori_inp
            .MaxAntal = 7
            .AddItem = "Bjalklag"
            .AddItem = "Kontorslokaler"
            .AddItem = "Samlingslokaler"
            .AddItem = "Affarslokaler"
            .AddItem = "Lagerutrymmen"
            .AddItem = "Garage"
            .AddItem = "Torgbjalklag"

        End With
    End Sub

    Public Sub New()
        Grp = New clsHelTal
        Lista = New clsAlternativLista
        q_inp = New clsFlyttal
        psi0_inp = New clsFlyttal
        psi1_inp = New clsFlyttal
        psi2_inp = New clsFlyttal
        Kategori_inp = New clsAlternativLista

        Class_Initialize_Renamed()
    End Sub
    Public Property alpha_a() As Single
        Get
            Return m_alpha_a
        End Get
        Set(ByVal Value As Single)
            m_alpha_a = Value
        End Set
    End Property
    Public Sub SetNyttigTyp()
        ' Indices 0..8 give a snow object whose Sk index is the same number. Higher indices give a
        ' floor load whose category is Index - 9; for example, index 12 gives category value 3.
        If (Lista.Index <= 8) Then
            pObject = New clsSnowLoad
            pObject.Sk.Index = Lista.Index
        Else
            pObject = New clsFloorLoad(CType(Lista.Index - 9, clsFloorLoad.enumKategori))
        End If
    End Sub
	''' <summary>
	''' These forward to the current load object, so SetNyttigTyp must have run first.
	''' </summary>
	Public Property q() As Single
        Get
            Return pObject.q
        End Get
        Set(ByVal Value As Single)
            pObject.q() = Value
        End Set
    End Property
	Public Property psi0() As Single
        Get
            Return pObject.psi0
        End Get
        Set(ByVal Value As Single)
            pObject.psi0() = Value
        End Set
    End Property
    Public Property psi1() As Single
        Get
            Return pObject.psi1
        End Get
        Set(ByVal Value As Single)
            pObject.psi1() = Value
        End Set
    End Property
    Public Property psi2() As Single
        Get
            Return pObject.psi2
        End Get
        Set(ByVal Value As Single)
            pObject.psi2() = Value
        End Set
    End Property
	Public ReadOnly Property Snowload() As Boolean
        Get
            ' Snowload and Floorload split the list at index 8, so exactly one of them is True.
            Snowload = (Lista.Index <= 8)
        End Get
    End Property
    Public ReadOnly Property Floorload() As Boolean
        Get
            Floorload = (Lista.Index > 8)
        End Get
    End Property
	Public Property Kategori() As clsFloorLoad.enumKategori
        Get
            Kategori = pObject.Kategori
        End Get
        Set(ByVal Value As clsFloorLoad.enumKategori)
            pObject.Kategori() = Value
        End Set
    End Property

    Public Property text() As String
        Get
            Return Lista.text
        End Get
        Set(ByVal Value As String)
            ' Selecting by text changes the list index, so the load object is rebuilt to match.
            Lista.text = Value
            SetNyttigTyp()
        End Set
    End Property

    Public ReadOnly Property Id() As Short
        Get
            Return Lista.Index
        End Get
    End Property
    Public Property eId() As enumNyttigLastRad
        Get
            Return Lista.Index
        End Get
        Set(ByVal Value As enumNyttigLastRad)
            Lista.Index = Value
            Call SetNyttigTyp()
        End Set
    End Property

    Public ReadOnly Property Qk0() As Single
        Get
            Return m_Qk0
        End Get
    End Property
    Public ReadOnly Property Qk() As Single
        Get
            Return m_Qk
        End Get
    End Property
    Public ReadOnly Property alhpa_a() As Single
        Get
            Return m_alpha_a
        End Get
    End Property
    ''' <summary>
    ''' True only for the four categories Bjalklag, Kontorslokaler, Samlingslokaler and
    ''' Affarslokaler, read from the load object's Kategori.
    ''' </summary>
    Public ReadOnly Property om_alhpa_n() As Boolean
        Get
            Select Case Kategori
                Case clsFloorLoad.enumKategori.eA_Bjalklag, clsFloorLoad.enumKategori.eB_Kontorslokaler, clsFloorLoad.enumKategori.eC_Samlingslokaler, clsFloorLoad.enumKategori.eD_Affarslokaler
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property
    ''' <summary>
    ''' These use m_Qk from the last Calc, so Calc has to run first for current values.
    ''' </summary>
    Public ReadOnly Property Qk_psi0() As Single
        Get
            Return m_Qk * psi0
        End Get
    End Property
    Public ReadOnly Property Qk_psi1() As Single
        Get
            Return m_Qk * psi1
        End Get
    End Property
    Public ReadOnly Property Qk_psi2() As Single
        Get
            Return m_Qk * psi2
        End Get
    End Property
    ''' <summary>
    ''' Selects list index id + 31; for example, id 0 gives index 31, which is above 8, so a floor
    ''' load with category value 22 is created. The input fields are then written into that object.
    ''' </summary>
    Public Sub SetInput(ByVal id As Integer)
        Lista.Index = id + 31
        SetNyttigTyp() 'Skapa snözon-objekt eller golvlast-objekt
        q = q_inp.num
        psi0 = psi0_inp.num
        psi1 = psi1_inp.num
        psi2 = psi2_inp.num
        Kategori = Kategori_inp.Index
    End Sub
    ''' <summary>
    ''' Mirror of SetInput: builds the same object and copies its values back into the input fields.
    ''' </summary>
    Public Sub GetInput(ByVal id As Integer)
        Lista.Index = id + 31
        SetNyttigTyp() 'Skapa snözon-objekt eller golvlast-objekt
        q_inp.num = q
        psi0_inp.num = psi0
        psi1_inp.num = psi1
        psi2_inp.num = psi2
        Kategori_inp.Index = Kategori
    End Sub
    ''' <summary>
    ''' Area expressions are evaluated by basCalculate.Calculate; an empty or missing expression
    ''' counts as 0.
    ''' </summary>
    Public Sub Calc(Optional ByVal omAlhpa_a As Boolean = True)
        Dim InfYta As Single
        Dim BelYta As Single
        Dim s As String

        'Avgör influens och beräknar last
        If (Not String.IsNullOrEmpty(Me.InfYta)) Then
            s = Me.InfYta
            InfYta = basCalculate.Calculate(s)
        Else : InfYta = 0
        End If
        If (Not String.IsNullOrEmpty(Me.BelYta)) Then
            s = Me.BelYta
            BelYta = basCalculate.Calculate(s)
        Else : BelYta = 0
        End If

        'Beräkna alpha_a
        'Om BelYta > 0 OCH alpha_a ändras
        If (omAlhpa_a And BelYta > 0.0) Then
            Select Case m_FloorKategori(Lista.Index)
                Case clsFloorLoad.enumKategori.eA_Bjalklag, clsFloorLoad.enumKategori.eB_Kontorslokaler, clsFloorLoad.enumKategori.eE_Lagerutrymmen 'A-B-E alpha_a max
                    m_alpha_a = Math.Min(5 / 7 * psi0 + 10 / BelYta, 1.0)
                Case clsFloorLoad.enumKategori.eC_Samlingslokaler, clsFloorLoad.enumKategori.eD_Affarslokaler 'C-D alpha_a = min 0,6
                    ' Same formula, but floored at 0.6. With psi0 0.7 and BelYta 200 the sum is
                    ' 0.55, so 0.6 is used.
                    m_alpha_a = Math.Max(Math.Min(5 / 7 * psi0 + 10 / BelYta, 1.0), 0.6)
                Case Else
                    m_alpha_a = 1
            End Select
        Else : m_alpha_a = 1
        End If

        ' Example: Q 2.5 and InfYta 10 give Qk0 25; with alpha_a 0.7, Qk is 17.5.
        m_Qk0 = pObject.Q * InfYta
        m_Qk = m_Qk0 * m_alpha_a
    End Sub
    ''' <summary>
    ''' Copies group, area expressions and list index into p. The load object of p is not rebuilt,
    ''' so SetNyttigTyp on p is needed before its q or Calc are used.
    ''' </summary>
    Public Sub copy(ByVal p As clsNyttigLastRad)
        p.Grp.num = Grp.num
        p.InfYta = InfYta
        p.BelYta = BelYta
        p.Lista.Index = Lista.Index
    End Sub
End Class
