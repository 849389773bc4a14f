''' <summary>
''' Generates, stores and reports rows of bending reinforcement bars for a concrete member. The min
''' envelope is handled as top reinforcement and the max envelope as bottom. The public GenAsBending
''' rebuilds BendingList from the required-area curves unless the list has been edited, then runs
''' CalcLb, GenAsActual and GenAsCalcActual in that order; GenAsCalcActual reads what GenAsActual
''' left in Actual. GenAsTackKurvaSub turns the stored rows back into a provided-area curve, with
''' linear ramps over each row's anchorage lengths, and the curve, section and report methods read
''' from it or from BendingList. DimConcreteULS is shared scratch state: several methods overwrite
''' its Section.Matt, AsTop and AsBottom while they compute.
''' </summary>
Public Class clsAsBending
    ''' <summary>
    ''' Every generated bar row lives here. The coverage curve, CalcLb, the reports, the section
    ''' output and Weight all read from this list.
    ''' </summary>
    Public BendingList As New clsAsbendingBuffer
    ''' <summary>
    ''' Holds per-section values that GenAsActual writes. The slots hold the top d, the top provided
    ''' area, the bottom d and the bottom provided area.
    ''' </summary>
    Public Actual As clsAsActualBendingBuffer
    ''' <summary>
    ''' Same layout as Actual. GenAsCalcActual fills it, using Actual's d values, so Actual must be
    ''' filled first.
    ''' </summary>
    Public CalcActual As clsAsActualBendingBuffer

    ''' <summary>
    ''' Area of one bar row added per step, for the top (min envelope). AsModuluk is its bottom (max
    ''' envelope) counterpart. GenAsBending uses it as the step between curtailment levels.
    ''' </summary>
    Public AsModulok As New clsFlyttal
    Public AsModuluk As New clsFlyttal
    ''' <summary>
    ''' Loaded from user settings. When the bar list has been edited, GenAsBending only recomputes
    ''' anchorage lengths if this is set.
    ''' </summary>
    Public ifCalcLb As New clsCheckJN
    Public ifShowSpacing As New clsCheckJN
    ''' <summary>
    ''' Shared section object that the methods overwrite as a working area. Callers should not
    ''' expect its Section, AsTop or AsBottom to survive a call.
    ''' </summary>
    Private DimConcreteULS As clsSectionConcreteULS

    ''' <summary>
    ''' Order matters here: the module number settings and user settings are applied first. The two
    ''' buffers are then built from DimConcreteULS.AsTop and AsBottom, so the argument must already
    ''' hold both.
    ''' </summary>
    Public Sub New(DimConcreteULS As clsSectionConcreteULS)
        Me.DimConcreteULS = DimConcreteULS
        AsModulok.MaxTal = 0.999999
        AsModulok.MinTal = 0
        AsModulok.FormatTal = "###0"
        AsModulok.Base = 6
        AsModulok.numbase = 2000

        AsModuluk.MaxTal = 0.999999
        AsModuluk.MinTal = 0
        AsModuluk.FormatTal = "###0"
        AsModuluk.Base = 6
        AsModuluk.numbase = 2000

        GetSettings()

        Modifierad()

        Actual = New clsAsActualBendingBuffer(DimConcreteULS.AsTop, DimConcreteULS.AsBottom)
        CalcActual = New clsAsActualBendingBuffer(DimConcreteULS.AsTop, DimConcreteULS.AsBottom)

    End Sub
    ''' <summary>
    ''' Writes both row modules to the input-parameter store under the given id, at index 0.
    ''' </summary>
    Public Sub SetIndataParam(ByRef id As Integer)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.ecdb_Reinforcement_rad_modul_top, AsModulok.num, id, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.ecdb_Reinforcement_rad_modul_bot, AsModuluk.num, id, 0)
    End Sub

    ''' <summary>
    ''' Only the top entry's presence is checked. If it exists, the bottom value is read as well; if
    ''' it is missing, both modules keep their current values.
    ''' </summary>
    Public Sub GetIndataParam(ByRef id As Integer)
        If cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.ecdb_Reinforcement_rad_modul_top, id, 0) Then
            AsModulok.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ecdb_Reinforcement_rad_modul_top, id, 0)
            AsModuluk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ecdb_Reinforcement_rad_modul_bot, id, 0)
        End If
    End Sub

    Public Function Modifierad() As Boolean
        Modifierad = BendingList.Modifierad
    End Function

    ''' <summary>
    ''' Persists the bar list only when it reports a change, and returns that flag so the caller
    ''' knows whether anything was written.
    ''' </summary>
    Public Function Modifierad_SetIndataParam(ByRef id As Integer) As Boolean
        Dim bMod As Boolean = Modifierad()
        If bMod Then BendingList.SetIndataParam(id)
        Return bMod
    End Function

    Public Sub GenAsBending(Lines As clsLines, CurrentNoOfSections As Integer, Length As Single, bAverage As Boolean)
        Dim fdiam As Single
        Dim fAreaModul As Single

        Dim AntalAsBojning As Integer = 0
        ' A manually edited list is kept as is, because regenerating it would clear the edits.
        If Not BendingList.omEdited.Value Then
            BendingList.clear()

            ' The min pass uses the top bar diameter and top module; the max pass uses the bottom
            ' ones. AntalAsBojning carries over between the passes, so bottom rows continue the
            ' numbering. For example, if top produces rows 0 to 3, bottom starts at 4.
            For env As enumEnvelope = enumEnvelope.min To enumEnvelope.max
                If env = enumEnvelope.min Then
                    fdiam = cyraDex.Construction.BetongMaterial.ArmeringOk.diam.num()
                    fAreaModul = AsModulok.num
                Else
                    fdiam = cyraDex.Construction.BetongMaterial.ArmeringUk.diam.num()
                    fAreaModul = AsModuluk.num
                End If
                GenAsBending(AntalAsBojning, Lines, CurrentNoOfSections, bAverage, env, fdiam, fAreaModul, Length)
            Next

            ' Anchorage lengths are computed after all rows exist. GenAsActual must then run
            ' before GenAsCalcActual, because the latter loads d values from Actual.
            CalcLb(Lines.ULSBending)
            GenAsActual(Lines.current, CurrentNoOfSections)
            GenAsCalcActual(Lines.current, CurrentNoOfSections)

        ElseIf ifCalcLb.Value Then
            CalcLb(Lines.ULSBending)
        End If
    End Sub
    ''' <summary>
    ''' Builds the rows for one envelope. First comes a base row over the whole member; then, for
    ''' each module level i2, one row for every x-range where the required area exceeds (i2 ×
    ''' module). Each row starts with both anchorage lengths set to 50 × diameter.
    ''' </summary>
    Private Sub GenAsBending(ByRef AntalAsBojning As Integer, lines As clsLines, CurrentNoOfSections As Integer, bAverage As Boolean, envelop As enumEnvelope, ByRef fdiam As Single, ByRef fAreaModul As Single, ByRef fLengd As Single)
        Dim fxkrd As New List(Of Single)
        Dim fAs As New List(Of Single)
        Dim fxstart As Single
        Dim fxslut As Single
        Dim i1 As Integer
        Dim i2 As Integer

        ' Picks the middle section, at least 1. CInt rounds halves to even, so 7 sections give 3.5
        ' → 4 and 5 sections give 2.5 → 2.
        Dim iSec As Integer = CInt(Math.Max(CurrentNoOfSections / 2, 1))

        With cyraDex.Construction.Geometry.path
            Dim Section As typeSectionGeometry
            ' The geometry at that section sizes one bar layer. It is written into the shared
            ' DimConcreteULS.Section.
            .GetMatt(lines.ULSBending(0), iSec, envelop, Section)
            With DimConcreteULS
                .Section.Matt = Section
                Dim MaxPerLayer As Single
                Dim Area As Single
                If envelop = enumEnvelope.min Then
                    ' Fills fxkrd and fAs with the required-area curve for this envelope. Its
                    ' areas are compared below against thresholds in mm².
                    cyraDex.Construction.AlCurveULSandSLSmm2(enumEnvelope.min, lines, fxkrd, fAs, bAverage)
                    ' Area of one full first layer: the bars that fit in the web width, times one
                    ' bar's area, converted to mm² on the next step. For example, 5 bars of fi
                    ' 0.016 give 0.001005 m², which is about 1005 mm².
                    MaxPerLayer = (.AsTop.BarsLayer(0, Section.bw))
                    Area = MaxPerLayer * Math.PI * .AsTop.fi ^ 2 / 4
                Else
                    cyraDex.Construction.AlCurveULSandSLSmm2(enumEnvelope.max, lines, fxkrd, fAs, bAverage)
                    MaxPerLayer = (.AsBottom.BarsLayer(0, Section.bw))
                    Area = MaxPerLayer * Math.PI * .AsBottom.fi ^ 2 / 4
                End If
                Area *= 1000 * 1000
                i1 = 1

                i2 = 1
                ' The base row runs from −1 to L+1, so it reaches past both member ends. Its name
                ' is "A" plus the rounded length in thousandths, padded to five digits: L = 10
                ' gives a length of 12.0 and the name "A12000".
                fxstart = -1
                fxslut = fLengd + 1

                Dim namn As String = "A" & (Math.Round(fxslut - fxstart, 1) * 1000).ToString("00000")
                BendingList.Save(AntalAsBojning, envelop, Math.Round(fxstart, 1), Math.Round(fxslut, 1), fAreaModul, fdiam, fdiam * 50, fdiam * 50, i1, i2, 0, namn)
                AntalAsBojning += 1

                Dim j As Integer
                ' Number of module levels above the base row: the maximum required area divided by
                ' the module, plus 0.49, then rounded. A ratio of 3.2 gives CInt(3.69) = 3, and
                ' exactly 2.0 gives CInt(2.49) = 2.
                j = CInt(cyraDex.Construction.AsBendingMax(envelop, lines) / fAreaModul + 0.49)
                For i2 = 1 To j
                    ' Threshold for level i2, in mm². Rows of this level are saved with i2 + 1 in
                    ' the slot after the layer count.
                    Dim As1 As Single = CSng(fAreaModul * i2 * 1000 * 1000)
                    ' bOk means the curve is above As1 at the current x. It starts from the first
                    ' curve point and flips at each crossing.
                    Dim bOk As Boolean = (fAs(0) > As1)
                    fxstart = -1
                    For iSec = 0 To fxkrd.Count - 2
                        ' A crossing needs strict inequalities in either direction, so a point
                        ' lying exactly on As1 is not treated as a crossing. Example with module
                        ' 1000 mm² and the curve 500, 2500, 500 at x = 0, 5, 10: level 1 crosses
                        ' at points YIntp places near 1.25 and 8.75, and one row is saved between
                        ' them.
                        If fAs(iSec) < As1 And As1 < fAs(iSec + 1) Or fAs(iSec) > As1 And As1 > fAs(iSec + 1) Then
                            fxslut = YIntp(fAs(iSec), fxkrd(iSec), fAs(iSec + 1), fxkrd(iSec + 1), As1)
                            ' A row is saved only when leaving an exceeded zone, and only if its
                            ' rounded length is positive. i1 is the number of full first layers
                            ' needed to carry As1, rounded, and is stored in the slot that
                            ' ReportLb reads as the layer.
                            If bOk And Math.Round(fxslut - fxstart, 1) > 0 Then
                                i1 = CInt(As1 / Area + 0.5)
                                namn = "A" & (Math.Round(fxslut - fxstart, 1) * 1000).ToString("00000")
                                BendingList.SaveWithLenghtCheck(AntalAsBojning, envelop, Math.Round(fxstart, 1), Math.Round(fxslut, 1), fAreaModul, fdiam, fdiam * 50, fdiam * 50, i1, i2 + 1, 0, namn)
                                AntalAsBojning += 1
                            End If
                            ' The next zone starts at this crossing, whether or not a row was
                            ' saved.
                            fxstart = fxslut
                            bOk = Not bOk
                        End If
                    Next

                    ' If the curve is still above the threshold at the last point, the row is
                    ' closed at L+1, like the base row.
                    If bOk Then
                        i1 = CInt(As1 / Area + 0.5)
                        fxslut = fLengd + 1
                        namn = "A" & (Math.Round(fxslut - fxstart, 1) * 1000).ToString("00000")
                        BendingList.Save(AntalAsBojning, envelop, Math.Round(fxstart, 1), Math.Round(fxslut, 1), fAreaModul, fdiam, fdiam * 50, fdiam * 50, i1, i2 + 1, 0, namn)
                        AntalAsBojning += 1

                    End If
                Next i2
            End With
        End With
    End Sub
    Public Sub GenAsTackKurva(line As Integer, ByRef envelop As enumEnvelope, ByRef fxkrd As List(Of Single), ByRef fAs As List(Of Single))
        Call GenAsTackKurvaSub(line, False, envelop, fxkrd, fAs)
    End Sub

    ''' <summary>
    ''' Resets Actual, then for each envelope builds the provided-area curve from the bar rows. At
    ''' each section's x it interpolates that curve, generates bars for the area to get d, and
    ''' stores the results.
    ''' </summary>
    Public Sub GenAsActual(line As Integer, CurrentNoOfSections As Integer)
        Dim iSection As Integer
        Dim fxkrd As New List(Of Single)
        Dim fAskrd As New List(Of Single)
        Dim fxSect As Single

        Dim fxstart As Single
        Dim fxslut As Single
        Dim fyAsrMax As Single
        Dim fyAsrReq As Single, fydAsr As Single
        Dim Envelope As enumEnvelope

        ' Intervals are widened by this tolerance so that a section lying on a breakpoint still
        ' matches. The first matching interval wins.
        Dim Epsilon As Single = 0.001
        Actual.init()

        For Envelope = enumEnvelope.min To enumEnvelope.max
            fxkrd.Clear()
            fAskrd.Clear()

            Call GenAsTackKurvaSub(line, False, Envelope, fxkrd, fAskrd)

            For iSection = 0 To CurrentNoOfSections - 1

                Dim Section As typeSectionGeometry
                cyraDex.Construction.Geometry.path.GetMatt(line, iSection, fxSect, Envelope, Section)

                ' The row is loaded before it is written, so the max pass keeps the top values
                ' that the min pass stored in the other slots.
                Actual.DataAccess(iSection, fxstart, fyAsrMax, fxslut, fydAsr, "LOAD")

                ' If no curve interval contains the section, the provided area stays zero.
                fyAsrReq = 0.0
                For iKrd = 0 To fxkrd.Count - 2
                    If (fxkrd(iKrd) - Epsilon < fxSect) And (fxSect < fxkrd(iKrd + 1) + Epsilon) Then
                        fyAsrReq = YIntp(fxkrd(iKrd), fAskrd(iKrd), fxkrd(iKrd + 1), fAskrd(iKrd + 1), fxSect)
                        Exit For
                    End If
                Next

                With DimConcreteULS
                    .Section.Matt = Section
                    ' Both layers are re-initialised to the section height on every section and
                    ' pass. Only the layer for the current envelope is then given an area and
                    ' bars.
                    .AsTop.Init(Section.h)
                    .AsBottom.Init(Section.h)
                    If Envelope = enumEnvelope.min Then
                        .AsTop.Area = fyAsrReq
                        .AsTop.GenerateBars(.Section)
                        fxstart = .AsTop.d
                        fyAsrMax = fyAsrReq
                    Else
                        .AsBottom.Area = fyAsrReq
                        .AsBottom.GenerateBars(.Section)
                        fxslut = .AsBottom.d
                        fydAsr = fyAsrReq
                    End If
                End With
                Actual.DataAccess(iSection, fxstart, fyAsrMax, fxslut, fydAsr, "SAVE")
            Next
        Next
    End Sub
    ''' <summary>
    ''' Builds the shifted provided-area curve only when
    ''' cyraDex.Construction.omKrafteriArmeringsriktn is set. Otherwise it copies Actual into
    ''' CalcActual unchanged. In both branches the d values come from Actual, so GenAsActual must
    ''' run first.
    ''' </summary>
    Public Sub GenAsCalcActual(line As Integer, CurrentNumberOfSections As Integer)
        Dim iSection As Integer
        Dim fxkrd As New List(Of Single)
        Dim fAskrd As New List(Of Single)
        Dim fxSect As Single

        Dim fxstart As Single
        Dim fxslut As Single
        Dim fsAsrMax As Single
        Dim fsAsrReq As Single, fsdAsr As Single
        Dim fDummy As Single
        Dim Envelope As enumEnvelope

        Dim Epsilon As Single = 0.001

        If cyraDex.Construction.omKrafteriArmeringsriktn.Value Then
            For Envelope = enumEnvelope.min To enumEnvelope.max
                fxkrd.Clear()
                fAskrd.Clear()

                ' bAso = True moves each row's ends inward by path.dfx before the curve is built.
                Call GenAsTackKurvaSub(line, True, Envelope, fxkrd, fAskrd)

                For iSection = 0 To CurrentNumberOfSections - 1
                    fxSect = cyraDex.Construction.Geometry.path.GetScrd(line, iSection)

                    ' fDummy absorbs the slots that are not needed from each buffer. Actual
                    ' supplies the d values; CalcActual supplies the area of the envelope not
                    ' being processed.
                    Actual.DataAccess(iSection, fxstart, fDummy, fxslut, fDummy, "LOAD")
                    CalcActual.DataAccess(iSection, fDummy, fsAsrMax, fDummy, fsdAsr, "LOAD")

                    For iKrd = 0 To fxkrd.Count - 2
                        If (fxkrd(iKrd) - Epsilon < fxSect) And (fxSect < fxkrd(iKrd + 1) + Epsilon) Then
                            fsAsrReq = YIntp(fxkrd(iKrd), fAskrd(iKrd), fxkrd(iKrd + 1), fAskrd(iKrd + 1), fxSect)
                            Exit For
                        End If
                    Next

                    If Envelope = enumEnvelope.min Then
                        fsAsrMax = fsAsrReq
                    Else
                        fsdAsr = fsAsrReq
                    End If
                    CalcActual.DataAccess(iSection, fxstart, fsAsrMax, fxslut, fsdAsr, "SAVE")
                Next
            Next
        Else
            For iSection = 0 To CurrentNumberOfSections - 1
                Actual.DataAccess(iSection, fxstart, fsAsrMax, fxslut, fsdAsr, "LOAD")
                CalcActual.DataAccess(iSection, fxstart, fsAsrMax, fxslut, fsdAsr, "SAVE")
            Next
        End If
    End Sub
    ''' <summary>
    ''' Returns the provided-area curve in mm², with the min (top) envelope negated; for example,
    ''' 0.0005 → −500. The lists should arrive empty, because the curve is appended to them.
    ''' </summary>
    Public Sub CurveAsmm2(Line As Integer, ByRef Envelope As enumEnvelope, ByRef fxkrd As List(Of Single), ByRef fAs As List(Of Single))
        GenAsTackKurvaSub(Line, False, Envelope, fxkrd, fAs)
        For iKrd = 0 To fAs.Count - 1
            If Envelope = enumEnvelope.min Then
                fAs(iKrd) = -fAs(iKrd) * 1000 * 1000
            Else
                fAs(iKrd) *= 1000 * 1000
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same as CurveAsmm2, but uses the curve built with shifted row ends.
    ''' </summary>
    Public Sub CurveAsomm2(Line As Integer, ByRef Envelope As enumEnvelope, ByRef fxkrd As List(Of Single), ByRef fAs As List(Of Single))
        GenAsTackKurvaSub(Line, True, Envelope, fxkrd, fAs)
        For iKrd = 0 To fAs.Count - 1
            If Envelope = enumEnvelope.min Then
                fAs(iKrd) = -fAs(iKrd) * 1000 * 1000
            Else
                fAs(iKrd) *= 1000 * 1000
            End If
        Next
    End Sub
    ''' <summary>
    ''' Largest provided area over both envelopes, in mm². The lists are cleared between the passes
    ''' because GenAsTackKurvaSub appends. fAs.Max always has data, because the curve holds at least
    ''' the two end points.
    ''' </summary>
    Public Function AsMaxmm2(Line As Integer) As Single
        Dim fAsm2 As Single
        Dim fxkrd As New List(Of Single)
        Dim fAs As New List(Of Single)

        GenAsTackKurvaSub(Line, False, enumEnvelope.min, fxkrd, fAs)
        fAsm2 = fAs.Max()
        fxkrd.Clear()
        fAs.Clear()

        GenAsTackKurvaSub(Line, False, enumEnvelope.max, fxkrd, fAs)
        fAsm2 = Math.Max(fAsm2, fAs.Max()) * 1000 * 1000
        AsMaxmm2 = fAsm2
    End Function
    ''' <summary>
    ''' Builds the provided-area curve for one envelope in two passes. Pass one collects
    ''' breakpoints: 0, the rounded length L, and for each matching row its start, start + start
    ''' anchorage, end, and end − end anchorage. These are rounded, deduplicated and sorted. Pass
    ''' two adds each row's area at every breakpoint strictly inside it, scaled by a ramp.
    ''' </summary>
    Public Sub GenAsTackKurvaSub(Line As Integer, ByRef bAso As Boolean, ByRef Envelope As enumEnvelope, ByRef fxkrd As List(Of Single), ByRef fAs As List(Of Single))
        Dim iStaf As Integer
        Dim fxstart As Single
        Dim fxslut As Single
        Dim fsAsrMax As Single
        Dim fsaxstart As Single
        Dim fsaxslut As Single
        Dim fydAsr As Single
        Dim Epsilon As Single = 0.001
        Dim env As enumEnvelope

        Dim JarnTyp As Integer, RefNo As Integer, Deformerad As Single
        Dim BearbNamn As String = Nothing

        fxkrd.Add(0.0)
        fxkrd.Add(Math.Round(cyraDex.Construction.CurrentReinforcment.Lengd, 2))
        For iStaf = 0 To BendingList.count() - 1
            BendingList.Load(iStaf, env, fxstart, fxslut, fsAsrMax, fsaxstart, fsaxslut, fydAsr, JarnTyp, RefNo, Deformerad, BearbNamn)
            If Envelope = env Then
                If bAso Then
                    ' With bAso set, the start moves right by path.dfx plus Epsilon and is clamped
                    ' to at least 0. The end moves left the same way and is clamped to at most L.
                    fxstart += cyraDex.Construction.Geometry.path.dfx(Line, Math.Max(fxstart, 0)) + Epsilon
                    fxstart = Math.Max(fxstart, 0)
                    Call GenAsTackKurvaAddSnitt(fxstart, fxkrd)
                    Call GenAsTackKurvaAddSnitt(fxstart + fsaxslut, fxkrd)

                    fxslut -= cyraDex.Construction.Geometry.path.dfx(Line, Math.Min(fxslut, cyraDex.Construction.CurrentReinforcment.Lengd)) + Epsilon
                    fxslut = Math.Min(fxslut, cyraDex.Construction.CurrentReinforcment.Lengd)
                    Call GenAsTackKurvaAddSnitt(fxslut, fxkrd)
                    Call GenAsTackKurvaAddSnitt(fxslut - fydAsr, fxkrd)
                    ' Trace of the shifted row: index, envelope, area in mm², shifted start, end
                    ' of the start anchorage, shifted end, and start of the end anchorage.
                    Debug.Print(iStaf.ToString("0") & vbTab & env.ToString & vbTab & (fsAsrMax * 1000 * 1000).ToString("00") & vbTab & fxstart.ToString("0.00") & vbTab & (fxstart + fsaxslut).ToString("0.00") & vbTab & fxslut.ToString("0.00") & vbTab & (fxslut - fydAsr).ToString("0.00"))
                Else
                    Call GenAsTackKurvaAddSnitt(fxstart, fxkrd)
                    Call GenAsTackKurvaAddSnitt(fxstart + fsaxslut, fxkrd)
                    Call GenAsTackKurvaAddSnitt(fxslut, fxkrd)
                    Call GenAsTackKurvaAddSnitt(fxslut - fydAsr, fxkrd)
                End If
            End If
        Next iStaf
        fxkrd.Sort()

        For iKrd = 0 To fxkrd.Count - 1
            fAs.Add(0.0)
        Next iKrd

        Dim As1 As Single
        For iStaf = 0 To BendingList.count() - 1
            BendingList.Load(iStaf, env, fxstart, fxslut, fsAsrMax, fsaxstart, fsaxslut, fydAsr, JarnTyp, RefNo, Deformerad, BearbNamn)

            If bAso Then
                ' In this pass the shift has no Epsilon and is skipped at the member ends. It is
                ' applied to every row before the envelope test.
                If fxstart > 0 Then fxstart += cyraDex.Construction.Geometry.path.dfx(Line, fxstart)
                If fxslut < cyraDex.Construction.CurrentReinforcment.Lengd Then fxslut -= cyraDex.Construction.Geometry.path.dfx(Line, fxslut)
            End If
            If Envelope = env Then
                For iKrd = 0 To fxkrd.Count - 1
                    If fxstart < fxkrd(iKrd) And fxkrd(iKrd) < fxslut Then
                        ' The factor rises from 0 at the start to 1 over the start anchorage and
                        ' falls back to 0 over the end anchorage. For a row from 2 to 8 with both
                        ' lengths 1.0, it is 0.5 at x = 2.5, 1 at 5 and 0.4 at 7.6. If either
                        ' length is 0.001 or less, the full area applies.
                        If fsaxslut > 0.001 And fydAsr > 0.001 Then
                            As1 = CSng(Math.Min((fxkrd(iKrd) - fxstart) / fsaxslut, Math.Min(1, (fxslut - fxkrd(iKrd)) / fydAsr)))
                        Else
                            As1 = 1
                        End If
                        fAs(iKrd) += fsAsrMax * As1
                    End If
                Next iKrd
            End If
        Next iStaf
    End Sub
    ''' <summary>
    ''' Rounds to two decimals and adds the value only if it is not already present; for example,
    ''' 3.456 becomes 3.46 and is skipped if 3.46 exists. Because L is also rounded to two places, a
    ''' row ending at L does not duplicate it.
    ''' </summary>
    Public Sub GenAsTackKurvaAddSnitt(ByRef fx As Single, ByRef fxkrd As List(Of Single))
        Dim fxAdd As Single = CSng(Math.Round(fx, 2))
        If Not fxkrd.Contains(fxAdd) Then
            fxkrd.Add(fxAdd)
        End If
    End Sub
    ''' <summary>
    ''' For each row, loads its area and diameter into the top or bottom layer of the shared section
    ''' and computes lb with that layer's fyd. The rounded lb is written into both anchorage slots,
    ''' replacing the initial 50 × diameter.
    ''' </summary>
    Public Sub CalcLb(Lines As List(Of Integer))
        Dim JarnTyp As Integer, RefNo As Integer, Lager As Integer
        Dim fsaxstart As Single, fsaxslut As Single, fydAsr As Single, fsAsrMax As Single
        Dim fxstart As Single, fxslut As Single, Deformerad As Single
        Dim BearbNamn As String = Nothing
        Dim Envelope As Integer, fsdAsr As Single
        Dim iStaf As Integer

        For iStaf = 0 To BendingList.count() - 1
            BendingList.DataAccess(iStaf, Envelope, JarnTyp, fsdAsr, fxstart, fxslut, fsAsrMax, fsaxstart, fsaxslut, fydAsr, RefNo, Lager, Deformerad, BearbNamn, "LOAD")

            Dim lb As Single

            With DimConcreteULS
                If Envelope = enumEnvelope.min Then
                    .AsTop.Area = fsAsrMax
                    .AsTop.fi = fsaxstart
                    lb = .AsTop.lb(.AsTop.fyd)
                Else
                    .AsBottom.Area = fsAsrMax
                    .AsBottom.fi = fsaxstart
                    lb = .AsBottom.lb(.AsBottom.fyd)
                End If
            End With
            BendingList.DataAccess(iStaf, Envelope, JarnTyp, fsdAsr, fxstart, fxslut, fsAsrMax, fsaxstart, CSng(Math.Round(lb, 2)), CSng(Math.Round(lb, 2)), RefNo, Lager, Deformerad, BearbNamn, "SAVE")
            Debug.Print("CalcLb " & iStaf.ToString("0") & vbTab & Envelope.ToString() & vbTab & fxstart.ToString("#.00") & vbTab & fxslut.ToString("#.00") & vbTab & lb.ToString("0.00"))
        Next
    End Sub
    Public Function Weight() As Single
        Weight = BendingList.Weight()
    End Function
    ''' <summary>
    ''' Appends one entry per row. For a beam the count is the number of bars; otherwise it is 1000
    ''' × bar area / row area, and 999 when the area is about zero. A 0.016 bar (0.000201 m²) in a
    ''' 0.001005 row gives 5 bars, or 200.
    ''' </summary>
    Public Sub GetBendingList(ByRef lJarn As List(Of Integer), ByRef fyAs As List(Of Single), ByRef fxAsBeg As List(Of Single), ByRef fxAsEnd As List(Of Single), ByRef fDiam As List(Of Single))
        Dim JarnTyp As Integer, RefNo As Integer
        Dim fsaxstart As Single, fsaxslut As Single, fsAsrMax As Single
        Dim fxstart As Single, fxslut As Single, Deformerad As Single
        Dim BearbNamn As String = Nothing
        Dim Envelope As enumEnvelope, fsdAsr As Single
        Dim Area As Single

        For iStaf = 0 To BendingList.count() - 1
            BendingList.Load(iStaf, Envelope, fxstart, fxslut, fsAsrMax, fsaxstart, fsaxslut, fsdAsr, JarnTyp, RefNo, Deformerad, BearbNamn)
            Area = CSng(Math.PI * fsaxstart ^ 2 / 4)
            If clsSecType.beam Then
                lJarn.Add(Math.Round(fsAsrMax / Area, 0))
            ElseIf fsAsrMax > 0.000001 Then
                lJarn.Add(Math.Round(1000 * Area / fsAsrMax, 0))
            Else
                lJarn.Add(999)
            End If
            If Envelope = enumEnvelope.min Then
                ' The level is the stacked area of same-envelope rows up to this one at the row
                ' midpoint. It is positive for min and negated for max.
                fyAs.Add(ArmNiva(Envelope, iStaf, (fxstart + fxslut) / 2))
            Else
                fyAs.Add(-ArmNiva(Envelope, iStaf, (fxstart + fxslut) / 2))
            End If
            fxAsBeg.Add(fxstart)
            fxAsEnd.Add(fxslut)
            fDiam.Add(fsaxstart)
        Next
    End Sub
    ''' <summary>
    ''' Sums the areas of rows 0 to lTillOchMed, inclusive, of the given envelope whose open
    ''' interval contains fx. With a base row −1..11 and a row 1.25..8.75, each 0.001, the sum at fx
    ''' = 5 for the second row is 0.002.
    ''' </summary>
    Public Function ArmNiva(ByRef Envelope As enumEnvelope, ByRef lTillOchMed As Integer, ByRef fx As Single)
        Dim Jarntyp As Integer, RefNo As Integer
        Dim fsx1 As Single, fsx2 As Single, fsAsrMax As Single
        Dim fsaxstart As Single, fsaxslut As Single, fsdAsr As Single, Deformerad As Single
        Dim BearbNamn As String = Nothing
        Dim env As enumEnvelope

        ArmNiva = 0
        For iStaf = 0 To lTillOchMed
            BendingList.Load(iStaf, env, fsx1, fsx2, fsAsrMax, fsaxstart, fsaxslut, fsdAsr, Jarntyp, RefNo, Deformerad, BearbNamn)
            If Envelope = env Then
                If fsx1 < fx And fx < fsx2 Then
                    ArmNiva += fsAsrMax
                End If
            End If
        Next
    End Function

    ''' <summary>
    ''' Sets both row modules from the bars per first layer and the bar diameter. When TvrTyp is 7
    ''' or 10 the module is 1000 / count × bar area; otherwise it is count × bar area. A count of
    ''' zero leaves the module unchanged.
    ''' </summary>
    Public Sub GenerateAsModule(Lines As clsLines)
        Dim fAsm2 As Single = cyraDex.Construction.AsBendingMaxmm2(-1, Lines) / (1000 * 1000)
        Dim fAsmu2 As Single = cyraDex.Construction.AsBendingMaxmm2(-1, Lines) / (1000 * 1000)

        If cyraDex.Construction.Geometry.path.TvrTyp = 7 Or cyraDex.Construction.Geometry.path.TvrTyp = 10 Then
            If cyraDex.Construction.AntalJarnPerLager.OkLager1.num > 0 Then AsModulok.num = CSng(1000 / cyraDex.Construction.AntalJarnPerLager.OkLager1.num * Math.PI * DimConcreteULS.AsTop.fi ^ 2 / 4)
            If cyraDex.Construction.AntalJarnPerLager.UkLager1.num > 0 Then AsModuluk.num = CSng(1000 / cyraDex.Construction.AntalJarnPerLager.UkLager1.num * Math.PI * DimConcreteULS.AsBottom.fi ^ 2 / 4)
        Else
            If cyraDex.Construction.AntalJarnPerLager.OkLager1.num > 0 Then AsModulok.num = CSng(cyraDex.Construction.AntalJarnPerLager.OkLager1.num * Math.PI * DimConcreteULS.AsTop.fi ^ 2 / 4)
            If cyraDex.Construction.AntalJarnPerLager.UkLager1.num > 0 Then AsModuluk.num = CSng(cyraDex.Construction.AntalJarnPerLager.UkLager1.num * Math.PI * DimConcreteULS.AsBottom.fi ^ 2 / 4)
        End If


        ' A module above half the maximum is halved, then capped at the maximum. With a maximum of
        ' 0.003: 0.002 → 0.001, and 0.008 → 0.004 → 0.003.
        If fAsm2 > 0.0001 Then
            If AsModulok.num > fAsm2 / 2 Then AsModulok.num /= 2
            If AsModulok.num > fAsm2 Then AsModulok.num = fAsm2
        End If

        If fAsmu2 > 0.0001 Then
            If AsModuluk.num > fAsmu2 / 2 Then AsModuluk.num /= 2
            If AsModuluk.num > fAsmu2 Then AsModuluk.num = fAsmu2
        End If

    End Sub


#Region "Obly"
    ''' <summary>
    ''' Tries diameters 0.016, 0.02 and 0.025, each first as 5 bars and then as 10 bars. It returns
    ''' the first module whose triple covers the maximum area. For 16 mm, 5 bars are about 1005 mm²
    ''' (accepted up to about 3016), and 10 bars are about 2011 mm². If none fits, it returns 10
    ''' bars of the last diameter, about 4909 mm².
    ''' </summary>
    Public Function ArmModulmm2(Lines As clsLines) As Single
        Dim fAsm2 As Single = cyraDex.Construction.AsBendingMaxmm2(Lines)
        Dim i As Integer
        Dim fDiam As Single
        Dim fModulYta As Single
        Dim fMinModul As Single
        Dim fDiamArray() As Single = {0.016, 0.02, 0.025}

        For i = 0 To fDiamArray.Count - 1
            fDiam = fDiamArray(i)
            fModulYta = CSng(Math.PI * fDiam ^ 2 / 4 * 1000 * 1000)
            fMinModul = 5 * fModulYta
            If fAsm2 <= 3 * fMinModul Then
                fAsm2 = fMinModul
                Return fAsm2
            End If
            fMinModul = 10 * fModulYta
            If fAsm2 <= 3 * fMinModul Then
                fAsm2 = fMinModul
                fAsm2 = fMinModul
                Return fAsm2
            End If
        Next i
        ArmModulmm2 = 10 * fModulYta

    End Function
#End Region


#Region "Reporting"

    Public Sub Report()
        Dim Lager As Integer, RefNo As Integer
        Dim iStaf As Integer
        Dim fxstart As Single, fxslut As Single
        Dim Area As Single, diam As Single
        Dim fsaxstart As Single, fsaxslut As Single, Deformerad As Single
        Dim BearbNamn As String = Nothing
        Dim Envelope As enumEnvelope
        Dim Overskrif(), OverskrifUkOk() As String
        Dim slangd As String
        OverskrifUkOk = New String() {"Detailed rebars (top/bottom)." & "@",
                                            " id envelope   xbeg    xend   area   diam    lb",
                                            " #              m       m     mm2     mm     m"}
        Overskrif = New String() {"Inlagd armering (ök/uk).." & "@",
                                            " #  envelope  xstart   xslut  area   diam    lb",
                                            "                 m       m     mm2     mm     m"}

        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            Overskrif = Overskrif
        Else
            Overskrif = OverskrifUkOk
        End If

        ' Headings are repeated whenever PrintHeading reports a new page or block. Rows are
        ' numbered from 1, area is printed in mm², the diameter in mm, and the last column is the
        ' start anchorage length.
        cyraDex.Doc.NewPage(10)
        cyraDex.Doc.AddRows(2)

        cyraDex.Doc.AddText(Overskrif(0))
        cyraDex.Doc.BeginTable(5)

        For iStaf = 0 To BendingList.count() - 1
            If cyraDex.Doc.PrintHeading(1) Then
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(Overskrif(1))
                cyraDex.Doc.AddText(Overskrif(2))
            End If
            BendingList.Load(iStaf, Envelope, fxstart, fxslut, Area, diam, fsaxstart, fsaxslut, Lager, RefNo, Deformerad, BearbNamn)


            If clsfrm.CurrentLanguage = enumLanguage.Sv Then
                slangd = If(Envelope = enumEnvelope.min, "ök", "uk")
            Else
                slangd = If(Envelope = enumEnvelope.min, "top", "bot")
            End If
            cyraDex.Doc.AddWrite(New String() {"I2", "3X", "A", "4X", "F8.2", "F8.2", "F7.0", "F8.1", "F6.2"},
                          New Object() {iStaf + 1, slangd, fxstart, fxslut, Area * 1000000, diam * 1000, fsaxstart})
        Next iStaf
        cyraDex.Doc.EndTable()
    End Sub
    ''' <summary>
    ''' Groups the rows by envelope, layer and lb rounded to two decimals. Each group's x-range is
    ''' widened to the smallest start and the largest end among its rows, so each distinct anchorage
    ''' case prints once.
    ''' </summary>
    Public Sub ReportLb()
        Dim Lager As Integer
        Dim iStaf As Integer
        Dim fAsm2 As Single, fAsomm2 As Single
        Dim fsaxslut As Single, fsdAsr As Single
        Dim BearbNamn As String = Nothing
        Dim slangd As String
        Dim LbList As New Dictionary(Of LbKeyId, clsLbValue)

        Dim OverskrifUkOk() As String = New String() {"Anchorage length (top/bottom)" & "." & "@",
                                            "envelope  layer  xbeg    xend    lb",
                                            "                    m       m     m"}
        Dim Overskrif() As String = New String() {"Förankringslängd (ök/uk)." & "." & "@",
                                            "envelope  lager   xbeg    xend   lb",
                                            "                    m       m     m"}

        Dim key As LbKeyId
        Dim value As clsLbValue


        For iStaf = 0 To BendingList.count() - 1
            value = New clsLbValue
            ' The layer comes from the slot that GenAsBending filled with i1, and lb comes from
            ' the start anchorage slot.
            BendingList.Load(iStaf, key.envelope, value.xbeg, value.xend, fAsm2, fAsomm2, key.lb, fsdAsr, key.Lager, Lager, fsaxslut, BearbNamn)
            key.lb = Math.Round(key.lb, 2)
            If LbList.ContainsKey(key) Then
                LbList.Item(key).Update(value)
            Else
                LbList.Add(key, value)
            End If
        Next

        Dim Overskrif2() As String
        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            Overskrif2 = Overskrif
        Else
            Overskrif2 = OverskrifUkOk
        End If

        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(Overskrif2(0))
        cyraDex.Doc.BeginTable(5)

        For Each kvp As KeyValuePair(Of LbKeyId, clsLbValue) In LbList
            If cyraDex.Doc.PrintHeading(1) Then
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(Overskrif2(1))
                cyraDex.Doc.AddText(Overskrif2(2))
            End If
            If clsfrm.CurrentLanguage = enumLanguage.Sv Then
                slangd = If(kvp.Key.envelope = enumEnvelope.min, "ök", "uk")
            Else
                slangd = If(kvp.Key.envelope = enumEnvelope.min, "top", "bot")
            End If

            cyraDex.Doc.AddWrite(New String() {"2X", "A", "I10", "F8.2", "F8.2", "F6.2"},
                          New Object() {slangd, kvp.Key.Lager, kvp.Value.xbeg, kvp.Value.xend, kvp.Key.lb})
        Next
        cyraDex.Doc.EndTable()
    End Sub

