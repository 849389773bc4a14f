''' <summary>
''' Keeps a table of up to 801 load rows (LastVektor) with a cursor, m_current, that every per-row
''' property reads and writes. It turns the current row into a six-element section force vector
''' ordered Nx, Mx, Ny, My, Nz, Mz. Horizontal forces are moved from their own height to the
''' calculation height PlusHojdCalc, and tilt and bearing friction terms can be added. CalcPalLaster
''' writes the load rows to clsLasterFile.List and appends unit load cases after them, recording
''' their positions in clsPekare fields. Once ReadPalkrafter has filled m_Pz with the Fz list of the
''' selected Pale, PzPale, PzSnedstallning and CalcPzM2Ordningen scale entries of that list found
''' through those positions. SetIndataParam and GetIndataParam save and restore all input through
''' cyraDex.InputParam.
''' </summary>
Public Class clsSnittKrafter
    '-----------------------------------------------------------------------------------
    Public AktuellPlusHojd As New clsFlyttal
    Public NB As New clsFlyttal
    Public Snedstallning As New clsSnedstallning_ec1
    Public CalcMxMyFromPyPx As New clsCheckJN
    Public Lager As New clsLager
    '-----------------------------------------------------------------------------------
    Private Structure typelastVektor
        Dim PlusHojd As Single
        Dim Last As clsLoadType.enumStandard
        Dim Px As Single
        Dim mx As Single
        Dim Py As Single
        Dim my_ As Single
        Dim MyCalc As Single
        Dim Pz As Single
        Dim Mz As Single
        Dim Envelop As enumEnvelop
    End Structure

    '-----------------------------------------------------------------------------------
    Private LastVektor(800) As typelastVektor
    '-----------------------------------------------------------------------------------
    Private pLagerfriktion As New clsPekare
    Private pM2Ordningen_Mx As New clsPekare
    Private pM2Ordningen_My As New clsPekare
    Private pSnedstallning_x As New clsPekare
    Private pSnedstallning_y As New clsPekare
    '-----------------------------------------------------------------------------------
    Private m_Pale As Integer
    ''' <summary>
    ''' Fz values read for one Pale, indexed like clsLasterFile.List: load rows first, then the unit
    ''' cases at the positions CalcPalLaster recorded.
    ''' </summary>
    Private m_Pz As New List(Of Single)
    ''' <summary>
    ''' Sized by InitPalkrafter as (0 to Pale count, 0 to 3), holding one M2 result per Pale and
    ''' section force type.
    ''' </summary>
    Private m_PzM2Ordningen As Single(,)
    '-----------------------------------------------------------------------------------
    Const eps As Double = 0.01
    '-----------------------------------------------------------------------------------
    Private cGrTyp As String
    ''' <summary>
    ''' Cursor into LastVektor and m_Pz with no bounds check, so it must stay within 0..800 and
    ''' within the length of m_Pz.
    ''' </summary>
    Private m_current As Short
    ''' <summary>
    ''' Number of load rows in use; only rows 0..m_Antal-1 are written, saved or restored.
    ''' </summary>
    Private m_Antal As Short
    ''' <summary>
    ''' Load rows plus unit cases, set by CalcPalLaster; for example 3 rows give 3 + 8 = 11.
    ''' </summary>
    Private m_AntalPalkrafter As Short
    '-----------------------------------------------------------------------------------
#Region "Standardegenskaper"
    ''' <summary>
    ''' Defaults: calculation height 17.2 within 0..99.99, NB 183000, and moment transfer from Px/Py
    ''' switched on.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        m_current = 0
        '--------------------------------------
        AktuellPlusHojd.MinTal = 0
        AktuellPlusHojd.MaxTal = 99.99
        AktuellPlusHojd.FormatTal = "##0.00"
        AktuellPlusHojd.num = 17.2
        '--------------------------------------
        NB.MinTal = 0
        NB.MaxTal = 9999999
        NB.FormatTal = "#"
        NB.num = 183000
        CalcMxMyFromPyPx.Value = True
    End Sub

    Sub New()
        Class_Initialize_Renamed()
    End Sub


