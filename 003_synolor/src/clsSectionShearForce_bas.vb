' Holds one kind of shear design force per section, keyed by line and section number. Values move
' between the NEd/MEd/VEd/VpEd edit fields (Save, Load), the cyraDex input parameters
' (SetIndataParam, GetIndataParam) and min/max envelopes (SetSectionForces, AddMax). Stored values
' are one thousandth of the edited values; Load and GetForce multiply them back. SectionForce and
' keyForce are scratch fields that a method fills before Convert2kN, Convert2MN or SetCount act on
' them. CountList turns the sections added per line into the counts used by count, MaxCount and
' Valid.
Option Strict Off
Option Explicit On

Imports System.Collections.Generic
Public Class clsSectionShearForce_bas

    ''' <summary>
    ''' Edit values for the current section: Save copies their num into the list and Load writes it
    ''' back.
    ''' </summary>
    Public NEd As New clsFlyttal(-max_kraft, max_kraft, "######0.0")
    Public MEd As New clsFlyttal(-max_kraft, max_kraft, "######0.0")
    Public VEd As New clsFlyttal(-max_kraft, max_kraft, "######0.0")
    Public VpEd As New clsFlyttal(-max_kraft, max_kraft, "######0.0")

    Public NEdmin As New clsFlyttal(-max_kraft, max_kraft, "######0.0")
    Public MEdmin As New clsFlyttal(-max_kraft, max_kraft, "######0.0")
    Public VEdmin As New clsFlyttal(-max_kraft, max_kraft, "######0.0")
    Public VpEdmin As New clsFlyttal(-max_kraft, max_kraft, "######0.0")

    Public NEdmax As New clsFlyttal(-max_kraft, max_kraft, "######0.0")
    Public MEdmax As New clsFlyttal(-max_kraft, max_kraft, "######0.0")
    Public VEdmax As New clsFlyttal(-max_kraft, max_kraft, "######0.0")
    Public VpEdmax As New clsFlyttal(-max_kraft, max_kraft, "######0.0")
    Property Line As Integer
    Property Section As Integer
    ''' <summary>
    ''' Type selects the load case; in this class only Desc reads it.
    ''' </summary>
    Public Enum enumType
        ULSShear = 0
        ClassA_Shear = 1
        ClassB_Shear = 2
        FatPermShear = 3
        FatVarShear = 4
    End Enum
    Property Type As enumType = enumType.ULSShear

    Property Vernr As Integer

    ''' <summary>
    ''' One envelope entry with the minimum and maximum of each force at a section; AddMax keeps
    ''' whichever side has the larger absolute shear.
    ''' </summary>
    Structure structSectionForce_NMVV
        Dim NEdmin As Single
        Dim MEdmin As Single
        Dim VEdmin As Single
        Dim VpEdmin As Single

        Dim NEdmax As Single
        Dim MEdmax As Single
        Dim VEdmax As Single
        Dim VpEdmax As Single
    End Structure

    ''' <summary>
    ''' One governing force set per section, in the form kept in m_SectionForceList.
    ''' </summary>
    Structure structSectionShearForce
        Dim NEd As Single
        Dim MEd As Single
        Dim VEd As Single
        Dim VpEd As Single
    End Structure
    Dim m_iOldVerNrMin As Short, m_iOldVerNrMax As Short

    Protected Property AntalModifierad As Boolean = True

    Property SetAndGetIndataParam As Boolean

    ''' <summary>
    ''' Scratch values shared across methods: each public method fills them before calling
    ''' Convert2kN, Convert2MN or SetCount, which act on these fields rather than on arguments.
    ''' </summary>
    Protected SectionForce As structSectionShearForce

    Protected keyForce As clsSectionForce_bas.structkeySectionForce

    ''' <summary>
    ''' Keyed by (Line, Section), with values stored at one thousandth of the edited values; adding
    ''' a key that already exists through Add throws.
    ''' </summary>
    Public m_SectionForceList As New Dictionary(Of clsSectionForce_bas.structkeySectionForce, structSectionShearForce)

    ''' <summary>
    ''' Maps a line number to the section last passed to SetCount for that line. count(line) adds
    ''' one, so it equals the section count only when sections were added in ascending order from 0.
    ''' </summary>
    Protected CountList As New Dictionary(Of Integer, Integer)


    Public Sub New(e As enumType)
        Type = e
        Modifierad()
    End Sub

    Public Sub init()
        NEd.num = 0
        MEd.num = 0
        VEd.num = 0
        VpEd.num = 0
        m_iOldVerNrMin = 0
        m_iOldVerNrMax = 0

    End Sub

    Public Sub initialize(NoOfSections As Integer)
        m_SectionForceList.Clear()
        CountList.Clear()

        For i = 0 To NoOfSections - 1
            SectionForce = New structSectionShearForce
            SectionForce.VEd = 0.1
            keyForce.Line = 0
            keyForce.Section = i
            m_SectionForceList.Add(keyForce, SectionForce)
        Next i
        SetCount(keyForce)
    End Sub

    ''' <summary>
    ''' Returns Nothing for a Type value not listed.
    ''' </summary>
    Public Function Desc() As String
        Select Case Type
            Case enumType.ULSShear : Return "ULS Shear"
            Case enumType.FatPermShear : Return "Fatigue Permanent Shear"
            Case enumType.FatVarShear : Return "Fatigue variable Shear"
            Case enumType.ClassA_Shear : Return "Classification A Vehicel"
            Case enumType.ClassB_Shear : Return "Classification B Vehicel"
        End Select
        Return Nothing
    End Function

    Public Property SectionForceList As Dictionary(Of clsSectionForce_bas.structkeySectionForce, structSectionShearForce)
        Set(value As Dictionary(Of clsSectionForce_bas.structkeySectionForce, structSectionShearForce))
            m_SectionForceList = value
        End Set
        Get
            Return m_SectionForceList
        End Get
    End Property


    Public Sub Add(NoOfSections As Integer)

        For i = count(0) To NoOfSections - 1
            SectionForce = New structSectionShearForce
            SectionForce.VEd = 0.1
            keyForce.Line = 0
            keyForce.Section = i
            m_SectionForceList.Add(keyForce, SectionForce)
        Next i
        SetCount(keyForce)
    End Sub

    ''' <summary>
    ''' VpEd is not part of this check.
    ''' </summary>
    Public Overridable Function Modifierad() As Boolean
        Return (MEd.Modifierad() Or NEd.Modifierad() Or VEd.Modifierad())
    End Function

    Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then SetIndataParam()
    End Function

    ''' <summary>
    ''' Writes N, M and V of every entry, times 1000, to consecutive parameter indexes in the
    ''' dictionary's enumeration order; the index is the position, not the section key. Writes
    ''' nothing while SetAndGetIndataParam is False.
    ''' </summary>
    Public Overridable Sub SetIndataParam()
        Dim n As Integer = 0
        If SetAndGetIndataParam Then
            For Each kvp As KeyValuePair(Of clsSectionForce_bas.structkeySectionForce, structSectionShearForce) In m_SectionForceList
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_ULS_Idx_NEd, kvp.Value.NEd * 1000.0!, n, 0)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_ULS_Idx_MEd, kvp.Value.MEd * 1000.0!, n, 0)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_ULS_Idx_VEd, kvp.Value.VEd * 1000.0!, n, 0)
                n += 1
            Next kvp

        End If
    End Sub

    Public Overridable Sub GetIndataParam()
        Dim m As Integer = 0
        Dim setcounflag As Boolean = False
        m_SectionForceList.Clear()
        CountList.Clear()

        Do While cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eSnittkraft_ULS_Idx_NEd, m, 0)

            SectionForce.NEd = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_ULS_Idx_NEd, m, 0) / 1000.0!
            SectionForce.MEd = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_ULS_Idx_MEd, m, 0) / 1000.0!
            SectionForce.VEd = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_ULS_Idx_VEd, m, 0) / 1000.0!
            keyForce.Line = 0
            keyForce.Section = m
            m_SectionForceList.Add(keyForce, SectionForce)
            m = m + 1
            setcounflag = True

        Loop
        If setcounflag Then SetCount(keyForce)

    End Sub

    ''' <summary>
    ''' Turns each source envelope into a one-item list for AddMax under the same key. Values are
    ''' multiplied by 1000 here and divided by 1000 in AddMax, so the stored numbers equal the
    ''' source's. VpEd min and max are never assigned and stay zero. Existing entries are not
    ''' cleared, so a repeated key makes AddMax throw.
    ''' </summary>
    Public Overridable Sub SetSectionForces(ByRef SecForceList As Dictionary(Of clsSectionForce_bas.structkeySectionForce, clsSectionForce_bas.structSectionForce_NMV))
        Dim nvmax As New List(Of structSectionForce_NMVV)
        ' Keeps SetIndataParam from writing these computed forces to the input parameters.
        SetAndGetIndataParam = False
        Dim forcenmvv As structSectionForce_NMVV
        For Each kvp2 As KeyValuePair(Of clsSectionForce_bas.structkeySectionForce, clsSectionForce_bas.structSectionForce_NMV) In SecForceList

            forcenmvv.NEdmin = kvp2.Value.NEdmin * 1000.0!
            forcenmvv.MEdmin = kvp2.Value.MEdmin * 1000.0!
            forcenmvv.VEdmin = kvp2.Value.VEdmin * 1000.0!

            forcenmvv.NEdmax = kvp2.Value.NEdmax * 1000.0!
            forcenmvv.MEdmax = kvp2.Value.MEdmax * 1000.0!
            forcenmvv.VEdmax = kvp2.Value.VEdmax * 1000.0!
            nvmax.Clear()
            nvmax.Add(forcenmvv)
            Dim iline As Integer = kvp2.Key.Line
            Dim isection As Integer = kvp2.Key.Section
            AddMax(iline, isection, nvmax)
        Next kvp2
    End Sub


    Public Sub Clear()
        m_SectionForceList.Clear()
        CountList.Clear()
    End Sub

    ''' <summary>
    ''' Stores the governing force set for one section: the side with the largest absolute VEd over
    ''' all list items.
    ''' </summary>
    Public Sub AddMax(ByRef Line As Integer, ByRef Section As Integer, ByRef ForceList As List(Of structSectionForce_NMVV))
        With keyForce
            .Line = Line
            .Section = Section
        End With

        Dim bFirst As Boolean = True
        For Each force In ForceList
            If bFirst Then
                ' Ties go to the min side. For example, VEdmax 120 and VEdmin -150 pick the min
                ' set, so VEd = -150.
                If Math.Abs(force.VEdmax) > Math.Abs(force.VEdmin) Then
                    SectionForce.NEd = force.NEdmax
                    SectionForce.MEd = force.MEdmax
                    SectionForce.VEd = force.VEdmax
                    SectionForce.VpEd = force.VpEdmax
                Else
                    SectionForce.NEd = force.NEdmin
                    SectionForce.MEd = force.MEdmin
                    SectionForce.VEd = force.VEdmin
                    SectionForce.VpEd = force.VpEdmin
                End If
            Else
                ' Later items replace the current set only when strictly larger in absolute shear,
                ' checking max first and then min.
                If Math.Abs(force.VEdmax) > Math.Abs(SectionForce.VEd) Then
                    SectionForce.NEd = force.NEdmax
                    SectionForce.MEd = force.MEdmax
                    SectionForce.VEd = force.VEdmax
                    SectionForce.VpEd = force.VpEdmax
                End If

                If Math.Abs(force.VEdmin) > Math.Abs(SectionForce.VEd) Then
                    SectionForce.NEd = force.NEdmin
                    SectionForce.MEd = force.MEdmin
                    SectionForce.VEd = force.VEdmin
                    SectionForce.VpEd = force.VpEdmin
                End If
            End If
            bFirst = False
        Next force
        ' With an empty ForceList nothing is chosen and whatever SectionForce last held is stored;
        ' the divide by 1000 happens before Add, which throws if the key exists.
        Convert2MN()
        m_SectionForceList.Add(keyForce, SectionForce)
        SetCount(keyForce)
    End Sub

    ''' <summary>
    ''' Returns the stored set times 1000, rounded to two decimals; a missing key yields all zeros
    ''' rather than an error.
    ''' </summary>
    Public Function GetForce(ByRef Line As Integer, ByRef Section As Integer) As structSectionShearForce
        Dim key As New clsSectionForce_bas.structkeySectionForce
        key.Line = Line
        key.Section = Section
        Dim forceRes As New structSectionShearForce
        Call m_SectionForceList.TryGetValue(key, forceRes)
        forceRes.NEd = System.Math.Round(forceRes.NEd * 1000.0!, 2)
        forceRes.MEd = System.Math.Round(forceRes.MEd * 1000.0!, 2)
        forceRes.VEd = System.Math.Round(forceRes.VEd * 1000.0!, 2)
        forceRes.VpEd = System.Math.Round(forceRes.VpEd * 1000.0!, 2)
        GetForce = forceRes
    End Function

    ''' <summary>
    ''' Returns the unscaled stored values, or zeros for a missing key.
    ''' </summary>
    Public Function GetRow(keySectionForce As clsSectionForce_bas.structkeySectionForce) As structSectionShearForce
        Dim forceRes As New structSectionShearForce
        Call m_SectionForceList.TryGetValue(keySectionForce, forceRes)
        GetRow = forceRes
    End Function

    ''' <summary>
    ''' Stores the edit fields under (Line, iSection) after dividing by 1000, so VEd 250 is kept as
    ''' 0.25. CountList changes only when the key is new.
    ''' </summary>
    Public Sub Save(ByVal iSection As Integer)
        SectionForce.NEd = NEd.num
        SectionForce.MEd = MEd.num
        SectionForce.VEd = VEd.num
        SectionForce.VpEd = VpEd.num
        Convert2MN()

        keyForce.Line = Line
        keyForce.Section = iSection
        If m_SectionForceList.ContainsKey(keyForce) Then
            m_SectionForceList(keyForce) = SectionForce
        Else
            m_SectionForceList.Add(keyForce, SectionForce)
            SetCount(keyForce)
        End If
    End Sub

    ''' <summary>
    ''' Inverse of Save: multiplies by 1000 into the edit fields. Throws KeyNotFoundException when
    ''' (Line, iSection) is missing.
    ''' </summary>
    Public Overloads Sub Load(ByVal iSection As Integer)
        keyForce.Line = Line
        keyForce.Section = iSection
        SectionForce = m_SectionForceList.Item(keyForce)
        Convert2kN()

        NEd.num = SectionForce.NEd
        MEd.num = SectionForce.MEd
        VEd.num = SectionForce.VEd
        VpEd.num = SectionForce.VpEd
    End Sub

    Public Overloads Sub Load(ByVal iLine As Integer, ByVal iSection As Integer, ByRef NEd As Single, ByRef MEd As Single, ByRef VEd As Single, ByRef VpEd As Single, Optional szEnhet As String = Nothing)
        Dim key As String
        keyForce.Line = iLine
        keyForce.Section = iSection
        Try

            SectionForce = m_SectionForceList.Item(keyForce)
            If szEnhet = "kN" Or szEnhet = "LOKN" Then Convert2kN()
            NEd = SectionForce.NEd
            MEd = SectionForce.MEd
            VEd = SectionForce.VEd
            VpEd = SectionForce.VpEd

        Catch ex As Exception
            key = CStr(iLine) & CStr(iSection)
            MsgBox(key)
        End Try
    End Sub

    Public Sub GetValuesFromCsvFile(szFilePath As String)

    End Sub

    ''' <summary>
    ''' Both converters work on the SectionForce field, so it must already hold the value to convert
    ''' when they are called.
    ''' </summary>
    Private Sub Convert2kN()
        With SectionForce
            .NEd *= 1000.0!
            .MEd *= 1000.0!
            .VEd *= 1000.0!
            .VpEd *= 1000.0!
        End With
    End Sub

    Private Sub Convert2MN()
        With SectionForce
            .NEd /= 1000.0!
            .MEd /= 1000.0!
            .VEd /= 1000.0!
            .VpEd /= 1000.0!
        End With
    End Sub
    ''' <summary>
    ''' Rebuilds CountList from every key; for each line, the section of the last key enumerated
    ''' wins.
    ''' </summary>
    Public Sub SetCount()
        For Each kvp As KeyValuePair(Of clsSectionForce_bas.structkeySectionForce, structSectionShearForce) In m_SectionForceList
            SetCount(kvp.Key)
        Next kvp
    End Sub

    Private Sub SetCount(keyForce As clsSectionForce_bas.structkeySectionForce)
        If CountList.ContainsKey(keyForce.Line) Then
            CountList(keyForce.Line) = keyForce.Section
        Else
            CountList.Add(keyForce.Line, keyForce.Section)
        End If
    End Sub

    ''' <summary>
    ''' Throws KeyNotFoundException for a line that was never counted.
    ''' </summary>
    Public Function count(line As Integer) As Integer
        count = CountList.Item(line) + 1
    End Function

    ''' <summary>
    ''' Returns the largest recorded section plus one over all lines, or 1 when CountList is empty.
    ''' </summary>
    Public Function MaxCount() As Integer
        Dim nodes As Integer
        For Each kvp As KeyValuePair(Of Integer, Integer) In CountList
            nodes = Math.Max(kvp.Value, nodes)
        Next kvp
        Return nodes + 1
    End Function

    Public Function Valid() As Boolean
        Return CountList.Count > 0
    End Function

    Public Function vdmin() As Single
        Dim res As Single = 99999
        Dim nEdVal As Single, mEdVal As Single, vEdVal As Single, vpEdVal As Single
        For iLine = 0 To clsLines.Count - 1
            For iSection = 0 To count(iLine) - 1
                Load(iLine, iSection, nEdVal, mEdVal, vEdVal, vpEdVal)
                res = Math.Min(res, vEdVal)
            Next
        Next
        Return res
    End Function

    ''' <summary>
    ''' Largest stored VEd over the same lines and sections as vdmin, also unscaled; returns -99999
    ''' if nothing is visited.
    ''' </summary>
    Public Function vdmax() As Single
        Dim res As Single = -99999
        Dim nEdVal As Single, mEdVal As Single, vEdVal As Single, vpEdVal As Single
        For iLine = 0 To clsLines.Count - 1
            For iSection = 0 To count(iLine) - 1
                Load(iLine, iSection, nEdVal, mEdVal, vEdVal, vpEdVal)
                res = Math.Max(res, vEdVal)
            Next
        Next
        Return res
    End Function
End Class