#End Region

#Region "Settings"

    ''' <summary>
    ''' Loads both flags from the user settings. The constructor calls this before anything else
    ''' reads ifCalcLb.
    ''' </summary>
    Private Sub GetSettings()
        ifCalcLb.Value = My.Settings.CalcLb
        ifShowSpacing.Value = My.Settings.ShowSpacing
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Writes both flags back to the user settings and persists them.
    ''' </summary>
    Private Sub SetSettings()
        My.Settings.CalcLb = ifCalcLb.Value
        My.Settings.ShowSpacing = ifShowSpacing.Value
        My.Settings.Save()
    End Sub

#End Region


#Region " Subklass för LbValue och LbId"
    ''' <summary>
    ''' Value for one lb group. Update widens the range to cover the other row's range.
    ''' </summary>
    Private Class clsLbValue
        Public xbeg As Single, xend As Single
        Public Sub Update(lbvalue As clsLbValue)
            xbeg = Math.Min(xbeg, lbvalue.xbeg)
            xend = Math.Max(xend, lbvalue.xend)
        End Sub
    End Class
    ''' <summary>
    ''' Used as a dictionary key. As a structure it compares all three fields by value, so rows
    ''' match only when envelope, layer and rounded lb are all equal.
    ''' </summary>
    Public Structure LbKeyId
        Public Lager As Integer
        Public envelope As enumEnvelope
        Public lb As Single
    End Structure

#End Region

End Class