#End Region
    '-----------------------------------------------------------------------------------
    Public Property Antal As Short
        Get
            Return m_Antal
        End Get
        Set(Value As Short)
            m_Antal = Value
        End Set
    End Property
    Public ReadOnly Property AntalPalkrafter As Short
        Get
            Return m_AntalPalkrafter
        End Get
    End Property
    Public Property Current As Short
        Get
            Current = m_current
        End Get
        Set(ByVal Value As Short)
            m_current = Value
        End Set
    End Property

    Public Property LastText As String
        Get
            ' Maps the stored load type index to its description through clsLoadType_Base.Lista.
            LastText = clsLoadType_Base.Lista.Item(LastVektor(m_current).Last).Desc
        End Get
        Set(ByVal Value As String)
            ' Stores the position of the text in Description; IndexOf gives -1 for unknown text,
            ' and that -1 is stored as is.
            LastVektor(m_current).Last = clsLoadType_Base.Description.IndexOf(Value)
        End Set
    End Property

    Public ReadOnly Property LastTexter() As String()
        Get
            Return clsLoadType_Base.Description.ToArray
        End Get
    End Property

    Public Property Last As clsLoadType.enumStandard
        Get
            Return LastVektor(m_current).Last
        End Get
        Set(ByVal Value As clsLoadType.enumStandard)
            LastVektor(m_current).Last = Value
        End Set
    End Property
    '-----------------------------------
    Public ReadOnly Property PlusHojdCalc As Single
        Get
            Return AktuellPlusHojd.num
        End Get
    End Property

    '-----------------------------------
    Public Property EnvelopText As String
        Get
            ' Returns Nothing for an envelope value outside the five handled here.
            Select Case LastVektor(m_current).Envelop
                Case enumEnvelop.envelop_perm : Return "Perm"
                Case enumEnvelop.envelop_max : Return "Max"
                Case enumEnvelop.envelop_min : Return "Min"
                Case enumEnvelop.envelop_var : Return "Var"
                Case enumEnvelop.envelop_alter : Return "Alter"
            End Select
            Return Nothing
        End Get
        Set(Value As String)
            ' After UCase only the upper-case labels (PERM, P, MAX, MIN, VAR, ALTER) can match;
            ' any other text leaves the envelope unchanged.
            Select Case UCase(Trim(Value))
                Case "Perm", "PERM", "P" : LastVektor(m_current).Envelop = enumEnvelop.envelop_perm
                Case "Max", "MAX" : LastVektor(m_current).Envelop = enumEnvelop.envelop_max
                Case "Min", "MIN" : LastVektor(m_current).Envelop = enumEnvelop.envelop_min
                Case "Var", "VAR", "Variabel" : LastVektor(m_current).Envelop = enumEnvelop.envelop_var
                Case "Alter", "ALTER" : LastVektor(m_current).Envelop = enumEnvelop.envelop_alter
            End Select
        End Set
    End Property
    Public ReadOnly Property EnvelopTexter As String()
        Get
            Return {"Perm", "Max", "Min", "Var", "Alter"}
        End Get
    End Property

    Public Property Envelop As enumEnvelop
        Get
            Return LastVektor(m_current).Envelop
        End Get
        Set(ByVal Value As enumEnvelop)
            LastVektor(m_current).Envelop = Value
        End Set
    End Property


    '-----------------------------------------------------------------------------------
    Public Property PlusHojd As Single
        Get
            Return LastVektor(m_current).PlusHojd
        End Get
        Set(ByVal Value As Single)
            LastVektor(m_current).PlusHojd = Value
        End Set
    End Property
    Public Property Px As Single
        Get
            Return LastVektor(m_current).Px
        End Get
        Set(ByVal Value As Single)
            LastVektor(m_current).Px = Value
        End Set
    End Property
    Public Property mx As Single
        Get
            Return LastVektor(m_current).mx
        End Get
        Set(ByVal Value As Single)
            LastVektor(m_current).mx = Value
        End Set
    End Property
    Public Property Py As Single
        Get
            Return LastVektor(m_current).Py
        End Get
        Set(ByVal Value As Single)
            LastVektor(m_current).Py = Value
        End Set
    End Property
    Public Property my_ As Single
        Get
            Return LastVektor(m_current).my_
        End Get
        Set(ByVal Value As Single)
            LastVektor(m_current).my_ = Value
        End Set
    End Property
    Public Property Pz As Single
        Get
            Return LastVektor(m_current).Pz
        End Get
        Set(ByVal Value As Single)
            LastVektor(m_current).Pz = Value
        End Set
    End Property
    Public Property Mz As Single
        Get
            Return LastVektor(m_current).Mz
        End Get
        Set(ByVal Value As Single)
            LastVektor(m_current).Mz = Value
        End Set
    End Property

    Function LagerKraft() As Boolean
        ' Treats the current row as the bearing force when its height is within eps (0.01) of the
        ' bearing height Lager.PlusHojd.
        Return Math.Abs(Lager.PlusHojd.num - LastVektor(m_current).PlusHojd) < eps
    End Function

    Public Function deltaMy_e0(ByVal Pz As Single) As Single
        ' The lever arm is bearing height minus calculation height, e.g. 18.2 - 17.2 = 1.0, handed
        ' with Pz to Snedstallning.deltaMy.
        Dim e0 As Single = Lager.PlusHojd.num - AktuellPlusHojd.num
        Return Snedstallning.deltaMy(e0, Pz)
    End Function
    Public Property Pale As Short
        Get
            Return m_Pale
        End Get
        Set(value As Short)
            m_Pale = value
        End Set
    End Property

    ''' <summary>
    ''' Friction coefficient per section force type, indexed by the enumSnittkraftTyp value, so
    ''' those values must lie in 0..3.
    ''' </summary>
    Private LagerFriktion(0 To 3) As Single
    Public Sub InitTillagg(eSnittkraftTyp As enumSnittkraftTyp)
        ' The coefficient is 0.05 when FriktionStd is set or the bearing type index is not 0, and
        ' 0 for type index 0 without the standard flag.
        If Lager.FriktionStd.Value Then
            LagerFriktion(eSnittkraftTyp) = 0.05
        ElseIf Lager.Typ.Index = 0 Then
            LagerFriktion(eSnittkraftTyp) = 0
        Else
            LagerFriktion(eSnittkraftTyp) = 0.05
        End If
    End Sub
    Public Sub CalcLagerFriktion(eSnittkraftTyp As enumSnittkraftTyp, pzLager As Single)
        ' Replaces the coefficient from InitTillagg with the one Lager.Friktion gives for the
        ' supplied bearing Pz.
        LagerFriktion(eSnittkraftTyp) = Lager.Friktion(pzLager)
    End Sub

    Public Function PzPale(eSnittkraftTyp As enumSnittkraftTyp) As Single
        ' Starts from the Fz of the current load row; only a bearing row (see LagerKraft) also
        ' gets the friction and tilt terms.
        Dim Pz As Single = m_Pz.Item(m_current)
        If LagerKraft() Then
            Pz += PzLagerFriktion(eSnittkraftTyp)
            Pz += PzSnedstallning(eSnittkraftTyp)
        End If
        PzPale = Pz
    End Function

    Public Function PzRefPale() As Single
        ' The unmodified Fz of the current row, without friction or tilt terms.
        Return m_Pz.Item(m_current)
    End Function

    Public Function PzLagerFriktion(eSnittkraftTyp As enumSnittkraftTyp) As Single
        ' Nothing is computed when the bearing has no friction flag set.
        If Me.Lager.bLagerFriktion Then
        Else
            Return 0
        End If

        ' Friction force is the row's Pz times the coefficient chosen for this section force type
        ' by InitTillagg or CalcLagerFriktion.
        Dim Pzfriktion = LastVektor(m_current).Pz * LagerFriktion(eSnittkraftTyp)
        Select Case eSnittkraftTyp
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_pos, enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_pos
                PzLagerFriktion = m_Pz.Item(pLagerfriktion.PekarePos) * Pzfriktion / pLagerfriktion.Bas
                Dim fängIllämy = -Pzfriktion * (LastVektor(m_current).PlusHojd - PlusHojdCalc)
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_neg, enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_neg
                PzLagerFriktion = m_Pz.Item(pLagerfriktion.PekareNeg) * Pzfriktion / pLagerfriktion.Bas
                Dim fängIllämy = Pzfriktion * (LastVektor(m_current).PlusHojd - PlusHojdCalc)
        End Select
        Return 0
    End Function

    Public Function PzSnedstallning(eSnittkraftTyp As enumSnittkraftTyp) As Single
        'fY + delta_e0 * fxd, my0
        Dim theta_x = (Snedstallning.teta_x.num * (LastVektor(m_current).PlusHojd - PlusHojdCalc) + Snedstallning.e_lager.num)
        ' Eccentricity moment from tilt: theta_x = teta_x * (row height - calculation height) +
        ' e_lager; e.g. teta_x 0.005, height difference 2, e_lager 0.01 give 0.02, and Pz 1000
        ' then gives e = 20.
        Dim e = LastVektor(m_current).Pz * theta_x
        Dim fZpx As Single
        Dim theta_y = (Snedstallning.teta_y.num * (LastVektor(m_current).PlusHojd - PlusHojdCalc))
        Dim fZpy As Single
        Dim my = LastVektor(m_current).Pz * theta_y
        Select Case eSnittkraftTyp
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_pos, enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_pos
                ' Scales the unit-case response linearly: a unit Fz of 50 per Bas 1000 and e = 20
                ' give 50 * 20 / 1000 = 1. The pos and neg types use the two opposite-signed unit
                ' cases.
                fZpx = m_Pz.Item(pSnedstallning_x.PekarePos) * e / pSnedstallning_x.Bas
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_neg, enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_neg
                fZpx = m_Pz.Item(pSnedstallning_x.PekareNeg) * e / pSnedstallning_x.Bas
        End Select
        ' The y part uses only teta_y times the height difference, with no e_lager term.
        Select Case eSnittkraftTyp
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_pos, enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_pos
                fZpy = m_Pz.Item(pSnedstallning_y.PekarePos) * my / pSnedstallning_y.Bas
            Case enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_neg, enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_neg
                fZpy = m_Pz.Item(pSnedstallning_y.PekareNeg) * my / pSnedstallning_y.Bas
        End Select
        ' Section force types other than the four pos/neg ones leave both terms at zero.
        Return fZpx + fZpy
    End Function

    Public Function PzM2Ordningen(eSnittkraftTyp As enumSnittkraftTyp) As Single
        ' Reads the value that CalcPzM2Ordningen stored for the current Pale, so that call must
        ' come first for this Pale and type.
        Return m_PzM2Ordningen(Pale, eSnittkraftTyp)
    End Function

    Public Sub CalcPzM2Ordningen(ByRef SnittkraftsVektor As Single(), ByRef SnittkraftsVektorSLSQP As Single(), eSnittkraftTyp As enumSnittkraftTyp)
        ' Second-order moments come from the first-order vector (Nz at index 4, Mx at 1, My at 3)
        ' together with the SLSQP vector; only the increase over the first-order moment is kept.
        Dim m = cyraDex.Construction.Lasteffekt.Md2ordning.MEd2ordnx_x(SnittkraftsVektor(4), SnittkraftsVektor(1), SnittkraftsVektorSLSQP(1))
        Dim M2_1 = m - SnittkraftsVektor(1)
        Dim m_ = cyraDex.Construction.Lasteffekt.Md2ordning.MEd2ordny_y(SnittkraftsVektor(4), SnittkraftsVektor(3), SnittkraftsVektorSLSQP(3))
        Dim M2_2 = m_ - SnittkraftsVektor(3)

        ' Each increase is turned into Fz by scaling the response of the 1000-unit Mx and My
        ' cases; the sum is stored per Pale and type.
        Dim Pz_x = m_Pz.Item(pM2Ordningen_Mx.PekarePos) * M2_1 / pM2Ordningen_Mx.Bas

        Dim Pz_y = m_Pz.Item(pM2Ordningen_My.PekarePos) * M2_2 / pM2Ordningen_My.Bas
        m_PzM2Ordningen(Pale, eSnittkraftTyp) = Pz_x + Pz_y
    End Sub

    Public WriteOnly Property GrpTyp As String
        Set(ByVal Value As String)
            cGrTyp = Value
        End Set
    End Property

    Public Sub CalcPalLaster()
        ' Rebuilds clsLasterFile.List from scratch, so every position stored in the clsPekare
        ' fields refers to this build only.
        Dim MehrVekt As New clsLast
        Dim v(5) As Single
        ' Rad 0..Antal-1 i lastlistan är lasteffekterna, enhetslastfallen läggs efter dem.
        clsLasterFile.List.Clear()
        For i = 0 To m_Antal - 1
            ' Moves the shared cursor; after the loop Current is left at Antal-1, or unchanged
            ' when Antal is 0.
            Current = i
            MehrVekt = New clsLast
            GetSnittKraftsVektorPalgrupp(True, v)

            MehrVekt.NEdx.num = v(0)
            MehrVekt.NEdy.num = v(2)
            MehrVekt.NEdz.num = v(4)
            MehrVekt.MEdx.num = v(1)
            MehrVekt.MEdy.num = v(3)
            MehrVekt.MEdz.num = v(5)
            clsLasterFile.List.Add(MehrVekt)
        Next i

        '-----------------------------------------------------------------------------------
        'lagerfriktion
        m_AntalPalkrafter = Antal
        ' The unit cases follow the load rows: friction pos/neg at Antal and Antal+1, M2 Mx at
        ' Antal+2, M2 My at Antal+3, tilt x pos/neg at Antal+4 and +5, tilt y pos/neg at Antal+6
        ' and +7.
        pLagerfriktion.Bas = 1000
        pLagerfriktion.PekarePos = m_AntalPalkrafter : m_AntalPalkrafter += 1
        pLagerfriktion.PekareNeg = m_AntalPalkrafter : m_AntalPalkrafter += 1

        MehrVekt = New clsLast
        ' Friction case: a horizontal force of Bas at bearing height, with the y moment it gives
        ' about the calculation height; e.g. a height difference of 1.0 gives MEdy = -1000.
        MehrVekt.NEdx.num = pLagerfriktion.Bas
        MehrVekt.NEdy.num = 0
        MehrVekt.NEdz.num = 0
        MehrVekt.MEdx.num = 0
        'y-axel lyssnar
        MehrVekt.MEdy.num = -pLagerfriktion.Bas * (Lager.PlusHojd.num - PlusHojdCalc)
        MehrVekt.MEdz.num = 0
        clsLasterFile.List.Add(MehrVekt)
        MehrVekt = New clsLast
        ' Mirror of the previous case, with both force and moment negated, for the neg section
        ' force types.
        MehrVekt.NEdx.num = -pLagerfriktion.Bas
        MehrVekt.NEdy.num = 0
        MehrVekt.NEdz.num = 0
        MehrVekt.MEdx.num = 0
        MehrVekt.MEdy.num = pLagerfriktion.Bas * (Lager.PlusHojd.num - PlusHojdCalc)
        MehrVekt.MEdz.num = 0
        clsLasterFile.List.Add(MehrVekt)
        '-----------------------------------------------------------------------------------
        'm2o genomslag till palkrafter
        '-----------------------------------------------------------------------------------
        MehrVekt = New clsLast
        ' Unit Mx case of 1000, used by CalcPzM2Ordningen to convert a second-order Mx increase
        ' into Fz.
        pM2Ordningen_Mx.Bas = 1000
        pM2Ordningen_Mx.PekarePos = m_AntalPalkrafter : m_AntalPalkrafter += 1
        MehrVekt.NEdx.num = 0
        MehrVekt.NEdy.num = 0
        MehrVekt.NEdz.num = 0
        MehrVekt.MEdx.num = pM2Ordningen_Mx.Bas
        MehrVekt.MEdy.num = 0
        MehrVekt.MEdz.num = 0
        clsLasterFile.List.Add(MehrVekt)

        MehrVekt = New clsLast
        ' Unit My case of 1000, the y counterpart of the Mx case above.
        pM2Ordningen_My.Bas = 1000
        pM2Ordningen_My.PekarePos = m_AntalPalkrafter : m_AntalPalkrafter += 1
        MehrVekt.NEdx.num = 0
        MehrVekt.NEdy.num = 0
        MehrVekt.NEdz.num = 0
        MehrVekt.MEdx.num = 0
        MehrVekt.MEdy.num = pM2Ordningen_My.Bas
        MehrVekt.MEdz.num = 0

        clsLasterFile.List.Add(MehrVekt)
        '----------------------------------------------------------------------------------
        'snedstallning M2Ordningen
        '----------------------------------------------------------------------------------
        MehrVekt = New clsLast
        ' Tilt in x acts as a y moment: the pos case is -Bas, followed by +Bas for neg, matching
        ' the signs applied in GetSnittKraftsVektor.
        pSnedstallning_x.Bas = 1000
        pSnedstallning_x.PekarePos = m_AntalPalkrafter : m_AntalPalkrafter += 1
        pSnedstallning_x.PekareNeg = m_AntalPalkrafter : m_AntalPalkrafter += 1
        MehrVekt.NEdx.num = 0
        MehrVekt.NEdy.num = 0
        MehrVekt.NEdz.num = 0
        MehrVekt.MEdx.num = 0
        MehrVekt.MEdy.num = -pSnedstallning_x.Bas
        MehrVekt.MEdz.num = 0
        clsLasterFile.List.Add(MehrVekt)

        '----------------------------------------------------------------------------------
        MehrVekt = New clsLast
        MehrVekt.NEdx.num = 0
        MehrVekt.NEdy.num = 0
        MehrVekt.NEdz.num = 0
        MehrVekt.MEdx.num = 0
        MehrVekt.MEdy.num = pSnedstallning_x.Bas
        MehrVekt.MEdz.num = 0
        clsLasterFile.List.Add(MehrVekt)
        '----------------------------------------------------------------------------------
        MehrVekt = New clsLast
        ' Tilt in y acts as an x moment: +Bas for pos, then the opposite sign for neg.
        pSnedstallning_y.Bas = 1000
        pSnedstallning_y.PekarePos = m_AntalPalkrafter : m_AntalPalkrafter += 1
        pSnedstallning_y.PekareNeg = m_AntalPalkrafter : m_AntalPalkrafter += 1
        MehrVekt.NEdx.num = 0
        MehrVekt.NEdy.num = 0
        MehrVekt.NEdz.num = 0
        MehrVekt.MEdx.num = pSnedstallning_y.Bas
        MehrVekt.MEdy.num = 0
        MehrVekt.MEdz.num = 0
        clsLasterFile.List.Add(MehrVekt)

        MehrVekt = New clsLast
        MehrVekt.NEdx.num = 0
        MehrVekt.NEdy.num = 0
        MehrVekt.NEdz.num = 0
        MehrVekt.MEdx.num = -pSnedstallning_x.Bas
        MehrVekt.MEdy.num = 0
        MehrVekt.MEdz.num = 0
        clsLasterFile.List.Add(MehrVekt)

        '----------------------------------------------------------------------------------
        'end
        '----------------------------------------------------------------------------------

    End Sub
    Public Sub InitPalkrafter()
        ' ReDim clears all earlier M2 results, so it must run before CalcPzM2Ordningen; Pale may
        ' then range from 0 to the clsPalFile.List count.
        ReDim m_PzM2Ordningen(0 To clsPalFile.List.Count, 3)
    End Sub
    Public Sub ReadPalkrafter()
        ' Pale is passed one-based; the list must be read after CalcPalLaster so that the pointer
        ' positions exist in it.
        m_Pz.Clear()
        cyraDex.Construction.PalKrafter.GetFzList(m_Pale + 1, m_Pz)
    End Sub

    Public Sub GetSnittKraftsVektorPalgrupp(bAddImperfekt As Boolean, ByRef SnittkraftsVektor As Single())
        Dim PlusHojdFix As Single
        Dim n As Integer
        For n = 0 To 5
            SnittkraftsVektor(n) = 0
        Next
        '
        If CalcMxMyFromPyPx.Value Then
            '-----------------------------------------------------------------------------------
            PlusHojdFix = LastVektor(m_current).PlusHojd - PlusHojdCalc
            ' Only rows at or above the calculation height (within eps) are transferred; lower
            ' rows return an all-zero vector. With height difference 2.8, Px 10 and my_ 5, My = 5
            ' - 28 = -23.
            If PlusHojdFix > -eps Then
                SnittkraftsVektor(0) = LastVektor(m_current).Px
                SnittkraftsVektor(1) = LastVektor(m_current).mx + LastVektor(m_current).Py * (PlusHojdFix)
                SnittkraftsVektor(2) = LastVektor(m_current).Py
                SnittkraftsVektor(3) = LastVektor(m_current).my_ - LastVektor(m_current).Px * (PlusHojdFix)
                LastVektor(m_current).MyCalc = LastVektor(m_current).my_ - LastVektor(m_current).Px * (PlusHojdFix)
                SnittkraftsVektor(4) = LastVektor(m_current).Pz
                SnittkraftsVektor(5) = LastVektor(m_current).Mz
            End If
        Else
            ' Without transfer, the entered moments are used as they stand and the row height is
            ' ignored.
            SnittkraftsVektor(0) = LastVektor(m_current).Px
            SnittkraftsVektor(1) = LastVektor(m_current).mx
            SnittkraftsVektor(2) = LastVektor(m_current).Py
            SnittkraftsVektor(3) = LastVektor(m_current).my_
            LastVektor(m_current).MyCalc = LastVektor(m_current).my_
            SnittkraftsVektor(4) = LastVektor(m_current).Pz
            SnittkraftsVektor(5) = LastVektor(m_current).Mz
        End If
    End Sub
    Public Sub GetSnittKraftsVektor(eSnittkraftTyp As enumSnittkraftTyp, ByRef SnittkraftsVektor As Single())
        Dim PlusHojdFix As Single
        Dim theta_x As Single
        Dim theta_y As Single
        Dim fZdx As Single
        Dim fZdy As Single
        Dim n As Integer
        For n = 0 To 5
            SnittkraftsVektor(n) = 0
        Next
        ' Unlike GetSnittKraftsVektorPalgrupp, moments are transferred here whatever
        ' CalcMxMyFromPyPx says, and the tilt and friction terms are then added.
        PlusHojdFix = LastVektor(m_current).PlusHojd - PlusHojdCalc
        If PlusHojdFix > -eps Then
            SnittkraftsVektor(0) = LastVektor(m_current).Px
            SnittkraftsVektor(1) = LastVektor(m_current).mx + LastVektor(m_current).Py * (PlusHojdFix)
            SnittkraftsVektor(2) = LastVektor(m_current).Py
            SnittkraftsVektor(3) = LastVektor(m_current).my_ - LastVektor(m_current).Px * (PlusHojdFix)
            SnittkraftsVektor(4) = LastVektor(m_current).Pz
            SnittkraftsVektor(5) = LastVektor(m_current).Mz
            '
            theta_x = (Snedstallning.teta_x.num * (LastVektor(m_current).PlusHojd - PlusHojdCalc))
            ' e_lager is added to the x tilt only, matching the theta_x used in PzSnedstallning.
            theta_x += Snedstallning.e_lager.num
            fZdx = LastVektor(m_current).Pz * (theta_x)
            theta_y = (Snedstallning.teta_y.num * (LastVektor(m_current).PlusHojd - PlusHojdCalc))
            fZdy = LastVektor(m_current).Pz * (theta_y)
            '---------------------------------------------------------------------------------
            Dim Pz As Single
            Dim SpxdFriktion As Single
            Dim SpxdFriktionMy As Single
            ' Here the friction is a fixed 0.05 times Pz, applied only to a bearing row with
            ' friction enabled, and its moment arm is the height difference.
            If LagerKraft() And Lager.bLagerFriktion Then
                Pz = LastVektor(m_current).Pz * 0.05
                SpxdFriktion = Pz
                SpxdFriktionMy = -Pz * PlusHojdFix
            Else
                Pz = 0
                SpxdFriktion = 0
                SpxdFriktionMy = 0
            End If
            ' The pos types add tilt and friction, and the neg types subtract them; any other type
            ' keeps the plain transferred vector.
            Select Case eSnittkraftTyp
                Case enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_pos, enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_pos
                    SnittkraftsVektor(0) = LastVektor(m_current).Px + SpxdFriktion
                    SnittkraftsVektor(1) = SnittkraftsVektor(1) + fZdy
                    SnittkraftsVektor(3) = SnittkraftsVektor(3) + fZdx + SpxdFriktionMy
                Case enumSnittkraftTyp.eSnittKraftTyp_Max_Pz_neg, enumSnittkraftTyp.eSnittKraftTyp_Min_Pz_neg
                    SnittkraftsVektor(0) = LastVektor(m_current).Px - SpxdFriktion
                    SnittkraftsVektor(1) = SnittkraftsVektor(1) - fZdy
                    SnittkraftsVektor(3) = SnittkraftsVektor(3) - fZdx - SpxdFriktionMy
            End Select
            '---------------------------------------------------------------------------------
        End If
    End Sub

    Function Modifierad() As Boolean
        Return False
    End Function

    Sub SetIndataParam()
        ' Writes the scalar settings first, then the bearing and tilt objects, then one entry per
        ' load row keyed by row index, and finally the row count.
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_AktuellPlusHojd, Me.AktuellPlusHojd.num, 0, 0)
        '-------------------------------------------------------------------------------
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_Nb, Me.NB.num, 0, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eLastKomb_CalcMxMyFromPyPx, Me.CalcMxMyFromPyPx.ValueJN, 0, 0)
        '----------------------------------------------------------------------------
        Lager.SetIndataParam()
        Snedstallning.SetIndataParam()
        Dim lEn As enumEnvelop
        For i = 0 To m_Antal - 1
            ' Stores the load type by its description text, so it is restored by text lookup
            ' rather than by enum value.
            cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_Kraft_Idx_Text, clsLoadType_Base.Lista(LastVektor(i).Last).Desc, i, 0)
            lEn = LastVektor(i).Envelop
            cyraDex.InputParam.SetIndataParamInteger(enumInPar.eLast_Kraft_Idx_Envelop, lEn, i, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Plushojd, LastVektor(i).PlusHojd, i, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spxd, LastVektor(i).Px, i, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spyd, LastVektor(i).Py, i, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spzd, LastVektor(i).Pz, i, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smxd, LastVektor(i).mx, i, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smyd, LastVektor(i).my_, i, 0)
            cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smzd, LastVektor(i).Mz, i, 0)
        Next i
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eSnittkraft_antal, m_Antal, 0, 0)
    End Sub
    Sub GetIndataParam()
        Me.AktuellPlusHojd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_AktuellPlusHojd, 0, 0)
        '---------------------------------------------------------------------------------
        Lager.GetIndataParam()
        Me.NB.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_Nb, 0, 0)
        Me.CalcMxMyFromPyPx.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eLastKomb_CalcMxMyFromPyPx, 0, 0)
        '----------------------------------------------------------------------------
        Snedstallning.GetIndataParam()
        ' The count is read before the rows and bounds the loop, so it must not exceed the 801
        ' rows of LastVektor.
        m_Antal = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eSnittkraft_antal, 0, 0)
        For i = 0 To m_Antal - 1
            ' Description text not found gives -1 as the load type, as with the LastText setter.
            LastVektor(i).Last = clsLoadType_Base.Description.IndexOf(cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_Kraft_Idx_Text, i, 0))

            LastVektor(i).Envelop = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLast_Kraft_Idx_Envelop, i, 0)
            LastVektor(i).PlusHojd = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Plushojd, i, 0)
            LastVektor(i).Px = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spxd, i, 0)
            LastVektor(i).Py = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spyd, i, 0)
            LastVektor(i).Pz = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Spzd, i, 0)
            LastVektor(i).mx = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smxd, i, 0)
            LastVektor(i).my_ = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smyd, i, 0)
            LastVektor(i).Mz = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Kraft_Idx_Smzd, i, 0)

        Next i

        '-------------------------------------------------------------------------------
        '-------------------------------------------------------------------------------
    End Sub
End Class
