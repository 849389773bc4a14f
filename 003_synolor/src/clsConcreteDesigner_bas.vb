''' <summary>
''' Abstract base for a concrete section designer: it holds the input groups (concrete, rebar,
''' exposure, parameters, section) and the result calculators (ULS bending and shear, SLS crack
''' control and width, fatigue, classification), and loads member geometry and line data from a
''' result file. GetIndataParam runs ReadResultFile first, so the geometry, line list and
''' reinforcement list exist before the input groups and force reduction are read, and then calls
''' CheckModifierad(True). SetCommonCalcParameters pushes material and parameter values into the
''' rebar objects and the ULS/SLS section data before a derived calc runs. The remaining members
''' serve drawing, tooltips, reinforcement envelopes and saving the result file.
''' </summary>
Public MustInherit Class clsConcreteDesigner_bas
    Public ULSBending As clsULSBending
    Public ULSShear As clsULSShear
    Public ShearBuffer As New clsShearBuffer
    Public Fatigue As New clsFatigue
    Public SLSCrackControl As clsSLSCrackControl
    Public SLSCrackWidth As clsSLSCrackWidth
    Public Classification As New clsClassification

    Public ULSBending_Ref As clsULSBending
    Public ULSShear_Ref As clsULSShear
    Public ShearBuffer_Ref As New clsShearBuffer

    Public ForceReduction As New clsForceReduction

    Public ReadBrigadeFile As New clsBrigadeReader
    Public Tvarsnitt As clsSection
    Public Geometry As New clsGeometry

    Public Parametrar As New clsParam
    Public Graphics As New clsGraphics
    Public Language As New clsLanguage
    Public ActualSection As New clsSection
    Public DrawReinforcement As New clsDrawReinforcement

    Public DimConcreteULS As New clsSectionConcreteULS
    Public DimConcreteSLS As New clsSectionConcreteSLS

    Public BetongMaterial As New clsConcreteMaterial  'indata

    Public AntalJarnPerLager As New clsRebarArrange  'indata
    Public iSnitt As Integer

    Public OkMiljo As New clsSS137010 'indata
    Public UkMiljo As New clsSS137010
    Public ArmeringsSkiss As New clsArmeringsSkiss

    Public SectionPath As String = Nothing 'varsnitt can be selected
    Public ListOfReinforcement As New List(Of clsReinforcment)
    Public CurrentReinforcment As clsReinforcment
    Public CurrentReinforcmentid As Integer = -1

    Protected Alllines As List(Of Integer)
    Public Reportstd As New clsReport
    Public omKrafteriArmeringsriktn As New clsCheckJN     'indata
    Public AsTop As New clsRebar        'indata
    Public AsBottom As New clsRebar     'indata
    Public Stirrup As New clsStirrup    'indata

    Public bSaveBrigadeFile As Boolean = False
    Protected m_bReCalcULSandSLSReinforcement As Boolean = True
    Protected m_bValid As Boolean = False

    Protected debugInfo As New System.Text.StringBuilder()
    Protected timer As New System.Diagnostics.Stopwatch()

    Protected mToolTipMsg As String

    ''' <summary>
    ''' Derived designers do the actual calculation here; bForceCalc lets a caller ask for a
    ''' recalculation even when no input has changed.
    ''' </summary>
    Protected MustOverride Function calc(Optional bForceCalc As Boolean = False) As Boolean

    Public Sub New(ByVal eULSPathType As enumPathType)

        With DimConcreteULS
            .Concrete = BetongMaterial.Betong
            .Section = Tvarsnitt
            .AsTop = AsTop
            .AsBottom = AsBottom
            .Stirrup = Stirrup
        End With

        With DimConcreteSLS
            .Concrete = BetongMaterial.Betong
            .Section = Tvarsnitt
            .AsTop = AsTop
            .AsBottom = AsBottom
        End With
        ' The ULS calculators use the path type given by the caller, while both SLS calculators
        ' are always built for the eSLSCrackWidth path.
        ULSBending = New clsULSBending(eULSPathType, DimConcreteULS)
        ULSShear = New clsULSShear(eULSPathType, DimConcreteULS)
        SLSCrackControl = New clsSLSCrackControl(enumPathType.eSLSCrackWidth, DimConcreteSLS)
        SLSCrackWidth = New clsSLSCrackWidth(enumPathType.eSLSCrackWidth, DimConcreteSLS)

        ' From here on the section is the one owned by the geometry path, so section data read
        ' through Geometry.path is what the designer works on; SetCommonCalcParameters assigns it
        ' to the ULS and SLS section data again.
        Tvarsnitt = Geometry.path.Section  'reference!!!

        omKrafteriArmeringsriktn.Value = True

        ' Only English has a start-up hint; in Swedish the tooltip starts empty.
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            mToolTipMsg = "Use the button read section forces"
        Else
            mToolTipMsg = ""
        End If
    End Sub
    ''' <summary>
    ''' Typ is saved before the section switches language and written back afterwards, so the chosen
    ''' section type is kept across the switch.
    ''' </summary>
    Public Sub SetLanguage()
        Dim Typ As enumTvarSnittsTyper = Tvarsnitt.Typ
        Tvarsnitt.SetLanguage()
        Tvarsnitt.Typ = Typ
        clsDesignsituation.SetLanguage()
    End Sub
    Public Sub Initiera()

        OkMiljo.Kant = enumKant.eok
        UkMiljo.Kant = enumKant.euk
    End Sub
    ''' <summary>
    ''' Each rebar layer gets the section height, its own bar diameter and cover, the stirrup
    ''' diameter and Dmax, plus fctd and islbrqd from the concrete; ids 1, 2 and 3 tell top, bottom
    ''' and stirrup apart.
    ''' </summary>
    Public Sub SetCommonCalcParameters()
        clsSecType.Type = Tvarsnitt.Typ
        With BetongMaterial
            AsTop.Init(enumSectionSide.eTop, Tvarsnitt.h.num, .ArmeringOk.diam.num, .CmOk.num, .ArmeringByg.diam.num, .Dmax.num)
            AsTop.Desc = .ArmeringOk.Lista.text
            AsTop.id = 1
            AsTop.fctd = .Betong.fctd
            AsTop.islbrqd = .islbrqd.Value

            AsBottom.Init(enumSectionSide.eBottom, Tvarsnitt.h.num, .ArmeringUk.diam.num, .CmUk.num, .ArmeringByg.diam.num, .Dmax.num)
            AsBottom.Desc = .ArmeringUk.Lista.text
            AsBottom.id = 2
            AsBottom.fctd = .Betong.fctd
            AsBottom.islbrqd = .islbrqd.Value

            Stirrup.Init(.ArmeringByg.diam.num)
            Stirrup.Desc = .ArmeringByg.Lista.text
            Stirrup.id = 3
            Stirrup.Alpha = Parametrar.BetaBygel.num
            Stirrup.SkarPerBygel = Parametrar.SkarPerBygel.num
            Stirrup.TetaDeg = Parametrar.TetaDeg

            'reinforcement angle
        End With
        ' Both ULS and SLS data point at the same Tvarsnitt, so GenSection runs on that one
        ' section twice, once per block.
        With DimConcreteULS
            .Section = Tvarsnitt
            .Section.GenSection()

        End With
        ' eAl is set through the class name, so it applies to every clsSectionConcreteULS rather
        ' than only DimConcreteULS.
        clsSectionConcreteULS.eAl = BetongMaterial.eAl
        With DimConcreteSLS
            .Section = Tvarsnitt
            .Section.GenSection()
            .kt = Parametrar.kt.num
            .fiEff = Parametrar.FIeff.num
            .wkmaxtop = Parametrar.wkmaxOk.num
            .wkmaxbottom = Parametrar.wkmaxUk.num
            .Zetatop = Parametrar.ZetaOk.num
            .Zetabottom = Parametrar.ZetaUk.num
        End With

    End Sub
    Property Valid() As Boolean
        Get
            Return m_bValid
        End Get
        Set(ByVal Value As Boolean)
            m_bValid = Value
        End Set
    End Property

    ''' <summary>Writes every input group into cyraDex.InputParam before the input file is saved.</summary>
    Public Sub SetIndataParam()
        ' The base CheckModifierad does nothing and returns False, so in this class the call has
        ' no effect.
        CheckModifierad(True)
    End Sub
    Public Sub Report()
        ' Needs CurrentReinforcment, which is set only by ReadResultFile or by GetIndataParamStd
        ' when stored reinforcement exists.
        Reportstd.UtResConDes(CurrentReinforcment.Lines, CurrentReinforcment.NoOfSections, BetongMaterial, DimConcreteULS, DimConcreteSLS)
    End Sub
    Protected Overridable Sub GetIndataParamStd()

        ' Reads each input group from cyraDex.InputParam in a fixed order; the section is read
        ' after the material and parameters.
        BetongMaterial.GetIndataParam()
        AntalJarnPerLager.GetIndataParam()
        OkMiljo.GetIndataParam()
        UkMiljo.GetIndataParam()
        Parametrar.GetIndataParam()
        Tvarsnitt.GetIndataParam()
        SLSCrackWidth.GetIndataParam()
        SLSCrackControl.GetIndataParam()
        Classification.GetIndataParam()

        ' The reinforcement list is rebuilt only when a stored count is above zero; with no stored
        ' count the single entry made by ReadResultFile stays. Items get indices 0 to count-1 and
        ' the first becomes current.
        If cyraDex.InputParam.GetIndataParamInteger(enumInPar.ecdb_Reinforcement_count, 0, 0) > 0 Then
            Me.ListOfReinforcement.Clear()
            For i As Integer = 0 To cyraDex.InputParam.GetIndataParamInteger(enumInPar.ecdb_Reinforcement_count, 0, 0) - 1
                Dim item As New clsReinforcment(i, DimConcreteULS)
                item.GetIndataParam()
                ListOfReinforcement.Add(item)
            Next
            CurrentReinforcment = ListOfReinforcement(0)
        End If
    End Sub
    Public Overridable Function CheckModifierad(Optional bForceCalc As Boolean = False) As Boolean
        Return False

    End Function
    Public Overridable Function ForceReductionCheck() As Boolean
        If Not ForceReduction.Valid Then
            If clsLines.Count = 1 Then
                ForceReduction.CreateList(0, Geometry.path.Count(0))
                ForceReduction.Update()
                Return True
            End If
        ElseIf Geometry.path.ModifieradSupport() Then
            ForceReduction.CreateList(0, Geometry.path.Count(0))
            ForceReduction.Update()
            Return True
        ElseIf ForceReduction.Modifierad_SetIndataParam() Then
            ' First refreshes the entries for the current line and its path count, then runs the
            ' general update.
            ForceReduction.Update(CurrentReinforcment.Lines.current(), Geometry.path.Count(CurrentReinforcment.Lines.current()))
            ForceReduction.Update()
            Return True
        Else
            Return False
        End If
        Return False
    End Function
    Public Overridable Sub GetIndataParam(Optional ByVal szFilePath As String = Nothing)

        ' The result file must be read first: it fills Geometry, clsLines.Count and the
        ' reinforcement list that the input groups read next depend on.
        ReadResultFile(szFilePath)

        GetIndataParamStd()
        ForceReduction.GetIndataParam()

        CheckModifierad(True)

    End Sub
    Public Overridable Sub GetResultFile(Optional ByVal szFilePath As String = Nothing)

        ' Reloads only the result file and keeps the current input groups, then forces the
        ' modification check.
        ReadResultFile(szFilePath)

        CheckModifierad(True)

    End Sub
    ''' <summary>
    ''' Returns False and changes no state when the file does not exist. The Stopwatch is started
    ''' without a reset, so the timings written to debugInfo add up across calls.
    ''' </summary>
    Protected Function ReadResultFile(ByVal szFilePath As String) As Boolean
        Dim ilines As Integer
        timer.Start()
        debugInfo.AppendFormat("Start: {0} {1}", timer.ElapsedMilliseconds.ToString(), Environment.NewLine)

        ' In VB an empty string equals Nothing, so both Nothing and "" fall back to the file name
        ' stored in the input parameters.
        If szFilePath = Nothing Then
            ReadBrigadeFile.FileName = cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_Result_File_Name, 0, 0)
        Else
            ReadBrigadeFile.FileName = szFilePath
        End If

        If ReadBrigadeFile.FileExists Then

            ' Stores the resolved name so a later call without a path finds the same file.
            cyraDex.InputParam.SetIndataParamText(enumInPar.eBrobana_Result_File_Name, ReadBrigadeFile.FileName, 0, 0)
            ilines = ReadBrigadeFile.Read(Geometry)

            debugInfo.AppendFormat("After read: {0} {1}", timer.ElapsedMilliseconds.ToString(), Environment.NewLine)

            ' With valid geometry the line list comes from the shapes; if that list is empty, or
            ' the geometry is invalid, every line is taken, e.g. ilines = 3 gives {0, 1, 2}.
            If Geometry.Valid Then
                Geometry.MkShapes()
                Alllines = Geometry.MkShapeLineList(ilines)
                If Me.Alllines.Count = 0 Then
                    For i As Integer = 0 To ilines - 1
                        Me.Alllines.Add(i)
                    Next
                End If
            Else
                Alllines = New List(Of Integer)
                For i As Integer = 0 To ilines - 1
                    Me.Alllines.Add(i)
                Next
            End If

            ' Reading a file resets the reinforcement list to one entry with id 0 that covers all
            ' lines, replacing anything loaded before.
            clsLines.Count = ilines
            CurrentReinforcment = New clsReinforcment(0, DimConcreteULS)
            ListOfReinforcement.Clear()
            ListOfReinforcement.Add(CurrentReinforcment)
            CurrentReinforcmentid = 0

            CurrentReinforcment.Init(Alllines)

            debugInfo.AppendFormat("After MkShapes: {0} {1}", timer.ElapsedMilliseconds.ToString(), Environment.NewLine)

            ' Only a non-empty SectionPath triggers this; the section input is read and then the
            ' path values are overwritten from that CSV file.
            If SectionPath <> Nothing Then
                Tvarsnitt.GetIndataParam()
                Geometry.path.GetValuesFromCsvFile(SectionPath)
            End If

            ' The force reduction list is built for the current line, using the number of path
            ' points on that line.
            ForceReduction.CreateList(CurrentReinforcment.Lines.current(), Geometry.path.Count(CurrentReinforcment.Lines.current()))

            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Writes the reinforcement sketch as Arm.dxf at the path clsFileUtility gives for that name
    ''' and then opens it through RunExe.
    ''' </summary>
    Public Sub ShowDxf()
        Dim FileUtility As New clsFileUtility

        FileUtility.FileName = "Arm.dxf"

        ArmeringsSkiss.FilePath = FileUtility.FilePath

        ArmeringsSkiss.Draw()
        ArmeringsSkiss.writefile()

        FileUtility.RunExe()

    End Sub

    ''' <summary>
    ''' Converts a screen x to model length by the main XY scale, e.g. x = 250 with scale 50 gives
    ''' 5.0, shown as metres in the tooltip.
    ''' </summary>
    Public Function Pixel2x(ByVal x As Single) As Single
        Return x / cyraDex.Construction.Graphics.XYScaleMain
    End Function
    Public Sub GenereraTvarsnittVisa(ByVal x As Single)

        ' Maps screen x to a section index: length = x / scale, then length / Lengd *
        ' NoOfSections. E.g. x = 500, scale 50, Lengd 20, 40 sections gives 10 / 20 * 40 = 20;
        ' CInt rounds halves to even.
        iSnitt = CInt((x / cyraDex.Construction.Graphics.XYScaleMain / CurrentReinforcment.Lengd * CurrentReinforcment.NoOfSections))

        Dim matt As typeSectionGeometry
        With CurrentReinforcment.AsBending.Actual
            ' Loads the placed reinforcement of section iSnitt into the top and bottom layers,
            ' using the "LOAD" mode of DataAccess.
            .DataAccess(iSnitt, AsTop.d, AsTop.Area, AsBottom.d, AsBottom.Area, "LOAD")
        End With
        ' Section dimensions are taken from the min envelope of the current line at that section.
        Geometry.path.GetMatt(CurrentReinforcment.Lines.current(), iSnitt, enumEnvelope.min, matt)

        ActualSection.Typ = Tvarsnitt.Typ
        ActualSection.Matt = matt
        ActualSection.SetInputVar()

        AsTop.Init(matt.h)
        AsTop.GenerateBars(ActualSection)

        AsBottom.Init(matt.h)
        AsBottom.GenerateBars(ActualSection)
        ' A new list is made on every call, so only the bars of the last displayed section are
        ' drawn, top bars first.
        DrawReinforcement.bars = Nothing
        DrawReinforcement.bars = New List(Of TypeBar)

        For Each bar In AsTop.GetListOfBars(ActualSection)
            DrawReinforcement.bars.Add(bar)
        Next
        For Each bar In AsBottom.GetListOfBars(ActualSection)
            DrawReinforcement.bars.Add(bar)
        Next

    End Sub
    Public Property ToolTipMsg() As String
        Get
            Return mToolTipMsg
        End Get
        Set(ByVal Value As String)
            mToolTipMsg = Value
        End Set
    End Property
    ''' <summary>
    ''' Four rotating hints per language; the English and Swedish lists must keep the same count and
    ''' order because one index serves both.
    ''' </summary>
    Private MessagesEn As New List(Of String) From
              {"Move the cursor over the item you want to change",
              "Use [Ctrl+] and mouse wheel to zoom",
              "Copy the screen contenct with [Crtl]+[C]",
              "Force recalculation with Recalc button"}
    Private MessagesSv As New List(Of String) From
              {"Flytta markören över det du vill ändra",
               "För att zooma håller du ner [Ctrl] och använder skrollhjulet",
               "För att kopiera skärmbilden tryck på [Crtl]+[C]",
               "Räkna om med Recalc knappen"}

    ''' <summary>
    ''' Objects are searched from last to first, so the one drawn last (on top) wins, and the first
    ''' hit returns at once. Mouse coordinates are made relative to each object's start point and
    ''' transformed if the object asks for it. With no hit, the next idle hint is shown and Nothing
    ''' returned.
    ''' </summary>
    Public Function MouseMove(ByVal x As Single, ByVal y As Single, ByRef drawObjects As List(Of clsDrawObject)) As String

        ' Static keeps the hint position between calls, so repeated misses cycle 0, 1, 2, 3, 0.
        Static index As Integer = 0
        Dim xb As Integer, zb As Integer

        xb = CInt(x)
        zb = CInt(y)

        For i As Integer = drawObjects.Count - 1 To 0 Step -1

            xb = CInt(x - drawObjects(i).lxstart)
            zb = CInt(y - drawObjects(i).lzstart)

            If drawObjects(i).bTransform Then
                drawObjects(i).TrnKrd.lTrnKrdGL(xb, zb)  'check on mouse click
            End If

            If drawObjects(i).Klickad(xb, zb) = True Then
                If drawObjects(i).bArmJarn Then

                    ' Loads the clicked bending bar group by object id so its description can be
                    ' returned.
                    CurrentReinforcment.AsBending.BendingList.Load(drawObjects(i).Id)

                    If clsfrm.CurrentLanguage = enumLanguage.En Then
                        ToolTipMsg = "Press right mouse button to change reinforcement placement"
                    Else
                        ToolTipMsg = "Tryck på höger mus knapp för att ändra läge för armeringen"
                    End If
                    Return CurrentReinforcment.AsBending.BendingList.Description
                ElseIf drawObjects(i).bBygel Then

                    CurrentReinforcment.AsShear.Data.Load(drawObjects(i).Id)
                    If clsfrm.CurrentLanguage = enumLanguage.En Then
                        ToolTipMsg = "Press right mouse button to change stirrups placement"
                    Else
                        ToolTipMsg = "Tryck på höger mus knapp för att ändra byglarnas läge"
                    End If

                    Return CurrentReinforcment.AsShear.Data(i)
                ElseIf drawObjects(i).bGeometri = True Then

                    Dim sSx As String

                    If clsfrm.CurrentLanguage = enumLanguage.En Then
                        ToolTipMsg = "Press right mouse button to show section with reinforcement"
                        sSx = "Show section " & Pixel2x(xb).ToString("0.0") & " m"
                    Else
                        ToolTipMsg = "Tryck på höger mus knapp för att visa sektion med armering"
                        sSx = "Visa sektion " & Pixel2x(xb).ToString("0.0") & " m"
                    End If
                    Return sSx

                ElseIf drawObjects(i).bUpplag = True Then
                    ' Returns a Swedish label in either language and leaves ToolTipMsg as it is.
                    Return "Ett upplag"
                ElseIf drawObjects(i).bPolylinjeColour = True Then
                    ' zvalue(False) of the colour polyline is shown as the reinforcement area in
                    ' mm2.
                    Dim sAs As String = "As=" & drawObjects(i).zvalue(False) & " mm2"
                    ToolTipMsg = sAs
                    Return sAs
                ElseIf drawObjects(i).bLinje = True Then
                    ' The object id is used as the section index into the fatigue status list;
                    ' each failing check appends its Eurocode 2 clause to the message.
                    Dim isection As Integer = drawObjects(i).Id
                    Dim statuses As List(Of enumFatStatus) = Fatigue.StatusList(isection)
                    Dim message As String = Nothing

                    For Each status In statuses
                        Select Case status
                            Case enumFatStatus.Status_Fat_NN106_NOK
                                message &= "Bending Ec2 NN.106"
                            Case enumFatStatus.Status_Fat_687_NOK
                                message &= "Bending Ec2 6.87"
                            Case enumFatStatus.Status_Fat_NN112_NOK
                                message &= "Bending Ec2 NN.112"
                            Case enumFatStatus.Status_FatShear_687_NOK
                                message &= "Shear Ec2 6.87"
                            Case enumFatStatus.Status_FatShearRes_NOK
                                message &= "Shear Ec2 6.77 or 6.78 & 6.79"

                        End Select
                    Next
                    If clsfrm.CurrentLanguage = enumLanguage.En Then
                        ToolTipMsg = "Fatigue don't satisfy requirements " & message
                        Return "Fatigue " & message
                    Else
                        ToolTipMsg = "Problem med utmattningskontrollen " & message
                        Return "Utmattning " & message
                    End If
                End If
            End If
        Next
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            ToolTipMsg = MessagesEn(index)
        Else
            ToolTipMsg = MessagesSv(index)
        End If
        ' Wraps to 0 after the last hint, using the English count for both languages.
        If index < MessagesEn.Count - 1 Then
            index += 1
        Else
            index = 0
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Resets the calculated results; for crack control only its force data is cleared.
    ''' </summary>
    Public Overridable Sub Clear()
        ULSBending.clear()
        SLSCrackWidth.clear()
        ULSShear.clear()
        SLSCrackControl.Force.Clear()
        Fatigue.Clear()
        Classification.Clear()
    End Sub
    ''' <summary>
    ''' Appends to scrd and amount and never clears them: first one SLS value per section, with x
    ''' taken from the first ULS bending line, then the ULS values that
    ''' ULSBending.AlCurveULSandSLSmm2 adds.
    ''' </summary>
    Public Sub AlCurveULSandSLSmm2(ByVal e As enumEnvelope, ByRef lines As clsLines,
                           ByRef scrd As List(Of Single), ByRef amount As List(Of Single), Optional ByVal bAverage As Boolean = False)
        Dim f As Single
        Dim x As Single

        For i As Integer = 0 To CurrentReinforcment.NoOfSections - 1
            f = SLSCrackWidth.AsCalc.Amountmm2(e, lines.SLSBending, i, bAverage)
            x = cyraDex.Construction.Geometry.path.GetScrd(lines.ULSBending(0), i)
            scrd.Add(x)
            amount.Add(f)
        Next
        ULSBending.AlCurveULSandSLSmm2(e, lines.ULSBending, scrd, amount, bAverage)
    End Sub
    ''' <summary>
    ''' Largest ULS or SLS amount for envelope e over the given lines and every section; starts at
    ''' 0, so an empty list gives 0.
    ''' </summary>
    Public Function AsBendingMax(e As enumEnvelope, ByRef lines As List(Of Integer)) As Single
        AsBendingMax = 0
        For Each iLine As Integer In lines
            For i As Integer = 0 To CurrentReinforcment.NoOfSections - 1
                AsBendingMax = Math.Max(ULSBending.AsCalc.Amount(e, iLine, i), AsBendingMax)
                AsBendingMax = Math.Max(SLSCrackWidth.AsCalc.Amount(e, iLine, i), AsBendingMax)
            Next
        Next
    End Function
    ''' <summary>
    ''' ULS amounts are taken only from the ULS bending lines and SLS amounts only from the SLS
    ''' bending lines.
    ''' </summary>
    Public Function AsBendingMax(e As enumEnvelope, ByRef lines As clsLines) As Single
        AsBendingMax = 0
        For Each iLine As Integer In lines.ULSBending
            For i As Integer = 0 To CurrentReinforcment.NoOfSections - 1
                AsBendingMax = Math.Max(ULSBending.AsCalc.Amount(e, iLine, i), AsBendingMax)
            Next
        Next
        For Each iLine As Integer In lines.SLSBending
            For i As Integer = 0 To CurrentReinforcment.NoOfSections - 1
                AsBendingMax = Math.Max(SLSCrackWidth.AsCalc.Amount(e, iLine, i), AsBendingMax)
            Next
        Next
    End Function
    ''' <summary>
    ''' Takes both min and max envelopes, in mm2, from the ULS and SLS line sets.
    ''' </summary>
    Public Function AsBendingMaxmm2(ByRef lines As clsLines) As Single
        AsBendingMaxmm2 = 0
        For Each iLine As Integer In lines.ULSBending
            For i As Integer = 0 To CurrentReinforcment.NoOfSections - 1
                AsBendingMaxmm2 = Math.Max(ULSBending.AsCalc.Amountmm2(enumEnvelope.min, iLine, i), AsBendingMaxmm2)
                AsBendingMaxmm2 = Math.Max(ULSBending.AsCalc.Amountmm2(enumEnvelope.max, iLine, i), AsBendingMaxmm2)
            Next
        Next
        For Each iLine As Integer In lines.SLSBending
            For i As Integer = 0 To CurrentReinforcment.NoOfSections - 1
                AsBendingMaxmm2 = Math.Max(SLSCrackWidth.AsCalc.Amountmm2(enumEnvelope.min, iLine, i), AsBendingMaxmm2)
                AsBendingMaxmm2 = Math.Max(SLSCrackWidth.AsCalc.Amountmm2(enumEnvelope.max, iLine, i), AsBendingMaxmm2)
            Next
        Next
    End Function
    ''' <summary>
    ''' Covers all lines of the current reinforcement in both envelopes, then also the largest
    ''' placed bending area on the current line, so the result is never below the placed
    ''' reinforcement.
    ''' </summary>
    Public Function AsBendingMaxmm2() As Single
        AsBendingMaxmm2 = 0
        For Each iLine As Integer In CurrentReinforcment.Lines.All
            For i As Integer = 0 To CurrentReinforcment.NoOfSections - 1
                AsBendingMaxmm2 = Math.Max(ULSBending.AsCalc.Amountmm2(enumEnvelope.min, iLine, i), AsBendingMaxmm2)
                AsBendingMaxmm2 = Math.Max(SLSCrackWidth.AsCalc.Amountmm2(enumEnvelope.min, iLine, i), AsBendingMaxmm2)

                AsBendingMaxmm2 = Math.Max(ULSBending.AsCalc.Amountmm2(enumEnvelope.max, iLine, i), AsBendingMaxmm2)
                AsBendingMaxmm2 = Math.Max(SLSCrackWidth.AsCalc.Amountmm2(enumEnvelope.max, iLine, i), AsBendingMaxmm2)

            Next
        Next
        AsBendingMaxmm2 = Math.Max(AsBendingMaxmm2, CurrentReinforcment.AsBending.AsMaxmm2(CurrentReinforcment.Lines.current))
    End Function
    ''' <summary>
    ''' Uses the Amountmm2 overloads that take the whole line set per section, without averaging.
    ''' </summary>
    Public Function AsBendingMaxmm2(e As enumEnvelope, ByRef lines As clsLines) As Single
        Dim xm As Single = 0
        For i As Integer = 0 To CurrentReinforcment.NoOfSections - 1
            xm = Math.Max(ULSBending.AsCalc.Amountmm2(e, lines.ULSBending, i, False), xm)
        Next
        For i As Integer = 0 To CurrentReinforcment.NoOfSections - 1
            xm = Math.Max(SLSCrackWidth.AsCalc.Amountmm2(e, lines.SLSBending, i, False), xm)
        Next
        Return xm
    End Function
    ''' <summary>
    ''' Picks the first of 16, 20 and 25 mm bars (in metres) where 5, then 10, bars give an area
    ''' whose triple exceeds the required amount, and returns that area; fArmDiam returns the chosen
    ''' diameter.
    ''' </summary>
    Public Function ArmModul(e As enumEnvelope, ByRef lines As clsLines, ByRef fArmDiam As Single) As Single  'rebar diameter can be change
        Dim Armyta As Single
        Dim cFiXArea As Single
        Dim armlyta_Phi12_var_annan As Single
        Dim Fi As Single()
        Dim bFound As Boolean = False
        Fi = New Single() {16 / 1000, 20 / 1000, 25 / 1000}
        armlyta_Phi12_var_annan = AsBendingMaxmm2(e, lines)

        ' E.g. a requirement of 0.005: with 16 mm one bar is about 2.011e-4, five give 1.005e-3
        ' and 3 × 1.005e-3 is below 0.005, while ten give 2.011e-3 and 3 × 2.011e-3 = 6.03e-3 is
        ' above it, so 2.011e-3 is returned.
        For i As Integer = 0 To Fi.Count - 1
            fArmDiam = Fi(i)
            cFiXArea = CSng((Math.PI * fArmDiam ^ 2) / 4)

            Armyta = 5 * cFiXArea
            If armlyta_Phi12_var_annan < 3 * Armyta Then
                armlyta_Phi12_var_annan = Armyta
                bFound = True
                Exit For
            End If
            Armyta = 10 * cFiXArea
            If armlyta_Phi12_var_annan < 3 * Armyta Then
                armlyta_Phi12_var_annan = Armyta
                armlyta_Phi12_var_annan = Armyta
                bFound = True
                Exit For
            End If
        Next
        ' When nothing fits, fArmDiam stays at 25 mm and ten such bars are returned, about
        ' 4.909e-3.
        If Not bFound Then
            armlyta_Phi12_var_annan = 10 * cFiXArea
        End If

        ArmModul = armlyta_Phi12_var_annan
    End Function
    Public Sub SaveBrigadeFile(ByVal bSaveAs As Boolean)
        Dim sFilename As String


        sFilename = cyraDex.Construction.ReadBrigadeFile.FileName
        ' Nothing is written unless bSaveBrigadeFile is set; without bSaveAs the current file name
        ' is overwritten.
        If bSaveBrigadeFile Then
            If bSaveAs Then
                ' A name ending "_#NN.xml" gets its number raised by one, e.g. "bro_#03.xml": the
                ' character 7 from the end is '#', "03" becomes 4 and the name becomes
                ' "bro_#04.xml". If the two characters are not a number the exception is swallowed
                ' and the name stays unchanged.
                If sFilename IsNot Nothing AndAlso sFilename.Length >= 7 AndAlso sFilename(sFilename.Length - 7) = "#" Then
                    Try
                        Dim ipos As Integer
                        ipos = Convert.ToInt32(sFilename.Substring(sFilename.Length - 6, 2))
                        ipos += 1
                        sFilename = Left(sFilename, sFilename.Length - 8)
                        If ipos < 10 Then
                            sFilename = sFilename & "_#0" & ipos & ".xml"
                        Else
                            sFilename = sFilename & "_#" & ipos & ".xml"
                        End If

                    Catch ex As Exception

                    End Try
                Else
                    ' Any other name loses its last four characters, taken as the extension, and
                    ' gets "_#00.xml" in their place.
                    sFilename = Left(sFilename, sFilename.Length - 4)
                    sFilename = sFilename & "_#00.xml"
                End If


            End If
            ' After writing, the reader and the stored input parameter both point to the new name,
            ' so the next save numbers from it.
            cyraDex.Construction.ReadBrigadeFile.Write(sFilename)
            cyraDex.Construction.ReadBrigadeFile.FileName = sFilename
            cyraDex.InputParam.SetIndataParamText(enumInPar.eBrobana_Result_File_Name, ReadBrigadeFile.FileName, 0, 0)
        End If

    End Sub


End Class
