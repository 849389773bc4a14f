' Turns an analysis results file into the shared model and writes the model's forces back out in
' the same format. Read clears cyraDex.Construction, the geometry and clsLines.desc, then passes
' each deserialized item to every extractor; each extractor checks the item's type and ignores the
' others. Result node lines become numbered lines and sections in the construction path and force
' collections, and element lists become node coupling and corner nodes in the geometry. Write
' reloads the same source file, keeps every item except result node lines, and rebuilds one result
' node line per model line. Read must run before Write, because Write looks up each line's id in
' desc by the index Read gave it.
Imports System.Text

''' <summary>
''' Loads an analysis results file into cyraDex.Construction and a geometry, and writes the
''' model's section forces back as result node lines. Write relies on the line ids that Read
''' stores in clsLines.desc.
''' </summary>
Public Class clsBrigadeReader
    ''' <summary>
    ''' Timing text for every Read on this instance; it is only ever appended to here, so entries
    ''' from earlier reads stay in it.
    ''' </summary>
    Dim debugInfo As New StringBuilder
    ''' <summary>
    ''' Runs from the start of Read, so each logged time counts from that start rather than from the
    ''' previous step.
    ''' </summary>
    Dim timer As New Stopwatch
    ''' <summary>
    ''' True only when the file's ResultData.LineDirection is exactly "T". It decides which of a
    ''' node's two coordinates goes first into the path, and SetGeometry uses it to put them back.
    ''' </summary>
    Public Property LineDirectionTrans As Boolean
    Public Property FileName As String
    ''' <summary>
    ''' Read sets this to -1 and it stays there until a result node line is processed; after that it
    ''' holds the number of lines read so far.
    ''' </summary>
    Public Property NoOfLines As Integer
    ''' <summary>
    ''' Holds the node count of the most recently processed result node line, not a total or a
    ''' maximum over all lines.
    ''' </summary>
    Public Property NoOfSections As Integer

    Public Function FileExists() As Boolean
        Return IO.File.Exists(Me.FileName)
    End Function

    ''' <summary>
    ''' Returns NoOfLines, which is -1 when the file holds no result node line. The file is not
    ''' checked here, so callers use FileExists first.
    ''' </summary>
    Public Function Read(Geometry As clsGeometry) As Integer
        timer.Start()
        Dim InputData As Input = clsBrigadeReaderHelper.GetInputObject(Me.FileName)
        debugInfo.AppendFormat("After XML READ: {0} {1}", timer.ElapsedMilliseconds.ToString, Environment.NewLine)
        ' All three stores are cleared before any item is read. Clearing desc makes line numbering
        ' restart at 0, because ExtractResultNodeLineData takes desc.Count as the next line index.
        cyraDex.Construction.Clear()
        Geometry.Clear()
        clsLines.desc.Clear()
        ' Re-armed on every read so that the first node of this file sets the section type, h and
        ' bw.
        bSetTvarsnitt = True
        NoOfLines = -1
        NoOfSections = -1
        ' Items are handled in file order. An InputInfo item therefore sets LineDirectionTrans
        ' only for result node lines that come after it.
        For Each element As Object In InputData.Items
            ExtractInputInfo(element)
            debugInfo.AppendFormat("Elapsed time ExtractInputInfo:{0}{1}", timer.ElapsedMilliseconds, Environment.NewLine)
            ExtractInputNodes(Geometry, element)
            debugInfo.AppendFormat("Elapsed time ExtractInputNodes:{0}{1}", timer.ElapsedMilliseconds, Environment.NewLine)
            ' This returns True for every item that is not a result node line, so
            ' ExtraxtElementData still sees InputElements items; only a line without SLS
            ' crack-width forces returns False.
            If ExtractResultNodeLineData(element, NoOfLines, NoOfSections) Then
                debugInfo.AppendFormat("Elapsed time ExtractResultNodeLineData:{0}{1}", timer.ElapsedMilliseconds, Environment.NewLine)
                ExtraxtElementData(element, Geometry)
                debugInfo.AppendFormat("Elapsed time ExtraxtElementData:{0}{1}", timer.ElapsedMilliseconds, Environment.NewLine)
            Else
                ' After a failed line, the node representations and couplings gathered so far are
                ' dropped, but the loop goes on. The failed line's id stays in desc, and the nodes
                ' added before the failure stay in the path.
                Geometry.Clear()
            End If
        Next
        timer.Stop()
        debugInfo.AppendFormat("Elapsed time total:{0}{1}", timer.ElapsedMilliseconds, Environment.NewLine)
        timer.Reset()
        timer.Start()
        timer.Stop()
        debugInfo.AppendFormat("Time to save file: {0}{1}", timer.ElapsedMilliseconds, Environment.NewLine)
        Return NoOfLines
    End Function

    ''' <summary>
    ''' The output file is built from FileName, not from path. Non-result items keep their order,
    ''' and every regenerated result node line is appended after them. Forces come from the model,
    ''' so any changes made since Read are written out.
    ''' </summary>
    Public Sub Write(path As String)
        Dim inputData As Input = clsBrigadeReaderHelper.GetInputObject(Me.FileName)
        Dim CreateData As New Input
        Dim createDataItems As New List(Of Object)

        For Each element As Object In inputData.Items
            ' The InputInfo item resets LineDirectionTrans from the file before any SetGeometry
            ' call. This loop finishes before the node loop starts, so the item's position in the
            ' list does not matter.
            If element.GetType Is GetType(InputInfo) Then
                SetLineDirectionTrans(element)
            End If
            ' Old result node lines are dropped here because they are replaced below with one line
            ' for each model line.
            If element.GetType IsNot GetType(InputResultNodeLine) Then
                createDataItems.Add(element)
            End If
        Next
        ' Line and section indexes are the ones ExtractResultNodeLineData assigned. For example,
        ' two result lines of 5 and 3 nodes give lineNo 0 to 1 and sectionNo 0 to 4 and 0 to 2.
        For lineNo As Integer = 0 To clsLines.Count - 1
            Dim nodes As New List(Of Node)
            For sectionNo As Integer = 0 To cyraDex.Construction.Geometry.path.Count(lineNo) - 1
                ' This is the node number Read stored in the path, so each output node keeps its
                ' input number.
                Dim nodeNumber As Integer = cyraDex.Construction.Geometry.path.GetNode(lineNo, sectionNo)
                Dim newNode As Node = InitializeNode(nodeNumber.ToString)
                With newNode
                    ' Each setter fills sub-objects that InitializeNode already created. ClassA
                    ' and ClassB are never filled, so their four extremes are written with default
                    ' values.
                    SetGeometry(.Geometry, lineNo, sectionNo)
                    SetUltimateM(.SectionForces(0).Ultimate(0), lineNo, sectionNo)
                    SetUltimateV(.SectionForces(0).Ultimate(0), lineNo, sectionNo)
                    SetSLSCrackWidth(.SectionForces(0).ServiceCrackWidth(0), lineNo, sectionNo)
                    SetSLSCrackControl(.SectionForces(0).ServiceCrackControl(0), lineNo, sectionNo)
                    SetFatiguePermanent(.SectionForces(0).FatiguePermanent(0), lineNo, sectionNo)
                    SetFatigueVariable(.SectionForces(0).FatigueVariable(0), lineNo, sectionNo)
                    SetFatigueCyclicBending(.SectionForces(0).FatigueCyclic(0), lineNo, sectionNo)
                    nodes.Add(newNode)
                End With
            Next
            ' The id at index lineNo is the one stored when Read gave that line this index. Ids
            ' and path lines stay matched only while desc and the path are changed together.
            createDataItems.Add(CreateResultNodeLine(clsLines.desc.ElementAt(lineNo), nodes.ToArray()))
        Next
        CreateData.Items = createDataItems.ToArray
        clsBrigadeReaderHelper.WriteInputObject(path, CreateData)
    End Sub

    ''' <summary>
    ''' Wraps one line's id and its ordered nodes into the item type that Write appends to the
    ''' output.
    ''' </summary>
    Private Function CreateResultNodeLine(id As String, nodeList As Node()) As InputResultNodeLine
        Dim result As New InputResultNodeLine
        result.Id = id
        result.Node = nodeList
        Return result
    End Function

    ''' <summary>
    ''' Builds a node whose single SectionForces entry has all eight force groups. Each group has
    ''' one element with Mmax, Mmin, Vmax and Vmin already created, so the Set methods can assign
    ''' fields without null checks.
    ''' </summary>
    Private Function InitializeNode(id As String) As Node
        Dim result As New Node
        result.NodeNumber = id
        ' ReDim x(0) gives a one-element array, so index 0 is the only valid slot in each group.
        ReDim result.SectionForces(0)
        result.SectionForces(0) = New NodeSectionForces
        result.Geometry = New NodeGeometry

        ReDim result.SectionForces(0).Ultimate(0)
        result.SectionForces(0).Ultimate(0) = New NodeSectionForcesUltimate
        result.SectionForces(0).Ultimate(0).Mmax = New Mmax
        result.SectionForces(0).Ultimate(0).Mmin = New Mmin
        result.SectionForces(0).Ultimate(0).Vmax = New Vmax
        result.SectionForces(0).Ultimate(0).Vmin = New Vmin

        ReDim result.SectionForces(0).ServiceCrackWidth(0)
        result.SectionForces(0).ServiceCrackWidth(0) = New NodeSectionForcesServiceCrackWidth
        result.SectionForces(0).ServiceCrackWidth(0).Mmax = New Mmax
        result.SectionForces(0).ServiceCrackWidth(0).Mmin = New Mmin
        result.SectionForces(0).ServiceCrackWidth(0).Vmax = New Vmax
        result.SectionForces(0).ServiceCrackWidth(0).Vmin = New Vmin

        ReDim result.SectionForces(0).ServiceCrackControl(0)
        result.SectionForces(0).ServiceCrackControl(0) = New NodeSectionForcesServiceCrackControl
        result.SectionForces(0).ServiceCrackControl(0).Mmax = New Mmax
        result.SectionForces(0).ServiceCrackControl(0).Mmin = New Mmin
        result.SectionForces(0).ServiceCrackControl(0).Vmax = New Vmax
        result.SectionForces(0).ServiceCrackControl(0).Vmin = New Vmin

        ReDim result.SectionForces(0).FatiguePermanent(0)
        result.SectionForces(0).FatiguePermanent(0) = New NodeSectionForcesFatiguePermanent
        result.SectionForces(0).FatiguePermanent(0).Mmax = New Mmax
        result.SectionForces(0).FatiguePermanent(0).Mmin = New Mmin
        result.SectionForces(0).FatiguePermanent(0).Vmax = New Vmax
        result.SectionForces(0).FatiguePermanent(0).Vmin = New Vmin

        ReDim result.SectionForces(0).FatigueVariable(0)
        result.SectionForces(0).FatigueVariable(0) = New NodeSectionForcesFatigueVariable
        result.SectionForces(0).FatigueVariable(0).Mmax = New Mmax
        result.SectionForces(0).FatigueVariable(0).Mmin = New Mmin
        result.SectionForces(0).FatigueVariable(0).Vmax = New Vmax
        result.SectionForces(0).FatigueVariable(0).Vmin = New Vmin

        ReDim result.SectionForces(0).FatigueCyclic(0)
        result.SectionForces(0).FatigueCyclic(0) = New NodeSectionForcesFatigueCyclic
        result.SectionForces(0).FatigueCyclic(0).Mmax = New Mmax
        result.SectionForces(0).FatigueCyclic(0).Mmin = New Mmin
        result.SectionForces(0).FatigueCyclic(0).Vmax = New Vmax
        result.SectionForces(0).FatigueCyclic(0).Vmin = New Vmin

        ReDim result.SectionForces(0).ClassA(0)
        result.SectionForces(0).ClassA(0) = New NodeSectionForcesClassA
        result.SectionForces(0).ClassA(0).Mmax = New Mmax
        result.SectionForces(0).ClassA(0).Mmin = New Mmin
        result.SectionForces(0).ClassA(0).Vmax = New Vmax
        result.SectionForces(0).ClassA(0).Vmin = New Vmin

        ReDim result.SectionForces(0).ClassB(0)
        result.SectionForces(0).ClassB(0) = New NodeSectionForcesClassB
        result.SectionForces(0).ClassB(0).Mmax = New Mmax
        result.SectionForces(0).ClassB(0).Mmin = New Mmin
        result.SectionForces(0).ClassB(0).Vmax = New Vmax
        result.SectionForces(0).ClassB(0).Vmin = New Vmin

        Return result
    End Function

    ''' <summary>
    ''' Uses the same rule as ExtractInputInfo: only an exact, case-sensitive "T" gives True. A
    ''' Nothing LineDirection compares as an empty string and gives False.
    ''' </summary>
    Private Sub SetLineDirectionTrans(info As InputInfo)
        With info
            With .ResultData
                Me.LineDirectionTrans = If(.LineDirection = "T", True, False)
            End With
        End With
    End Sub

    ''' <summary>
    ''' DataAccess fills the local variables by reference for the given line and section. The
    ''' coordinate choice mirrors the swap Read made in path.Add: when LineDirectionTrans is True,
    ''' the first coordinate becomes Tcoord. For example, Tcoord 2.5 and Lcoord 10 are stored as 2.5
    ''' then 10 and come back unchanged.
    ''' </summary>
    Private Sub SetGeometry(ByRef nodeGeometry As NodeGeometry, lineNo As Integer, sectionNo As Integer)
        Dim eTyp As String = ""
        With cyraDex.Construction.Geometry.path
            Dim coord1, coord2, coord3, height, width, value6 As Single
            Dim isSupport As Boolean
            'Get geometry data
            .DataAccess(lineNo, sectionNo, eTyp, coord1, coord2, coord3, height, width, value6, isSupport, "LOAD")
            With nodeGeometry
                ' Read accepts "Yes", "Y" or "J" as a support, but only "Yes" or "No" is written
                ' here.
                .Support = If(isSupport, "Yes", "No")
                .bw = width
                .bwSpecified = True
                .h = height
                .hSpecified = True
                ' The type is always written as 7, which SetTvarsnittTyp maps to eplatta, whatever
                ' section type the source file gave.
                .type = 7.0
                .typeSpecified = True
                .Tcoord = If(LineDirectionTrans, coord1, coord2)
                .TcoordSpecified = True
                .Lcoord = If(Not LineDirectionTrans, coord1, coord2)
                .LcoordSpecified = True
            End With
        End With
    End Sub

    ''' <summary>
    ''' One bending struct holds both extremes. Its max fields go to Mmax and its min fields to
    ''' Mmin, so the two extremes of one GetForce call always stay together.
    ''' </summary>
    Private Sub SetUltimateM(ByRef sectionForcesUltimate As NodeSectionForcesUltimate, lineNo As Integer, sectionNo As Integer)
        Dim value As New clsSectionForce_bas.structSectionForce_NMV
        value = cyraDex.Construction.ULSBending.Force.GetForce(lineNo, sectionNo)
        sectionForcesUltimate.Mmax.M = value.MEdmax
        sectionForcesUltimate.Mmax.MSpecified = True
        sectionForcesUltimate.Mmax.N = value.NEdmax
        sectionForcesUltimate.Mmax.NSpecified = True
        sectionForcesUltimate.Mmax.V = value.VEdmax
        sectionForcesUltimate.Mmax.VSpecified = True

        sectionForcesUltimate.Mmin.N = value.NEdmin
        sectionForcesUltimate.Mmin.NSpecified = True
        sectionForcesUltimate.Mmin.M = value.MEdmin
        sectionForcesUltimate.Mmin.MSpecified = True
        sectionForcesUltimate.Mmin.V = value.VEdmin
        sectionForcesUltimate.Mmin.VSpecified = True
    End Sub

    ''' <summary>
    ''' The shear struct carries a single set of values, including Vp. Only Vmax is filled, and Vmin
    ''' keeps the empty object that InitializeNode created.
    ''' </summary>
    Private Sub SetUltimateV(ByRef sectionForcesUltimate As NodeSectionForcesUltimate, lineNo As Integer, sectionNo As Integer)
        Dim value As New clsSectionShearForce_bas.structSectionShearForce
        value = cyraDex.Construction.ULSShear.Force.GetForce(lineNo, sectionNo)
        sectionForcesUltimate.Vmax.N = value.NEd
        sectionForcesUltimate.Vmax.NSpecified = True
        sectionForcesUltimate.Vmax.M = value.MEd
        sectionForcesUltimate.Vmax.MSpecified = True
        sectionForcesUltimate.Vmax.V = value.VEd
        sectionForcesUltimate.Vmax.VSpecified = True
        sectionForcesUltimate.Vmax.Vp = value.VpEd
        sectionForcesUltimate.Vmax.VpSpecified = True
    End Sub

    ''' <summary>
    ''' Follows the same max/min split as SetUltimateM, using the SLS crack-width forces that Read
    ''' requires for every node.
    ''' </summary>
    Private Sub SetSLSCrackWidth(ByRef sectionForcesServiceCrackWidth As NodeSectionForcesServiceCrackWidth, lineNo As Integer, sectionNo As Integer)
        Dim value As New clsSectionForce_bas.structSectionForce_NMV
        value = cyraDex.Construction.SLSCrackWidth.Force.GetForce(lineNo, sectionNo)
        sectionForcesServiceCrackWidth.Mmax.M = value.MEdmax
        sectionForcesServiceCrackWidth.Mmax.MSpecified = True
        sectionForcesServiceCrackWidth.Mmax.N = value.NEdmax
        sectionForcesServiceCrackWidth.Mmax.NSpecified = True
        sectionForcesServiceCrackWidth.Mmax.V = value.VEdmax
        sectionForcesServiceCrackWidth.Mmax.VSpecified = True

        sectionForcesServiceCrackWidth.Mmin.N = value.NEdmin
        sectionForcesServiceCrackWidth.Mmin.NSpecified = True
        sectionForcesServiceCrackWidth.Mmin.M = value.MEdmin
        sectionForcesServiceCrackWidth.Mmin.MSpecified = True
        sectionForcesServiceCrackWidth.Mmin.V = value.VEdmin
        sectionForcesServiceCrackWidth.Mmin.VSpecified = True
    End Sub

    ''' <summary>
    ''' Crack-control forces are optional in Read but are always written here, whatever GetForce
    ''' returns for sections that had none.
    ''' </summary>
    Private Sub SetSLSCrackControl(ByRef SectionForcesServiceCrackControl As NodeSectionForcesServiceCrackControl, lineNo As Integer, sectionNo As Integer)
        Dim value As New clsSectionForce_bas.structSectionForce_NMV
        value = cyraDex.Construction.SLSCrackControl.Force.GetForce(lineNo, sectionNo)
        SectionForcesServiceCrackControl.Mmax.M = value.MEdmax
        SectionForcesServiceCrackControl.Mmax.MSpecified = True
        SectionForcesServiceCrackControl.Mmax.N = value.NEdmax
        SectionForcesServiceCrackControl.Mmax.NSpecified = True
        SectionForcesServiceCrackControl.Mmax.V = value.VEdmax
        SectionForcesServiceCrackControl.Mmax.VSpecified = True

        SectionForcesServiceCrackControl.Mmin.N = value.NEdmin
        SectionForcesServiceCrackControl.Mmin.NSpecified = True
        SectionForcesServiceCrackControl.Mmin.M = value.MEdmin
        SectionForcesServiceCrackControl.Mmin.MSpecified = True
        SectionForcesServiceCrackControl.Mmin.V = value.VEdmin
        SectionForcesServiceCrackControl.Mmin.VSpecified = True
    End Sub

    ''' <summary>
    ''' Bending and shear use the same struct type. The bending values go to Mmax/Mmin and the shear
    ''' values to Vmax/Vmin, which is the reverse of how Read split them into PermBending and
    ''' PermShear.
    ''' </summary>
    Private Sub SetFatiguePermanent(ByRef sectionForcesFatiguePermanent As NodeSectionForcesFatiguePermanent, lineNo As Integer, sectionNo As Integer)
        Dim value As New clsSectionForce_bas.structSectionForce_NMV
        value = cyraDex.Construction.Fatigue.PermBending.GetForce(lineNo, sectionNo)
        sectionForcesFatiguePermanent.Mmax.M = value.MEdmax
        sectionForcesFatiguePermanent.Mmax.MSpecified = True
        sectionForcesFatiguePermanent.Mmax.N = value.NEdmax
        sectionForcesFatiguePermanent.Mmax.NSpecified = True
        sectionForcesFatiguePermanent.Mmax.V = value.VEdmax
        sectionForcesFatiguePermanent.Mmax.VSpecified = True

        sectionForcesFatiguePermanent.Mmin.N = value.NEdmin
        sectionForcesFatiguePermanent.Mmin.NSpecified = True
        sectionForcesFatiguePermanent.Mmin.M = value.MEdmin
        sectionForcesFatiguePermanent.Mmin.MSpecified = True
        sectionForcesFatiguePermanent.Mmin.V = value.VEdmin
        sectionForcesFatiguePermanent.Mmin.VSpecified = True

        value = cyraDex.Construction.Fatigue.PermShear.GetForce(lineNo, sectionNo)
        sectionForcesFatiguePermanent.Vmax.M = value.MEdmax
        sectionForcesFatiguePermanent.Vmax.MSpecified = True
        sectionForcesFatiguePermanent.Vmax.N = value.NEdmax
        sectionForcesFatiguePermanent.Vmax.NSpecified = True
        sectionForcesFatiguePermanent.Vmax.V = value.VEdmax
        sectionForcesFatiguePermanent.Vmax.VSpecified = True

        sectionForcesFatiguePermanent.Vmin.N = value.NEdmin
        sectionForcesFatiguePermanent.Vmin.NSpecified = True
        sectionForcesFatiguePermanent.Vmin.M = value.MEdmin
        sectionForcesFatiguePermanent.Vmin.MSpecified = True
        sectionForcesFatiguePermanent.Vmin.V = value.VEdmin
        sectionForcesFatiguePermanent.Vmin.VSpecified = True
    End Sub

    ''' <summary>
    ''' Same split as SetFatiguePermanent, using the variable-fatigue bending and shear collections.
    ''' </summary>
    Private Sub SetFatigueVariable(ByRef sectionForcesFatigueVariable As NodeSectionForcesFatigueVariable, lineNo As Integer, sectionNo As Integer)
        Dim value As New clsSectionForce_bas.structSectionForce_NMV
        value = cyraDex.Construction.Fatigue.VarBending.GetForce(lineNo, sectionNo)
        sectionForcesFatigueVariable.Mmax.M = value.MEdmax
        sectionForcesFatigueVariable.Mmax.MSpecified = True
        sectionForcesFatigueVariable.Mmax.N = value.NEdmax
        sectionForcesFatigueVariable.Mmax.NSpecified = True
        sectionForcesFatigueVariable.Mmax.V = value.VEdmax
        sectionForcesFatigueVariable.Mmax.VSpecified = True

        sectionForcesFatigueVariable.Mmin.N = value.NEdmin
        sectionForcesFatigueVariable.Mmin.NSpecified = True
        sectionForcesFatigueVariable.Mmin.M = value.MEdmin
        sectionForcesFatigueVariable.Mmin.MSpecified = True
        sectionForcesFatigueVariable.Mmin.V = value.VEdmin
        sectionForcesFatigueVariable.Mmin.VSpecified = True

        value = cyraDex.Construction.Fatigue.VarShear.GetForce(lineNo, sectionNo)
        sectionForcesFatigueVariable.Vmax.M = value.MEdmax
        sectionForcesFatigueVariable.Vmax.MSpecified = True
        sectionForcesFatigueVariable.Vmax.N = value.NEdmax
        sectionForcesFatigueVariable.Vmax.NSpecified = True
        sectionForcesFatigueVariable.Vmax.V = value.VEdmax
        sectionForcesFatigueVariable.Vmax.VSpecified = True

        sectionForcesFatigueVariable.Vmin.N = value.NEdmin
        sectionForcesFatigueVariable.Vmin.NSpecified = True
        sectionForcesFatigueVariable.Vmin.M = value.MEdmin
        sectionForcesFatigueVariable.Vmin.MSpecified = True
        sectionForcesFatigueVariable.Vmin.V = value.VEdmin
        sectionForcesFatigueVariable.Vmin.VSpecified = True
    End Sub

    ''' <summary>
    ''' Same split as SetFatiguePermanent, using the cyclic-fatigue bending and shear collections.
    ''' </summary>
    Private Sub SetFatigueCyclicBending(ByRef sectionForcesFatigueCyclic As NodeSectionForcesFatigueCyclic, lineNo As Integer, sectionNo As Integer)
        Dim value As New clsSectionForce_bas.structSectionForce_NMV
        value = cyraDex.Construction.Fatigue.CyclicBending.GetForce(lineNo, sectionNo)
        sectionForcesFatigueCyclic.Mmax.M = value.MEdmax
        sectionForcesFatigueCyclic.Mmax.MSpecified = True
        sectionForcesFatigueCyclic.Mmax.N = value.NEdmax
        sectionForcesFatigueCyclic.Mmax.NSpecified = True
        sectionForcesFatigueCyclic.Mmax.V = value.VEdmax
        sectionForcesFatigueCyclic.Mmax.VSpecified = True

        sectionForcesFatigueCyclic.Mmin.N = value.NEdmin
        sectionForcesFatigueCyclic.Mmin.NSpecified = True
        sectionForcesFatigueCyclic.Mmin.M = value.MEdmin
        sectionForcesFatigueCyclic.Mmin.MSpecified = True
        sectionForcesFatigueCyclic.Mmin.V = value.VEdmin
        sectionForcesFatigueCyclic.Mmin.VSpecified = True

        value = cyraDex.Construction.Fatigue.CyclicShear.GetForce(lineNo, sectionNo)
        sectionForcesFatigueCyclic.Vmax.M = value.MEdmax
        sectionForcesFatigueCyclic.Vmax.MSpecified = True
        sectionForcesFatigueCyclic.Vmax.N = value.NEdmax
        sectionForcesFatigueCyclic.Vmax.NSpecified = True
        sectionForcesFatigueCyclic.Vmax.V = value.VEdmax
        sectionForcesFatigueCyclic.Vmax.VSpecified = True

        sectionForcesFatigueCyclic.Vmin.N = value.NEdmin
        sectionForcesFatigueCyclic.Vmin.NSpecified = True
        sectionForcesFatigueCyclic.Vmin.M = value.MEdmin
        sectionForcesFatigueCyclic.Vmin.MSpecified = True
        sectionForcesFatigueCyclic.Vmin.V = value.VEdmin
        sectionForcesFatigueCyclic.Vmin.VSpecified = True
    End Sub

    ''' <summary>
    ''' Copies the project id, Line1 and name into cyraDex.Info and sets LineDirectionTrans. This
    ''' only affects result node lines that come later in the file.
    ''' </summary>
    Private Sub ExtractInputInfo(element As Object)
        If element.GetType Is GetType(InputInfo) Then
            With CType(element, InputInfo)
                With .ProjectData
                    cyraDex.Info.BerId = .Id
                    cyraDex.Info.Position = .Line1
                    cyraDex.Info.Projekt = .Name
                End With
                With .ResultData
                    LineDirectionTrans = (.LineDirection = "T")
                End With
            End With
        End If
    End Sub

    ''' <summary>
    ''' Stores each node's coordinates keyed by its integer label. ExtraxtElementData later uses
    ''' these coordinates to compute corner-node directions.
    ''' </summary>
    Private Sub ExtractInputNodes(Geometry As clsGeometry, element As Object)
        If element.GetType Is GetType(InputNodes) Then
            With CType(element, InputNodes)
                For Each node As Node In .Node
                    Dim bridgeNode As New structNodeCoord
                    With node
                        ' CInt converts the label text to a number, so a label that is not numeric
                        ' throws here and stops Read.
                        bridgeNode.Label = CInt(.Label)
                        bridgeNode.XCoord = .Xcoord
                        bridgeNode.YCoord = .Ycoord
                        bridgeNode.ZCoord = .Zcoord
                    End With
                    Geometry.Shapes.NodeRepresentations.Add(bridgeNode.Label, bridgeNode)
                Next
            End With
        End If
    End Sub

    ''' <summary>
    ''' NoOfLines and NoOfSections are passed ByRef. When Read passes its properties, their values
    ''' are copied back after the call. The method returns False only when a node has no SLS
    ''' crack-width forces, and shows a message first.
    ''' </summary>
    Private Function ExtractResultNodeLineData(ByRef element As Object, ByRef NoOfLines As Integer, ByRef NoOfSections As Integer) As Boolean
        If element.GetType Is GetType(InputResultNodeLine) Then
            With CType(element, InputResultNodeLine)
                Dim sectionNo As Integer = 0
                ' desc.Count before the Add is the new line's zero-based index, which matches the
                ' count of lines already read.
                Dim lineNo As Integer = clsLines.desc.Count
                'New element added to collection of lines
                clsLines.desc.Add(.Id)
                For Each node As Node In .Node
                    ' Only crack-width forces are required. Crack control and the three fatigue
                    ' groups are skipped when absent, and the Ultimate group is used without a
                    ' check.
                    If IsNothing(node.SectionForces(0).ServiceCrackWidth) Then
                        MsgBox("No Sectionforces for SLS Crackwidth defined", MsgBoxStyle.Critical, "ReadBrigade File")
                        Return False
                    End If
                    With node.Geometry
                        ' The match is case-sensitive, so "yes" or "y" counts as no support.
                        Dim LSupport As Boolean = CBool(.Support = "Yes" Or .Support = "Y" Or .Support = "J")
                        Dim bw As Single = 1.0
                        Dim h As Single = 1.0
                        ' A height replaces the default 1.0 only if it is specified and above
                        ' 0.15. For example, h 0.15 stays 1.0, while h 0.2 becomes 0.2.
                        If .hSpecified = True And .h > 0.15 Then
                            h = CSng(.h)
                        End If
                        ' Width has no lower limit, so any specified bw is used, including zero.
                        If .bwSpecified = True Then
                            bw = CSng(.bw)
                        End If
                        ' bSetTvarsnitt is set True by each Read and False here. Section
                        ' type, h and bw therefore come from the first node of each file read.
                        ' Later nodes leave them unchanged.
                        If bSetTvarsnitt Then
                            If .typeSpecified = True Then
                                ' An unspecified type falls back to 7, which is the same type
                                ' SetGeometry writes out.
                                SetTvarsnittTyp(CInt(.type))
                            Else
                                SetTvarsnittTyp(7)
                            End If
                            cyraDex.Construction.Tvarsnitt.h.num = h
                            cyraDex.Construction.Tvarsnitt.bw.num = bw
                            bSetTvarsnitt = False
                        End If

                        ' The coordinate order is swapped by direction. With LineDirectionTrans
                        ' True and Tcoord 2.5, Lcoord 10, the path gets 2.5 then 10; with False it
                        ' gets 10 then 2.5.
                        If LineDirectionTrans Then
                            cyraDex.Construction.Geometry.path.Add(lineNo, sectionNo, node.NodeNumber, CSng(.Tcoord), CSng(.Lcoord), h, bw, LSupport)
                        Else
                            cyraDex.Construction.Geometry.path.Add(lineNo, sectionNo, node.NodeNumber, CSng(.Lcoord), CSng(.Tcoord), h, bw, LSupport)
                        End If
                    End With
                    ' set uls moment/normal force
                    Dim listItems As New List(Of clsSectionForce_bas.structSectionForce_NMV)
                    listItems.Clear()
                    ' Every Ultimate entry of the node is added to the list, so AddMax gets all of
                    ' them at once for this line and section.
                    For Each value As NodeSectionForcesUltimate In node.SectionForces(0).Ultimate.ToList
                        clsBrigadeReaderHelper.CreateStruct(value.Mmax, value.Mmin, listItems)
                    Next
                    cyraDex.Construction.ULSBending.Force.AddMax(lineNo, sectionNo, listItems)

                    ' set uls shear force
                    Dim listVItems As New List(Of clsSectionShearForce_bas.structSectionForce_NMVV)
                    For Each value As NodeSectionForcesUltimate In node.SectionForces(0).Ultimate.ToList
                        clsBrigadeReaderHelper.CreateStruct_V(value.Vmax, value.Vmin, listVItems)
                    Next
                    cyraDex.Construction.ULSShear.Force.AddMax(lineNo, sectionNo, listVItems)

                    ' set sls-crackwidth moment/normal force
                    listItems.Clear()
                    For Each value As NodeSectionForcesServiceCrackWidth In node.SectionForces(0).ServiceCrackWidth.ToList
                        clsBrigadeReaderHelper.CreateStruct(value.Mmax, value.Mmin, listItems)
                    Next
                    cyraDex.Construction.SLSCrackWidth.Force.AddMax(lineNo, sectionNo, listItems)

                    ' set sls-crackcontrol moment/normal force
                    If Not IsNothing(node.SectionForces(0).ServiceCrackControl) Then
                        listItems.Clear()
                        For Each value As NodeSectionForcesServiceCrackControl In node.SectionForces(0).ServiceCrackControl.ToList
                            clsBrigadeReaderHelper.CreateStruct(value.Mmax, value.Mmin, listItems)
                        Next
                        cyraDex.Construction.SLSCrackControl.Force.AddMax(lineNo, sectionNo, listItems)
                    End If

                    ' set fatigue-permanent moment/normal force
                    If Not IsNothing(node.SectionForces(0).FatiguePermanent) Then
                        listItems.Clear()
                        For Each value As NodeSectionForcesFatiguePermanent In node.SectionForces(0).FatiguePermanent.ToList
                            clsBrigadeReaderHelper.CreateStruct(value.Mmax, value.Mmin, listItems)
                        Next
                        cyraDex.Construction.Fatigue.PermBending.AddMax(lineNo, sectionNo, listItems)
                        ' set fatigue-permanent shear force
                        listItems.Clear()
                        For Each value As NodeSectionForcesFatiguePermanent In node.SectionForces(0).FatiguePermanent.ToList
                            clsBrigadeReaderHelper.CreateStruct(value.Vmax, value.Vmin, listItems)
                        Next
                        cyraDex.Construction.Fatigue.PermShear.AddMax(lineNo, sectionNo, listItems)
                    End If
                    ' set fatigue-variable moment/normal force
                    If Not IsNothing(node.SectionForces(0).FatigueVariable) Then
                        listItems.Clear()
                        For Each value As NodeSectionForcesFatigueVariable In node.SectionForces(0).FatigueVariable.ToList
                            clsBrigadeReaderHelper.CreateStruct(value.Mmax, value.Mmin, listItems)
                        Next
                        cyraDex.Construction.Fatigue.VarBending.AddMax(lineNo, sectionNo, listItems)
                        ' set fatigue-variable shear force
                        listItems.Clear()
                        For Each value As NodeSectionForcesFatigueVariable In node.SectionForces(0).FatigueVariable.ToList
                            clsBrigadeReaderHelper.CreateStruct(value.Vmax, value.Vmin, listItems)
                        Next
                        cyraDex.Construction.Fatigue.VarShear.AddMax(lineNo, sectionNo, listItems)
                    End If

                    ' set fatigue-cyclic moment/normal force
                    If Not IsNothing(node.SectionForces(0).FatigueCyclic) Then
                        listItems.Clear()
                        For Each value As NodeSectionForcesFatigueCyclic In node.SectionForces(0).FatigueCyclic.ToList
                            clsBrigadeReaderHelper.CreateStruct(value.Mmax, value.Mmin, listItems)
                        Next
                        cyraDex.Construction.Fatigue.CyclicBending.AddMax(lineNo, sectionNo, listItems)
                        ' set fatigue-cyclic shear force
                        listItems.Clear()
                        For Each value As NodeSectionForcesFatigueCyclic In node.SectionForces(0).FatigueCyclic.ToList
                            clsBrigadeReaderHelper.CreateStruct(value.Vmax, value.Vmin, listItems)
                        Next
                        cyraDex.Construction.Fatigue.CyclicShear.AddMax(lineNo, sectionNo, listItems)
                    End If
                    ' Sections are numbered in the order the nodes appear in the file, starting at
                    ' 0 for each line.
                    sectionNo += 1
                Next
                ' With n nodes, sectionNo ends at n. For example, the third result line has lineNo
                ' 2 and gives NoOfLines 3.
                NoOfSections = sectionNo
                lineNo += 1
                NoOfLines = lineNo
                debugInfo.AppendFormat("Elapsed time after {0} row: {1}{2}", lineNo.ToString, timer.ElapsedMilliseconds.ToString, Environment.NewLine)
            End With
        End If
        Return True
    End Function

    ''' <summary>
    ''' Only element types SR4 and S4R are coupled, but elementNo counts every element. It therefore
    ''' stays a valid index into .Element for the corner-node step below.
    ''' </summary>
    Private Sub ExtraxtElementData(element As Object, ByRef Geometry As clsGeometry)
        If element.GetType Is GetType(InputElements) Then
            With CType(element, InputElements)
                Dim elementNo As Integer = 0
                For Each elem As synolor.Element In .Element
                    If elem.Type = "SR4" Or elem.Type = "S4R" Then
                        AddNodesElement(elem.Label, elem.Node1, elementNo, Geometry)
                        AddNodesElement(elem.Label, elem.Node2, elementNo, Geometry)
                        AddNodesElement(elem.Label, elem.Node3, elementNo, Geometry)
                        AddNodesElement(elem.Label, elem.Node4, elementNo, Geometry)
                    End If
                    ' Incremented for skipped types too; without this, Element1ref would point at
                    ' the wrong element.
                    elementNo += 1
                Next
                ' add cornerNodes
                For Each value In Geometry.NodeCoupling
                    If value.Value.TimesReferencedInElement = 1 Then
                        Dim nodeDirection As New StructNodeDirection
                        ' The direction is computed from the single element that uses the node and
                        ' the coordinates that ExtractInputNodes stored earlier in this Read.
                        clsBrigadeReaderHelper.CalculateDirectionData(.Element(value.Value.Element1ref), Geometry.Shapes.NodeRepresentations, nodeDirection)
                        nodeDirection.Element = value.Value.Element1
                        Geometry.CornerNodes.Add(value.Key, nodeDirection)
                    End If
                Next

            End With
        End If
    End Sub

    ''' <summary>
    ''' Counts how many elements use each node. The first use records Element1 and its index; later
    ''' uses raise the count. Element2 is set on the second and third use, so a node shared by three
    ''' or more elements ends with Element2 set to the third one.
    ''' </summary>
    Private Sub AddNodesElement(element As String, node As String, elementref As Integer, ByRef Geometry As clsGeometry)
        ' connect nodes and edge-elements for all elements
        If Geometry.NodeCoupling.ContainsKey(node) Then
            Dim value As structNodeCoupling = Geometry.NodeCoupling.Item(node)
            If value.TimesReferencedInElement > 2 Then
                value.TimesReferencedInElement += 1
            Else
                value.TimesReferencedInElement += 1
                value.Element2 = element
            End If
            ' The changed entry is written back. This is needed when structNodeCoupling is a value
            ' type, because Item would then return a copy.
            Geometry.NodeCoupling.Item(node) = value
        Else
            ' entry missing so added it to the list => one time used node
            Dim value As structNodeCoupling
            With value
                .Element1 = element
                .Element2 = Nothing
                .Element1ref = elementref
                .TimesReferencedInElement = 1
            End With
            Geometry.NodeCoupling.Add(node, value)
        End If
    End Sub

    ''' <summary>
    ''' Maps codes 1 to 9 to section types. Any other value, including 0 or a negative number, gives
    ''' eRegtangulart, the same as code 1.
    ''' </summary>
    Private Sub SetTvarsnittTyp(Typ As Integer)
        Select Case Typ
            Case 1
                cyraDex.Construction.Tvarsnitt.Typ = enumTvarSnittsTyper.eRegtangulart
            Case 2
                cyraDex.Construction.Tvarsnitt.Typ = enumTvarSnittsTyper.eT_tvarsnitt
            Case 3
                cyraDex.Construction.Tvarsnitt.Typ = enumTvarSnittsTyper.eKant_balk
            Case 4
                cyraDex.Construction.Tvarsnitt.Typ = enumTvarSnittsTyper.esoff_balk
            Case 5
                cyraDex.Construction.Tvarsnitt.Typ = enumTvarSnittsTyper.e8_kantigt
            Case 6
                cyraDex.Construction.Tvarsnitt.Typ = enumTvarSnittsTyper.eI_tvarsnitt
            Case 7
                cyraDex.Construction.Tvarsnitt.Typ = enumTvarSnittsTyper.eplatta
            Case 8
                cyraDex.Construction.Tvarsnitt.Typ = enumTvarSnittsTyper.eTragBalk
            Case 9
                cyraDex.Construction.Tvarsnitt.Typ = enumTvarSnittsTyper.ePlattbalk
            Case Else
                cyraDex.Construction.Tvarsnitt.Typ = enumTvarSnittsTyper.eRegtangulart
        End Select
    End Sub

    Dim bSetTvarsnitt As Boolean = True
End Class
