' Holds one load case's envelope of section forces (NEd, MEd and VEd, each as a minimum and a
' maximum) for every (line, section) pair, in a dictionary with a structure key. Save takes values
' from six edit fields, AddMax reduces lists of force rows, and GetIndataParam reads the
' input-parameter store; all three divide by 1000 before storing. Load, GetForce, the curve
' methods and Report multiply by 1000 on the way out. CountList keeps, per line, the section index
' last recorded, and Count, MaxCount and Valid are derived from it, so each insertion path calls
' SetCount. The scratch fields SectionForce and keySectionForce are overwritten by many methods,
' so no value in them survives from one call to the next.
Option Explicit On
Public Class clsSectionForce_bas

    ''' <summary>
    ''' Load case of the instance. It selects the six input-parameter IDs in InitRead and the text
    ''' from Desc; ClassA_Bend and ClassB_Bend have a description but no InitRead case.
    ''' </summary>
    Public Enum enumType
        ULSBending
        SLSCrackControl
        SLSCrackWidth
        ClassA_Bend
        ClassB_Bend
        FatPermBend
        FatPermShear
        FatVarBend
        FatVarShear
        FatCyclicBend
        FatCyclicShear
    End Enum
    ''' <summary>
    ''' One envelope entry with a min triple and a max triple, held at one thousandth of the values
    ''' Report prints under kN/kNm heads. In AddMax each triple is copied whole from one governing
    ''' row, so NEd and VEd belong to the moment that chose them.
    ''' </summary>
    Structure structSectionForce_NMV
        Dim NEdmin As Single
        Dim MEdmin As Single
        Dim VEdmin As Single
        Dim NEdmax As Single
        Dim MEdmax As Single
        Dim VEdmax As Single
    End Structure
    ''' <summary>
    ''' Dictionary key. Because it is a structure, two keys with equal Line and Section compare and
    ''' hash alike, so a freshly built key finds an existing entry.
    ''' </summary>
    Structure structkeySectionForce
        Dim Line As Integer
        Dim Section As Integer
    End Structure
    ''' <summary>
    ''' Key for the per-row store that AddMax fills when StoreEnvelopes is on; row is the force's
    ''' position in the list passed to AddMax.
    ''' </summary>
    Structure structkeySectionForceAll
        Dim Line As Integer
        Dim Section As Integer
        Dim row As Integer
    End Structure
    ''' <summary>
    ''' Edit fields for the current section in display units; Save reads their num values and the
    ''' one-argument Load writes them. The constructor bounds each to plus or minus max_kraft with
    ''' one decimal.
    ''' </summary>
    Public NEdmin As clsFlyttal = New clsFlyttal
    Public MEdmin As clsFlyttal = New clsFlyttal
    Public VEdmin As clsFlyttal = New clsFlyttal
    Public NEdmax As clsFlyttal = New clsFlyttal
    Public MEdmax As clsFlyttal = New clsFlyttal
    Public VEdmax As clsFlyttal = New clsFlyttal

    ''' <summary>
    ''' Line and Section choose the entry that Save uses when no section is given, and the entry
    ''' read by the one-argument Load.
    ''' </summary>
    Public Property Line As Integer
    Public Property Section As Integer
    ''' <summary>
    ''' The constructor overwrites this default before InitRead runs.
    ''' </summary>
    Public Property Type As enumType = enumType.ULSBending
    Public Property Vernr As Integer
    Protected Property AntalModifierad As Boolean
    ''' <summary>
    ''' Type is set first because InitRead picks the six parameter IDs from it.
    ''' </summary>
    Public Sub New(e As enumType)
        Type = e
        NEdmin.MinTal = -max_kraft
        NEdmin.MaxTal = max_kraft
        NEdmin.FormatTal = "######0.0"
        MEdmin.MinTal = -max_kraft
        MEdmin.MaxTal = max_kraft
        MEdmin.FormatTal = "######0.0"
        VEdmin.MinTal = -max_kraft
        VEdmin.MaxTal = max_kraft
        VEdmin.FormatTal = "######0.0"


        NEdmax.MinTal = -max_kraft
        NEdmax.MaxTal = max_kraft
        NEdmax.FormatTal = "######0.0"
        MEdmax.MinTal = -max_kraft
        MEdmax.MaxTal = max_kraft
        MEdmax.FormatTal = "######0.0"
        VEdmax.MinTal = -max_kraft
        VEdmax.MaxTal = max_kraft
        VEdmax.FormatTal = "######0.0"

        AntalModifierad = True
        Modifierad()
        InitRead()
    End Sub
    ''' <summary>
    ''' Zeroes the six edit fields and the two version counters; the dictionary and CountList are
    ''' left as they are.
    ''' </summary>
    Public Sub init()
        NEdmin.num = 0
        MEdmin.num = 0
        VEdmin.num = 0

        NEdmax.num = 0
        MEdmax.num = 0
        VEdmax.num = 0
        m_iOldVerNrMin = 0
        m_iOldVerNrMax = 0
    End Sub
    ''' <summary>
    ''' Six input-parameter IDs in a fixed order. SetIndataParam and GetIndataParam use them by
    ''' position: 0-2 carry NEd, MEd and VEd of the min envelope, and 3-5 those of the max envelope.
    ''' </summary>
    Private enumInParList As List(Of enumInPar) = New List(Of enumInPar)
    ''' <summary>
    ''' Filled once, from the constructor. SetIndataParam and GetIndataParam index this list, so
    ''' they need a Type that has a case here.
    ''' </summary>
    Private Sub InitRead()
        Select Case Type
            Case enumType.ULSBending
                enumInParList.Add(enumInPar.eSnittkraft_ULS_Idx_Ned_Ok)
                enumInParList.Add(enumInPar.eSnittkraft_ULS_Idx_Med_Ok)
                enumInParList.Add(enumInPar.eSnittkraft_ULS_Idx_Ved_Ok)

                enumInParList.Add(enumInPar.eSnittkraft_ULS_Idx_Ned_Uk)
                enumInParList.Add(enumInPar.eSnittkraft_ULS_Idx_Med_Uk)
                enumInParList.Add(enumInPar.eSnittkraft_ULS_Idx_Ved_Uk)
            Case enumType.SLSCrackControl
                enumInParList.Add(enumInPar.eSnittkraft_SLS_K_Idx_NEd_Ok)
                enumInParList.Add(enumInPar.eSnittkraft_SLS_K_Idx_Med_Ok)
                enumInParList.Add(enumInPar.eSnittkraft_SLS_K_Idx_VEd_Ok)

                enumInParList.Add(enumInPar.eSnittkraft_SLS_K_Idx_NEd_Uk)
                enumInParList.Add(enumInPar.eSnittkraft_SLS_K_Idx_MEd_Uk)
                enumInParList.Add(enumInPar.eSnittkraft_SLS_K_Idx_VEd_Uk)

            Case enumType.SLSCrackWidth
                enumInParList.Add(enumInPar.eSnittkraft_SLS_QP_Idx_NEd_Ok)
                enumInParList.Add(enumInPar.eSnittkraft_SLS_QP_Idx_MEd_Ok)
                enumInParList.Add(enumInPar.eSnittkraft_SLS_QP_Idx_VEd_ok)

                enumInParList.Add(enumInPar.eSnittkraft_SLS_QP_Idx_NEd_Uk)
                enumInParList.Add(enumInPar.eSnittkraft_SLS_QP_Idx_MEd_Uk)
                enumInParList.Add(enumInPar.eSnittkraft_SLS_QP_Idx_VEd_Uk)
            Case enumType.FatPermBend
                enumInParList.Add(enumInPar.eSnittkraft_Fat_PermBend_Idx_NEd_OK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_PermBend_Idx_MEd_OK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_PermBend_Idx_VEd_OK)

                enumInParList.Add(enumInPar.eSnittkraft_Fat_PermBend_Idx_NEd_UK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_PermBend_Idx_MEd_UK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_PermBend_Idx_VEd_UK)
            Case enumType.FatPermShear
                enumInParList.Add(enumInPar.eSnittkraft_Fat_PermShear_Idx_NEd_OK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_PermShear_Idx_MEd_OK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_PermShear_Idx_VEd_OK)

                enumInParList.Add(enumInPar.eSnittkraft_Fat_PermShear_Idx_NEd_UK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_PermShear_Idx_MEd_UK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_PermShear_Idx_VEd_UK)
            Case enumType.FatVarBend
                enumInParList.Add(enumInPar.eSnittkraft_Fat_VarBend_Idx_NEd_OK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_VarBend_Idx_MEd_OK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_VarBend_Idx_VEd_OK)

                enumInParList.Add(enumInPar.eSnittkraft_Fat_VarBend_Idx_NEd_UK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_VarBend_Idx_MEd_UK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_VarBend_Idx_VEd_UK)
            Case enumType.FatVarShear

                enumInParList.Add(enumInPar.eSnittkraft_Fat_VarShear_Idx_NEd_OK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_VarShear_Idx_MEd_OK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_VarShear_Idx_VEd_OK)

                enumInParList.Add(enumInPar.eSnittkraft_Fat_VarShear_Idx_NEd_UK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_VarShear_Idx_MEd_UK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_VarShear_Idx_VEd_UK)
            Case enumType.FatCyclicBend
                enumInParList.Add(enumInPar.eSnittkraft_Fat_CyclicBend_Idx_NEd_OK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_CyclicBend_Idx_MEd_OK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_CyclicBend_Idx_VEd_OK)

                enumInParList.Add(enumInPar.eSnittkraft_Fat_CyclicBend_Idx_NEd_UK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_CyclicBend_Idx_MEd_UK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_CyclicBend_Idx_VEd_UK)

            Case enumType.FatCyclicShear
                enumInParList.Add(enumInPar.eSnittkraft_Fat_CyclicShear_Idx_NEd_OK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_CyclicShear_Idx_MEd_OK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_CyclicShear_Idx_VEd_OK)

                enumInParList.Add(enumInPar.eSnittkraft_Fat_CyclicShear_Idx_NEd_UK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_CyclicShear_Idx_MEd_UK)
                enumInParList.Add(enumInPar.eSnittkraft_Fat_CyclicShear_Idx_VEd_UK)
        End Select
    End Sub
    Public Sub initialize(ByVal NoOfSections As Integer)
        m_SectionForceList.Clear()
        CountList.Clear()
        For i As Integer = 0 To NoOfSections - 1
            SectionForce = New structSectionForce_NMV
            SectionForce.MEdmax = 0.1
            keySectionForce.Line = 0 : keySectionForce.Section = i
            m_SectionForceList.Add(keySectionForce, SectionForce)

        Next
        ' Runs once after the loop with the last key. If NoOfSections is 0 the loop is skipped,
        ' and the key recorded is whatever keySectionForce last held.
        SetCount(keySectionForce)
    End Sub
    Public Sub Add(ByVal NoOfSections As Integer)
        For i As Integer = Count(0) To NoOfSections - 1
            SectionForce = New structSectionForce_NMV
            SectionForce.MEdmax = 0.1
            keySectionForce.Line = 0 : keySectionForce.Section = i
            m_SectionForceList.Add(keySectionForce, SectionForce)

        Next
        SetCount(keySectionForce)
    End Sub
    ''' <summary>
    ''' Exposes the live dictionary. The setter does not rebuild CountList; SetCount() adds or
    ''' updates lines from the new entries but keeps lines that are no longer present.
    ''' </summary>
    Public Property SectionForceList() As System.Collections.Generic.Dictionary(Of structkeySectionForce, structSectionForce_NMV)
        Get
            Return m_SectionForceList
        End Get
        Set(value As System.Collections.Generic.Dictionary(Of structkeySectionForce, structSectionForce_NMV))
            m_SectionForceList = value
        End Set
    End Property

    ''' <summary>
    ''' Display name of the load case. It returns Nothing only when Type holds a value outside the
    ''' enumeration.
    ''' </summary>
    Public Function Desc() As String
        Select Case Type
            Case enumType.ULSBending
                Return "ULS Bending"
            Case enumType.SLSCrackControl
                Return "SLS Crack Control"
            Case enumType.SLSCrackWidth
                Return "SLS Crack Width"
            Case enumType.ClassA_Bend
                Return "Classification A Vehicel"
            Case enumType.ClassB_Bend
                Return "Classification B Vehicel"
            Case enumType.FatPermBend
                Return "Fatigue Permanent Bending"
            Case enumType.FatPermShear
                Return "Fatigue Permanent Shear"
            Case enumType.FatVarBend
                Return "Fatigue variable Bending"
            Case enumType.FatVarShear
                Return "Fatigue variable Shear"
            Case enumType.FatCyclicBend
                Return "Fatigue cyclic Bendning"
            Case enumType.FatCyclicShear
                Return "Fatigue cyclic Shear"
            Case Else
                Return Nothing
        End Select
    End Function
    ''' <summary>
    ''' True when any of the six edit fields reports a change. Or, unlike OrElse, evaluates all six
    ''' operands.
    ''' </summary>
    Public Overridable Function Modifierad() As Boolean
        Dim b As Boolean

        b = MEdmin.Modifierad Or NEdmin.Modifierad Or VEdmin.Modifierad Or
            MEdmax.Modifierad Or NEdmax.Modifierad Or VEdmax.Modifierad


        Return b
    End Function
    ''' <summary>
    ''' Pushes the stored forces to the input-parameter store only when some edit field changed.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        Dim b As Boolean
        b = Modifierad()
        If b = True Then
            SetIndataParam()
        End If
        Return b
    End Function
    ''' <summary>
    ''' Writes each dictionary entry as one row of the six parameters, scaled back by 1000, when
    ''' SetAndGetIndataParam is set. The row index is the entry's position in dictionary
    ''' enumeration, not its Section or Line, so entries from several lines land in consecutive
    ''' rows.
    ''' </summary>
    Public Overridable Sub SetIndataParam()
        If SetAndGetIndataParam Then
            Dim index As Integer = 0
            For Each sectionForce As KeyValuePair(Of structkeySectionForce, structSectionForce_NMV) In m_SectionForceList
                cyraDex.InputParam.SetIndataParamSingle(enumInParList(0), sectionForce.Value.NEdmin * 1000, index, 0)
                cyraDex.InputParam.SetIndataParamSingle(enumInParList(1), sectionForce.Value.MEdmin * 1000, index, 0)
                cyraDex.InputParam.SetIndataParamSingle(enumInParList(2), sectionForce.Value.VEdmin * 1000, index, 0)

                cyraDex.InputParam.SetIndataParamSingle(enumInParList(3), sectionForce.Value.NEdmax * 1000, index, 0)
                cyraDex.InputParam.SetIndataParamSingle(enumInParList(4), sectionForce.Value.MEdmax * 1000, index, 0)
                cyraDex.InputParam.SetIndataParamSingle(enumInParList(5), sectionForce.Value.VEdmax * 1000, index, 0)

                index += 1
            Next

        End If
    End Sub
    Public Overridable Sub GetIndataParam()
        Dim iSection As Integer = 0
        Dim found = False
        m_SectionForceList.Clear()
        CountList.Clear()
        Do While cyraDex.InputParam.GetOmIndataDefinierat(enumInParList(0), iSection, 0)
            SectionForce.NEdmin = cyraDex.InputParam.GetIndataParamSingle(enumInParList(0), iSection, 0) / 1000
            SectionForce.MEdmin = cyraDex.InputParam.GetIndataParamSingle(enumInParList(1), iSection, 0) / 1000
            SectionForce.VEdmin = cyraDex.InputParam.GetIndataParamSingle(enumInParList(2), iSection, 0) / 1000

            SectionForce.NEdmax = cyraDex.InputParam.GetIndataParamSingle(enumInParList(3), iSection, 0) / 1000
            SectionForce.MEdmax = cyraDex.InputParam.GetIndataParamSingle(enumInParList(4), iSection, 0) / 1000
            SectionForce.VEdmax = cyraDex.InputParam.GetIndataParamSingle(enumInParList(5), iSection, 0) / 1000
            keySectionForce.Line = 0 : keySectionForce.Section = iSection
            m_SectionForceList.Add(keySectionForce, SectionForce)
            iSection += 1
            found = True
        Loop
        ' When row 0 is undefined, the dictionary and CountList stay empty, so Valid() returns
        ' False and Count returns 0.
        If found = True Then SetCount(keySectionForce)
    End Sub
    ''' <summary>
    ''' Empties both force stores and the counts; the edit fields keep their values.
    ''' </summary>
    Public Sub Clear()
        m_SectionForceList.Clear()
        m_SectionForceListAll.Clear()
        CountList.Clear()
    End Sub
    ''' <summary>
    ''' Reduces the force rows of one (Line, Section) to an envelope. The max triple comes from the
    ''' row with the largest MEdmax and the min triple from the row with the smallest MEdmin. The
    ''' comparisons are strict, so among rows with MEdmax 10, 15, 15 the second row is kept. The
    ''' result is divided by 1000 and added; if the key is already present, Dictionary.Add throws
    ''' ArgumentException.
    ''' </summary>
    Public Sub AddMax(ByRef Line As Integer, ByRef Section As Integer, ByRef ForceList As List(Of structSectionForce_NMV))

        Dim key As structkeySectionForce = New structkeySectionForce
        key.Line = Line
        key.Section = Section

        ' With an empty list the loop does nothing, and the stored entry is whatever SectionForce
        ' last held, divided by 1000 again.
        Dim first As Boolean = True
        For Each force As structSectionForce_NMV In ForceList
            If first Then
                SectionForce.NEdmax = force.NEdmax
                SectionForce.MEdmax = force.MEdmax
                SectionForce.VEdmax = force.VEdmax
                SectionForce.NEdmin = force.NEdmin
                SectionForce.MEdmin = force.MEdmin
                SectionForce.VEdmin = force.VEdmin
            Else
                If force.MEdmax > SectionForce.MEdmax Then
                    SectionForce.NEdmax = force.NEdmax
                    SectionForce.MEdmax = force.MEdmax
                    SectionForce.VEdmax = force.VEdmax
                End If
                If force.MEdmin < SectionForce.MEdmin Then
                    SectionForce.NEdmin = force.NEdmin
                    SectionForce.MEdmin = force.MEdmin
                    SectionForce.VEdmin = force.VEdmin
                End If
            End If
            first = False
        Next
        Convert2MN()
        m_SectionForceList.Add(key, SectionForce)
        SetCount(key)

        ' The raw rows, not divided by 1000, are kept under their row index so that MdCurveAll can
        ' return each row's curve.
        If StoreEnvelopes Then
            With keySectionForceall
                .Line = Line
                .Section = Section
            End With

            Dim row As Integer = 0
            For Each force As structSectionForce_NMV In ForceList
                keySectionForceall.row = row
                m_SectionForceListAll.Add(keySectionForceall, force)
                row += 1
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns the stored entry scaled by 1000 and rounded to two decimals, e.g. a stored MEdmax of
    ''' 0.0125678 gives 12.57. TryGetValue leaves the default structure when the key is absent, so a
    ''' missing section yields zeros rather than an exception.
    ''' </summary>
    Public Function GetForce(ByRef Line As Integer, ByRef Section As Integer) As structSectionForce_NMV
        Dim key As structkeySectionForce = New structkeySectionForce
        key.Line = Line
        key.Section = Section

        Dim force As structSectionForce_NMV = New structSectionForce_NMV
        m_SectionForceList.TryGetValue(key, force)
        force.NEdmin = Math.Round(force.NEdmin * 1000, 2)
        force.MEdmin = Math.Round(force.MEdmin * 1000, 2)
        force.VEdmin = Math.Round(force.VEdmin * 1000, 2)

        force.NEdmax = Math.Round(force.NEdmax * 1000, 2)
        force.MEdmax = Math.Round(force.MEdmax * 1000, 2)
        force.VEdmax = Math.Round(force.VEdmax * 1000, 2)
        Return force
    End Function

    ''' <summary>
    ''' Returns the stored entry without scaling; as in GetForce, an absent key gives all zeros.
    ''' </summary>
    Public Function GetRow(ByVal keySectionForce As structkeySectionForce) As structSectionForce_NMV
        Dim secForce As structSectionForce_NMV = New structSectionForce_NMV

        m_SectionForceList.TryGetValue(keySectionForce, secForce)

        Return secForce

    End Function
    ''' <summary>
    ''' Scratch values shared across methods. The structures are value types, so putting them in a
    ''' dictionary copies them, and later reuse of these fields does not change stored entries.
    ''' </summary>
    Protected SectionForce As structSectionForce_NMV
    Protected keySectionForce As structkeySectionForce
    Protected keySectionForceall As structkeySectionForceAll
    ''' <summary>
    ''' Main store: one envelope per (Line, Section), at one thousandth of display units.
    ''' </summary>
    Public m_SectionForceList As System.Collections.Generic.Dictionary(Of structkeySectionForce, structSectionForce_NMV) = New System.Collections.Generic.Dictionary(Of structkeySectionForce, structSectionForce_NMV)
    Protected m_SectionForceListAll As System.Collections.Generic.Dictionary(Of structkeySectionForceAll, structSectionForce_NMV) = New System.Collections.Generic.Dictionary(Of structkeySectionForceAll, structSectionForce_NMV)
    ''' <summary>
    ''' For each line, the section index most recently recorded by SetCount. It holds the last
    ''' index, not the largest, so it equals the line's count minus one only when sections are
    ''' recorded in ascending order.
    ''' </summary>
    Protected CountList As System.Collections.Generic.Dictionary(Of Integer, Integer) = New System.Collections.Generic.Dictionary(Of Integer, Integer)
    ''' <summary>
    ''' Stores the six edit-field values, divided by 1000, at (Line, iSection), or at (Line,
    ''' Section) when iSection is -1. Example: MEdmax.num = 250 is stored as 0.25. An existing key
    ''' is overwritten and CountList is left alone; a new key sets the line's count entry to this
    ''' section.
    ''' </summary>
    Public Sub Save(Optional ByVal iSection As Integer = -1)
        SectionForce.NEdmin = NEdmin.num
        SectionForce.MEdmin = MEdmin.num
        SectionForce.VEdmin = VEdmin.num

        SectionForce.NEdmax = NEdmax.num
        SectionForce.MEdmax = MEdmax.num
        SectionForce.VEdmax = VEdmax.num

        Convert2MN()
        keySectionForce.Line = Line
        If iSection = -1 Then
            keySectionForce.Section = Section
        Else
            keySectionForce.Section = iSection
        End If
        If m_SectionForceList.ContainsKey(keySectionForce) Then
            m_SectionForceList.Item(keySectionForce) = SectionForce
        Else
            m_SectionForceList.Add(keySectionForce, SectionForce)
            SetCount(keySectionForce)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds counts from the dictionary in enumeration order; for each line, the last section
    ''' enumerated wins.
    ''' </summary>
    Public Sub SetCount()
        For Each sectionForce As KeyValuePair(Of structkeySectionForce, structSectionForce_NMV) In m_SectionForceList
            SetCount(sectionForce.Key)
        Next
    End Sub
    ''' <summary>
    ''' Records key.Section as the line's last section index, replacing any earlier value even if
    ''' that value was larger.
    ''' </summary>
    Private Sub SetCount(ByVal keySectionForce As structkeySectionForce)

        If CountList.ContainsKey(keySectionForce.Line) Then
            CountList.Item(keySectionForce.Line) = keySectionForce.Section
        Else
            CountList.Add(keySectionForce.Line, keySectionForce.Section)
        End If

    End Sub

    ''' <summary>
    ''' Number of sections on a line, computed as the recorded last index plus 1. It returns 0 only
    ''' when no line is recorded at all; once any line is recorded, asking for an unrecorded line
    ''' makes Item throw KeyNotFoundException.
    ''' </summary>
    Public Function Count(ByVal line As Integer) As Integer

        If CountList.Count = 0 Then
            Return 0
        Else
            Return CountList.Item(line) + 1
        End If
    End Function
    ''' <summary>
    ''' Largest section count over all lines. iMax starts at 0, so an empty CountList gives 1.
    ''' Example: CountList {0:4, 1:7} gives 8.
    ''' </summary>
    Public Function MaxCount() As Integer

        Dim iMax As Integer
        For Each kvPair In CountList
            iMax = Math.Max(kvPair.Value, iMax)
        Next
        iMax = iMax + 1
        Return iMax
    End Function

    ''' <summary>
    ''' True once SetCount has recorded any line.
    ''' </summary>
    Public Function Valid() As Boolean
        Return CountList.Count > 0
    End Function

    ''' <summary>
    ''' Loads (Line, iSection) into the edit fields in display units. Convert2kN scales only the
    ''' scratch copy, so the stored value is unchanged. An absent key throws KeyNotFoundException,
    ''' which is not caught here.
    ''' </summary>
    Public Sub Load(ByVal iSection As Integer)
        keySectionForce.Line = Line
        keySectionForce.Section = iSection
        SectionForce = m_SectionForceList.Item(keySectionForce)
        Convert2kN()

        NEdmin.num = SectionForce.NEdmin
        MEdmin.num = SectionForce.MEdmin
        VEdmin.num = SectionForce.VEdmin

        NEdmax.num = SectionForce.NEdmax
        MEdmax.num = SectionForce.MEdmax
        VEdmax.num = SectionForce.VEdmax
    End Sub
    ''' <summary>
    ''' Copies one entry to the caller's variables. With szEnhet "kN" or "LOKN" the values are
    ''' multiplied by 1000; otherwise they stay in stored units, which GetDimMd depends on. A
    ''' missing key is caught: a message box shows line and section, and the ByRef arguments keep
    ''' their incoming values.
    ''' </summary>
    Public Sub Load(ByVal iLine As Integer, ByVal iSection As Integer, ByRef NEdmin As Single, ByRef MEdmin As Single, ByRef VEdmin As Single,
                    ByRef NEdmax As Single, ByRef MEdmax As Single, ByRef VEdmax As Single, Optional szEnhet As String = Nothing)
        keySectionForce.Line = iLine
        keySectionForce.Section = iSection
        Try
            SectionForce = m_SectionForceList.Item(keySectionForce)

            If szEnhet = "kN" Or szEnhet = "LOKN" Then Convert2kN()

            NEdmin = SectionForce.NEdmin
            MEdmin = SectionForce.MEdmin
            VEdmin = SectionForce.VEdmin


            NEdmax = SectionForce.NEdmax
            MEdmax = SectionForce.MEdmax
            VEdmax = SectionForce.VEdmax

        Catch ex As Exception
            Dim s As String = "SectionForce" & iLine & " / " & iSection
            MsgBox(s)
        End Try
    End Sub
    ''' <summary>
    ''' Moment envelope at one section across several lines, in stored units. For enumEnvelope.min
    ''' it returns the smallest MEdmin, otherwise the largest MEdmax; e.g. lines with MEdmax 0.2 and
    ''' 0.35 give 0.35. An empty Lines list returns the starting value: 999999 for min, -999999 for
    ''' max. Every listed line must hold the section, or Item throws.
    ''' </summary>
    Public Function MEd(ByVal Lines As List(Of Integer), ByVal iSection As Integer, ByRef e As enumEnvelope) As Single
        MEd = -999999
        Dim MEdLoc As Single = 999999
        For Each iLine As Integer In Lines
            keySectionForce.Line = iLine
            keySectionForce.Section = iSection
            SectionForce = m_SectionForceList.Item(keySectionForce)
            If e = enumEnvelope.min Then
                MEdLoc = Math.Min(SectionForce.MEdmin, MEdLoc)
            Else
                MEd = Math.Max(SectionForce.MEdmax, MEd)
            End If

        Next
        If e = enumEnvelope.min Then
            Return MEdLoc
        Else
            Return MEd
        End If
    End Function
    ''' <summary>
    ''' Same as the load with shear above, but without VEd; only "kN" triggers the scaling here.
    ''' </summary>
    Public Sub Load(ByVal iLine As Integer, ByVal iSection As Integer, ByRef NEdmin As Single, ByRef MEdmin As Single, ByRef NEdmax As Single, ByRef MEdmax As Single, Optional szEnhet As String = Nothing)
        keySectionForce.Line = iLine
        keySectionForce.Section = iSection
        Try
            SectionForce = m_SectionForceList.Item(keySectionForce)

            If szEnhet = "kN" Then Convert2kN()

            NEdmin = SectionForce.NEdmin
            MEdmin = SectionForce.MEdmin

            NEdmax = SectionForce.NEdmax
            MEdmax = SectionForce.MEdmax
        Catch ex As Exception
            Dim s As String = "SectionForce" & iLine & "/" & iSection
            MsgBox(s)
        End Try
    End Sub
    Public Sub GetValuesFromCsvFile(ByVal szFilePath As String)
    End Sub
    ''' <summary>
    ''' Multiplies the scratch SectionForce by 1000, so 0.25 becomes 250; stored entries are
    ''' untouched.
    ''' </summary>
    Private Sub Convert2kN()
        With SectionForce
            .NEdmin = .NEdmin * 1000
            .MEdmin = .MEdmin * 1000
            .VEdmin = .VEdmin * 1000

            .NEdmax = .NEdmax * 1000
            .MEdmax = .MEdmax * 1000
            .VEdmax = .VEdmax * 1000
        End With
    End Sub
    ''' <summary>
    ''' Inverse of Convert2kN, applied to SectionForce just before it is stored.
    ''' </summary>
    Private Sub Convert2MN()
        With SectionForce
            .NEdmin = .NEdmin / 1000
            .MEdmin = .MEdmin / 1000
            .VEdmin = .VEdmin / 1000

            .NEdmax = .NEdmax / 1000
            .MEdmax = .MEdmax / 1000
            .VEdmax = .VEdmax / 1000
        End With
    End Sub
    Private m_iOldVerNrMin As Int16
    Private m_iOldVerNrMax As Int16
    ''' <summary>
    ''' Returns an entry for design in stored units, since Load is called without szEnhet. When
    ''' clsForceReduction.IndexMEdRed holds a reduction for this section index, the moments are
    ''' replaced. The lookup uses only iSection, so the same reduction applies on every line. NEd
    ''' and VEd are returned as stored.
    ''' </summary>
    Public Sub GetDimMd(ByRef iLine As Integer, ByRef iSection As Integer,
                        ByRef NEdmin As Single, ByRef MEdmin As Single, ByRef VEdmin As Single,
                        ByRef NEdmax As Single, ByRef MEdmax As Single, ByRef VEdmax As Single)

        Dim VEd1 As Single
        Dim VEd2 As Single

        Dim xkrd, xkrd1, xkrd2 As Single
        Dim MEdmin1, MEdmin2 As Single
        Dim MEdmax1, MEdmax2 As Single

        Load(iLine, iSection, NEdmin, MEdmin, VEdmin, NEdmax, MEdmax, VEdmax)
        If clsForceReduction.IndexMEdRed.ContainsKey(iSection) Then
            Dim mdRed As clsForceRowReduction = clsForceReduction.IndexMEdRed(iSection)
            Select Case mdRed.eMoment
                ' Moves both moments toward zero by |VEd| times the support width divided by 4:
                ' MEdmin rises and MEdmax falls. Example: VEdmax = 0.2 and width 0.4 reduce MEdmax
                ' by 0.02.
                Case enumForceRowReduction.rb8 ' bredd / 8
                    MEdmin = MEdmin + System.Math.Abs(VEdmin) * mdRed.UpplagsBredd.num / 4
                    MEdmax = MEdmax - System.Math.Abs(VEdmax) * mdRed.UpplagsBredd.num / 4
                ' The moments and path coordinates at RedSection and RedSection + 1 bracket the
                ' support edge. The edge lies half the support width back from the second point
                ' when Left, or forward from the first point otherwise; e.g. xkrd1 = 10 and width
                ' 0.6, not Left, give 10.3. YIntp receives both points and that coordinate for
                ' each moment.
                Case enumForceRowReduction.SupportEdge ' at upplagskant

                    GetDimMdxkrd(iLine, mdRed.RedSection, MEdmin1, MEdmax1, xkrd1)
                    GetDimMdxkrd(iLine, mdRed.RedSection + 1, MEdmin2, MEdmax2, xkrd2)
                    If mdRed.Left Then
                        xkrd = xkrd2 - mdRed.UpplagsBredd.num / 2
                    Else
                        xkrd = xkrd1 + mdRed.UpplagsBredd.num / 2
                    End If

                    MEdmin = YIntp(xkrd1, MEdmin1, xkrd2, MEdmin2, xkrd)
                    MEdmax = YIntp(xkrd1, MEdmax1, xkrd2, MEdmax2, xkrd)
                ' Moments taken directly from RedSection, replacing those loaded for iSection;
                ' xkrd is filled but not read.
                Case enumForceRowReduction.FE_ElementEdge
                    GetDimMdxkrd(iLine, mdRed.RedSection, MEdmin, MEdmax, xkrd)
            End Select
        End If

    End Sub
    ''' <summary>
    ''' Reads a section's moments in stored units together with its path coordinate. Negative
    ''' indices are clamped to 0, so RedSection = -1 reads section 0. fTemp absorbs the NEd and VEd
    ''' outputs, which are not needed.
    ''' </summary>
    Public Sub GetDimMdxkrd(ByRef iLine As Integer, ByRef iSection As Integer, ByRef MEdmin As Single, ByRef MEdmax As Single, ByRef fxkrd As Single)
        Dim fTemp As Single
        Load(iLine, Math.Max(iSection, 0), fTemp, MEdmin, fTemp, fTemp, MEdmax, fTemp)
        fxkrd = cyraDex.Construction.Geometry.path.GetScrd(iLine, Math.Max(iSection, 0))
    End Sub

    ''' <summary>
    ''' Heading text written by Report.
    ''' </summary>
    Public Property RubReport As String
    ''' <summary>
    ''' Writes a table of the stored envelopes in display units for the given lines, with Swedish or
    ''' English column heads chosen by the current language. A section is written only if omUtSnitt
    ''' accepts its index, and it is numbered from 1.
    ''' </summary>
    Public Sub Report(ByRef lines As List(Of Integer),
                      Optional ByVal szRub As String = "ULS, Applied forces for bending design........................@")

        Dim NEdmin As Single
        Dim MEdmin As Single
        Dim VEdmin As Single
        Dim NEdmax As Single
        Dim MEdmax As Single
        Dim VEdmax As Single
        Dim huvud_skrivet As Boolean

        Dim header_en() As String = {"           Min curve.................. Max curve...............",
                           "Line Section   NEd      MEd      VEd     NEd       MEd      VEd",
                           " no    no       kN      kNm       kN      kN       kNm       kN"}
        Dim header_sv() As String = {"           Minkurva.................. Maxkurva.................",
                    "Linje Snitt    NEd      MEd      VEd     NEd       MEd      VEd",
                    " nr    nr       kN      kNm       kN      kN       kNm       kN"}
        Dim header() As String
        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            header = header_sv
        Else
            header = header_en
        End If


        ' Comparing a String with Nothing treats Nothing as empty, so both Nothing and "" skip the
        ' heading. The printed text is RubReport; szRub only decides whether the heading appears.
        If szRub <> Nothing Then
            cyraDex.Doc.AddRows(2)
            cyraDex.Doc.AddText(RubReport)
        End If
        cyraDex.Doc.BeginTable(5)

        For Each iLine As Integer In lines
            For iSection As Integer = 0 To Count(iLine) - 1

                If cyraDex.Construction.Reportstd.omUtSnitt(iSection) Then

                    Load(iLine, iSection, NEdmin, MEdmin, VEdmin, NEdmax, MEdmax, VEdmax, "kN")
                    ' The column heads are written again whenever PrintHeading(1) returns True;
                    ' header row 0 is never written.
                    If cyraDex.Doc.PrintHeading(1) Then
                        cyraDex.Doc.AddRows(1)
                        cyraDex.Doc.AddText(header(1))
                        cyraDex.Doc.AddText(header(2))
                        huvud_skrivet = False
                    End If

                    ' FORTRAN-style format codes: line label as text, a six-digit section number,
                    ' one space, then six fields 9 wide with one decimal.
                    cyraDex.Doc.AddWrite(New String() {"A", "I6", "1X", "F9.1", "F9.1", "F9.1", "F9.1", "F9.1", "F9.1"},
                        clsLines.desc4(iLine), (iSection + 1), NEdmin, MEdmin, VEdmin, NEdmax, MEdmax, VEdmax)
                End If
            Next
        Next
        cyraDex.Doc.EndTable()

    End Sub
    ''' <summary>
    ''' Appends one point per section of the line: its path coordinate, and the design moment after
    ''' GetDimMd's reductions, scaled by 1000. The lists are appended to, not cleared, so each curve
    ''' needs empty lists.
    ''' </summary>
    Public Sub MdCurve(e As enumEnvelope, ByRef line As Integer, ByRef scrd As List(Of Single), ByRef MEd As List(Of Single))
        Dim iSection As Integer
        Dim fscrd As Single
        Dim NEdmin As Single
        Dim MEdmin As Single
        Dim VEdmin As Single
        Dim NEdmax As Single
        Dim MEdmax As Single
        Dim VEdmax As Single


        For iSection = 0 To Count(line) - 1
            GetDimMd(line, iSection, NEdmin, MEdmin, VEdmin, NEdmax, MEdmax, VEdmax)
            fscrd = cyraDex.Construction.Geometry.path.GetScrd(line, iSection)
            scrd.Add(fscrd)
            If e = enumEnvelope.min Then
                MEd.Add(MEdmin * 1000)
            Else
                MEd.Add(MEdmax * 1000)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Curve of one stored row, not the envelope, across the line's sections, returned unscaled as
    ''' AddMax received it. It returns False when StoreEnvelopes is off or the row is absent at
    ''' section 0. If a later section lacks the row, TryGetValue yields zero moments.
    ''' </summary>
    Public Function MdCurveAll(e As enumEnvelope, ByRef line As Integer, row As Integer, ByRef scrd As List(Of Single), ByRef MEd As List(Of Single)) As Boolean
        If StoreEnvelopes Then
            Dim iSection As Integer
            Dim fscrd As Single
            With keySectionForceall
                .Line = line
                .Section = 0
                .row = row
            End With
            If m_SectionForceListAll.ContainsKey(keySectionForceall) Then
                Dim SectionForce_NMV As structSectionForce_NMV
                For iSection = 0 To Count(line) - 1
                    keySectionForceall.Section = iSection
                    m_SectionForceListAll.TryGetValue(keySectionForceall, SectionForce_NMV)
                    fscrd = cyraDex.Construction.Geometry.path.GetScrd(line, iSection)
                    scrd.Add(fscrd)
                    If e = enumEnvelope.min Then
                        MEd.Add(SectionForce_NMV.MEdmin)
                    Else
                        MEd.Add(SectionForce_NMV.MEdmax)
                    End If
                Next
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Same as MdCurve but for NEd. GetDimMd's reductions change only moments, so these are the
    ''' stored values times 1000.
    ''' </summary>
    Public Sub NdCurve(e As enumEnvelope, ByRef line As Integer, ByRef scrd As List(Of Single), ByRef NEd As List(Of Single))
        Dim iSection As Integer
        Dim fscrd As Single
        Dim NEdmin As Single
        Dim MEdmin As Single
        Dim VEdmin As Single
        Dim NEdmax As Single
        Dim MEdmax As Single
        Dim VEdmax As Single

        For iSection = 0 To Count(line) - 1
            GetDimMd(line, iSection, NEdmin, MEdmin, VEdmin, NEdmax, MEdmax, VEdmax)
            fscrd = cyraDex.Construction.Geometry.path.GetScrd(line, iSection)
            scrd.Add(fscrd)
            If e = enumEnvelope.min Then
                NEd.Add(NEdmin * 1000)
            Else
                NEd.Add(NEdmax * 1000)
            End If

        Next
    End Sub

    Public Sub MaxMin(ByRef MaxMin() As Single)
        Dim iLine As Integer
        Dim iSection As Integer
        Dim xkrd As Single
        Dim MEdmin As Single
        Dim MEdmax As Single
        Dim NEdmin As Single
        Dim VEdmin As Single
        Dim NEdmax As Single
        Dim VEdmax As Single

        MaxMin(0) = 999999999
        MaxMin(1) = -999999999

        For iLine = 0 To clsLines.Count - 1
            For iSection = 0 To Count(iLine) - 1
                GetDimMd(iLine, iSection, NEdmin, MEdmin, VEdmin, NEdmax, MEdmax, VEdmax)
                MaxMin(0) = Math.Min(MEdmin, MaxMin(0))
                MaxMin(0) = Math.Min(NEdmin, MaxMin(0))
                MaxMin(1) = Math.Max(MEdmax, MaxMin(1))
                MaxMin(1) = Math.Max(NEdmax, MaxMin(1))
            Next
        Next
        MaxMin(0) = MaxMin(0) * 1000
        MaxMin(1) = MaxMin(1) * 1000
    End Sub

    ''' <summary>
    ''' Returns the live dictionary, not a copy, so a caller's changes alter this instance's data.
    ''' </summary>
    Public Function GetSectionForceList() As System.Collections.Generic.Dictionary(Of structkeySectionForce, structSectionForce_NMV)
        Return m_SectionForceList
    End Function

    ''' <summary>
    ''' Shared by all instances, so switching it on makes AddMax keep per-row data for every load
    ''' case.
    ''' </summary>
    Public Shared Property StoreEnvelopes As Boolean = False
    ''' <summary>
    ''' Checked only by SetIndataParam; GetIndataParam reads regardless of it.
    ''' </summary>
    Public Property SetAndGetIndataParam As Boolean

    ''' <summary>
    ''' Reads StoreEnvelopes from the application settings.
    ''' </summary>
    Private Sub GetSettings()
        StoreEnvelopes = My.Settings.StoreEnvelopes
    End Sub
    ''' <summary>
    ''' Writes StoreEnvelopes to the application settings and saves them at once.
    ''' </summary>
    Private Sub SetSettings()
        My.Settings.StoreEnvelopes = StoreEnvelopes
        My.Settings.Save()
    End Sub

End Class
