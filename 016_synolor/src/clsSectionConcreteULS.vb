''' <summary>
''' Sizes longitudinal reinforcement at the ultimate limit state for a section under axial force
''' NEd, moment MEd, height h and eccentricity en. Each entry point finds the tension side and binds
''' Asc and Ast to AsTop or AsBottom. When the top is in tension it also mirrors en and MEd. It then
''' sets that side on the section, runs a stepped search and resets the side to eBottom before
''' returning. The *Sub methods search the compression-block depth x in three passes, each with a
''' step ten times finer, until the moment capacity reaches MEd with a non-negative force sum. They
''' then size Ast as Nrd / sigmast and record the results in BendingData. The clsPelare overloads
''' first turn the moment into MEdII through Pelare.MII, repeating rounds or trying bar counts.
''' clsSecType keeps one shared section type, and clsStirrup adds a capped design strength and a
''' stress range.
''' </summary>
Public Class clsSectionConcreteULS : Inherits clsSectionConcrete
    Public BendingData As New clsSectionConcreteULSBending
    Public Stirrup As clsStirrup
    ''' <summary>
    ''' Convergence limit on the change of Ast.d between outer passes in the *Sub searches.
    ''' </summary>
    Const deps As Single = 0.001
    ''' <summary>
    ''' NEd and MEd both below this in magnitude count as an unloaded section in SingleReinforced.
    ''' </summary>
    Const ForceEps As Single = 0.0001

    ''' <summary>
    ''' Filled by Pelare.MII in the clsPelare overloads and then used as the design moment of the
    ''' section search.
    ''' </summary>
    Public MEdII As Single
    '-------------------------------------------------------------------------------
    ' Procedure for calculation of areas of longitudinal reinforcement
    Public Function SingleReinforced(ByVal NEd As Single, ByVal MEd As Single, _
                                     ByVal h As Single, ByVal en As Single) As enumRebarStatusCode

        ' An unloaded section gets zero areas and returns Ok before the tension side or
        ' BendingData are touched.
        If (Math.Abs(NEd) < ForceEps And Math.Abs(MEd) < ForceEps) Then
            AsTop.Area = 0
            AsBottom.Area = 0
            Return enumRebarStatusCode.Ok
        End If

        ' For eTop the bottom bars become the compression layer. en is mirrored so that en
        ' and the new value sum to -h: h = 0.5 and en = -0.1 give -0.4. MEd is made positive.
        eSectionTension = TensionSide(NEd, MEd, h, en)

        Select Case eSectionTension
            Case enumSectionTensionSide.eTop
                Asc = AsBottom
                Ast = AsTop
                en = -(h + en)
                MEd = Math.Abs(MEd)
            Case Else
                Asc = AsTop
                Ast = AsBottom
        End Select

        Asc.InitCalc()
        Ast.InitCalc()
        Call Me.SetSectionTensionSide(eSectionTension)

        Dim ErrCode As enumRebarStatusCode
        ErrCode = SingleReinforcedSub(h, MEd, NEd, en)
        ' Reset after the search whatever its result, so code running later sees the default
        ' orientation.
        Call SetSectionTensionSide(enumSectionTensionSide.eBottom)
        Return ErrCode

    End Function
    ''' <summary>
    ''' Searches a bar count z shared by both layers, each layer getting z bars of its own diameter.
    ''' For each z, SymmetricReinforcedSub replaces Ast.Area with the required tension area. The
    ''' count grows until Asc.Area reaches that requirement, then steps back one step and refines by
    ''' tenfold smaller steps over three passes.
    ''' </summary>
    Public Function Symmetric(ByVal NEd As Single, ByVal MEd As Single, _
                                 ByVal h As Single, ByVal en As Single) As enumRebarStatusCode
        Dim ErrCode As enumRebarStatusCode
        Dim Code1 As enumRebarStatusCode
        Dim Code2 As enumRebarStatusCode
        eSectionTension = TensionSide(NEd, MEd, h, en)

        Select Case eSectionTension
            Case enumSectionTensionSide.eTop
                Asc = AsBottom
                Ast = AsTop
                en = -(h + en)
                MEd = Math.Abs(MEd)
            Case Else
                Asc = AsTop
                Ast = AsBottom
        End Select

        Call Me.SetSectionTensionSide(eSectionTension)


        Dim z As Single = 0
        Dim deltaz As Single
        deltaz = Ast.BarsLayerEdge(Section.bbottom)
        Dim tryagain As Boolean = True

        Call BendingData.Clear()
        For j As Integer = 0 To 2
            Do While tryagain
                z += deltaz
                Asc.Area = Math.PI * Asc.fi ^ 2 / 4 * z
                Code1 = Asc.GenerateBars(Section)
                Ast.Area = Math.PI * Ast.fi ^ 2 / 4 * z
                Code2 = Ast.GenerateBars(Section)

                If Code1 = enumRebarStatusCode.Ok And Code2 = enumRebarStatusCode.Ok Then
                    ErrCode = SymmetricReinforcedSub(h, MEd, NEd, en)

                    tryagain = Asc.Area < Ast.Area And ErrCode = enumRebarStatusCode.Ok
                Else
                    If Code1 <> enumRebarStatusCode.Ok Then
                        ErrCode = Code1
                    Else
                        ErrCode = Code2
                    End If
                    tryagain = False
                End If
            Loop
            ' Stepping back lets the finer pass restart just below the stopping count. Asc.Area is
            ' not recomputed, so it keeps the stopping count's area.
            z -= deltaz
            tryagain = True
            deltaz /= 10
        Next

        If ErrCode = enumRebarStatusCode.Ok Then
            ' Both layers end equal, at the compression area from the last stopping count.
            Ast.Area = Asc.Area
            Call Ast.GenerateBars(Section)
            With BendingData
                .dt = Ast.d
                .Areat = Ast.Area
                .RebarStatusCode = enumRebarStatusCode.Ok
                ' The factor 2 counts both equal layers.
                .omega = 2 * Ast.Area * Ast.fyd / .acfcd
                .th = Asc.d / h
            End With
        End If
        Call SetSectionTensionSide(enumSectionTensionSide.eBottom)
        Return ErrCode
    End Function

    ''' <summary>
    ''' Grows the compression layer by z bars until DoublyReinforcedSub succeeds, steps back and
    ''' refines three times. A failing sub call keeps z growing. The search ends on success or
    ''' returns as soon as GenerateBars cannot place the compression bars.
    ''' </summary>
    Public Function DoublyReinforced(ByVal NEd As Single, ByVal MEd As Single, _
                                     ByVal h As Single, ByVal en As Single) As enumRebarStatusCode
        Dim ErrCode As enumRebarStatusCode
        eSectionTension = TensionSide(NEd, MEd, h, en)
        Select Case eSectionTension
            Case enumSectionTensionSide.eTop
                Asc = AsBottom
                Ast = AsTop
                en = -(h + en)
                MEd = Math.Abs(MEd)
            Case Else
                Asc = AsTop
                Ast = AsBottom
        End Select
        Call Me.SetSectionTensionSide(eSectionTension)

        Dim z As Single = 0
        Dim deltaz As Single
        deltaz = Ast.BarsLayerEdge(Section.btop)
        Dim tryagain As Boolean = True

        For j As Integer = 0 To 2
            Do While tryagain
                z += deltaz
                Asc.Area = Math.PI * Asc.fi ^ 2 / 4 * z
                ErrCode = Asc.GenerateBars(Section)

                If ErrCode = enumRebarStatusCode.Ok Then
                    ErrCode = DoublyReinforcedSub(h, MEd, NEd, en)
                    tryagain = ErrCode <> enumRebarStatusCode.Ok
                Else
                    Call SetSectionTensionSide(enumSectionTensionSide.eBottom)
                    Return ErrCode
                End If
            Loop
            z -= deltaz
            tryagain = True
            deltaz /= 10
        Next
        Call SetSectionTensionSide(enumSectionTensionSide.eBottom)

        Return ErrCode

    End Function

    ''' <summary>
    ''' Single pass with a fixed compression layer. The clsPelare overload below repeats this with a
    ''' second-order moment.
    ''' </summary>
    Public Function CompressionBarsGiven(ByVal NEd As Single, ByVal MEd As Single, _
        ByVal h As Single, ByVal en As Single, _
    ByVal NoOfBars As Integer) As enumRebarStatusCode

        eSectionTension = TensionSide(NEd, MEd, h, en)
        Select Case eSectionTension
            Case enumSectionTensionSide.eTop
                Asc = AsBottom
                Ast = AsTop
                en = -(h + en)
                MEd = Math.Abs(MEd)
            Case Else
                Asc = AsTop
                Ast = AsBottom
        End Select
        Call Me.SetSectionTensionSide(eSectionTension)

        ' The compression layer is fixed at NoOfBars bars. Bars that do not fit, and any failure
        ' of the sub-calculation, are reported as SectionError.
        Asc.Area = Math.PI * Asc.fi ^ 2 / 4 * NoOfBars
        Dim ErrCode As enumRebarStatusCode = Asc.GenerateBars(Section)

        ' The sub call runs only when the compression bars were placed.
        If ErrCode = enumRebarStatusCode.Ok Then ErrCode = DoublyReinforcedSub(h, MEd, NEd, en)
        If ErrCode = enumRebarStatusCode.Ok Then
            Call SetSectionTensionSide(enumSectionTensionSide.eBottom)
            Return enumRebarStatusCode.Ok
        End If
        Call SetSectionTensionSide(enumSectionTensionSide.eBottom)
        Return enumRebarStatusCode.SectionError
    End Function

    ''' <summary>
    ''' Searches x from 0 in steps of h/10, h/100 and h/1000 (0.05, 0.005 and 0.0005 for h = 0.5).
    ''' The compression layer is taken as given and the tension area comes from the remaining force.
    ''' It fails when x passes the tension depth Ast.d.
    ''' </summary>
    Public Function SymmetricReinforcedSub(ByVal h As Single, ByVal MEd As Single, _
                                            ByVal NEd As Single, ByVal en As Single) _
          As enumRebarStatusCode
        Dim ErrCode As enumRebarStatusCode
        Dim Mrd As Single = 0.0
        Dim deltax As Single = h / 10.0
        Dim tryagain As Boolean = True
        Dim x As Single = 0
        Dim sigmasc As Single
        Dim sigmast As Single
        Dim Nrdsc As Single
        Dim Nrd As Single
        Dim Nrdct As Single

        For j As Integer = 0 To 2
            Do While tryagain
                x += deltax
                If x > Ast.d Then
                    Return enumRebarStatusCode.SectionError
                End If
                ' Concrete.Block sets the concrete force Fc and the factor beta for this x, and
                ' both are read right after.
                Call Concrete.Block(x, Me.Section)
                sigmasc = Asc.fst(Concrete.ecu1, x)
                sigmast = Ast.fst(Concrete.ecu1, x)
                Nrdsc = Asc.Area * sigmasc
                Nrdct = CSng(Concrete.Fc)
                ' Moments about the tension bars: the concrete force on lever Ast.d - beta·x, the
                ' compression bars on Ast.d - Asc.d, and NEd at distance Ast.d + en.
                Mrd = Nrdct * (Ast.d - Concrete.beta * x) + Nrdsc * (Ast.d - Asc.d) + NEd * (Ast.d + en)
                ' Nrd is the force the tension bars must carry. A negative value means this x
                ' cannot balance the section, so the search goes on.
                Nrd = NEd + Nrdct + Nrdsc
                tryagain = Mrd < MEd Or Nrd < 0
            Loop
            tryagain = True
            ' Backing off one step keeps the next, finer pass from overshooting the first x that
            ' satisfied the test.
            x -= deltax
            deltax /= 10
        Next

        Call BendingData.SetData(NEd, MEd, x, Concrete.beta, Nrdct, Asc.d, sigmasc, Ast.d, sigmast, Mrd, Nrd)


        If Nrd > 0 And Mrd > MEd Then
            ' Tension area from force over steel stress. GenerateBars may then fail if those bars
            ' do not fit.
            Ast.Area = Nrd / sigmast
            ErrCode = Ast.GenerateBars(Section)
            With BendingData
                .dt = Ast.d
                .Sigmat = sigmast
                .Areat = Ast.Area
                .RebarStatusCode = ErrCode
            End With
            Return ErrCode
        Else
            BendingData.RebarStatusCode = enumRebarStatusCode.SectionError
            Return enumRebarStatusCode.SectionError
        End If
    End Function
    ''' <summary>
    ''' Same x search as SymmetricReinforcedSub, repeated in outer passes. New bars from
    ''' GenerateBars can change Ast.d, which moves every lever arm, so passes go on until Ast.d
    ''' changes by no more than deps.
    ''' </summary>
    Public Function DoublyReinforcedSub(ByVal h As Single, ByVal MEd As Single, _
                                         ByVal NEd As Single, ByVal en As Single) _
          As enumRebarStatusCode
        Dim ErrCode As enumRebarStatusCode
        Dim Mrd As Single = 0.0
        Dim deltax As Single = h / 10.0
        Dim tryagain As Boolean = True
        Dim DDdb As Single = 0
        Dim j As Integer
        Dim x As Single
        Dim sigmasc As Single
        Dim sigmast As Single
        Dim Nrdsc As Single
        Dim Nrd As Single
        Dim Nrdct As Single

        ' The first tested depth is Asc.d + h/10, so the first pass never places x above the
        ' compression bars.
        x = Asc.d
        ' DDdb starts at 0, so at least one pass runs unless Ast.d is already within deps of zero.
        Do While Math.Abs(DDdb - Ast.d) > deps
            For i As Integer = 0 To 2
                Do While tryagain
                    x += deltax
                    If x > Ast.d Then
                        Return enumRebarStatusCode.SectionError
                    End If
                    Call Concrete.Block(x, Me.Section)
                    sigmasc = Asc.fst(Concrete.ecu1, x)
                    sigmast = Ast.fst(Concrete.ecu1, x)
                    Nrdsc = Asc.Area * sigmasc
                    Nrdct = CSng(Concrete.Fc)
                    Mrd = Nrdct * (Ast.d - Concrete.beta * x) + Nrdsc * (Ast.d - Asc.d) + NEd * (Ast.d + en)
                    Nrd = NEd + Nrdct + Nrdsc
                    tryagain = Mrd < MEd Or Nrd < 0
                Loop
                tryagain = True
                x -= deltax
                deltax /= 10
            Next
            Call BendingData.SetData(NEd, MEd, x, Concrete.beta, Nrdct, Asc.d, sigmasc, Ast.d, sigmast, Mrd, Nrd)

            j += 1
            ' Caps the outer passes at 100. j starts at 0 by the default value of Integer.
            If j > 100 Then Return enumRebarStatusCode.SectionError
            If Nrd > 0 And Mrd > MEd Then
                DDdb = Ast.d
                Ast.Area = Nrd / sigmast
                ErrCode = Ast.GenerateBars(Section)
                ' Later passes restart h/10 below the last depth, but not past the compressed
                ' edge, with step h/100. With h = 0.5 that is x - 0.05 and steps of 0.005, 0.0005
                ' and 0.00005.
                deltax = h / 100
                x = Math.Max(x - h / 10, 0)
            Else
                BendingData.RebarStatusCode = enumRebarStatusCode.SectionError
                Return enumRebarStatusCode.SectionError
            End If
        Loop

        ' Repeats the sizing with the last pass's values and writes the final results into
        ' BendingData.
        If Nrd > 0 And Mrd > MEd Then
            Ast.Area = Nrd / sigmast
            ErrCode = Ast.GenerateBars(Section)
            With BendingData
                .dt = Ast.d
                .Sigmat = sigmast
                .Areat = Ast.Area
                .RebarStatusCode = ErrCode
            End With
            Return ErrCode
        Else
            BendingData.RebarStatusCode = enumRebarStatusCode.SectionError
            Return enumRebarStatusCode.SectionError
        End If
    End Function

    ''' <summary>
    ''' Like DoublyReinforcedSub but with no compression bars. x starts at h/1000 and later passes
    ''' restart h/10 lower with step h/100.
    ''' </summary>
    Public Function SingleReinforcedSub(ByVal h As Single, ByVal MEd As Single, _
                         ByVal NEd As Single, ByVal en As Single) _
          As enumRebarStatusCode
        Dim ErrCode As enumRebarStatusCode
        Dim Mrd As Single = 0.0
        Dim deltax As Single = h / 10.0
        Dim tryagain As Boolean = True
        Dim flag As Boolean = False

        Dim DDdb As Single = 0
        Dim j As Integer
        Dim x As Single
        Dim sigmast As Single
        Dim Nrdst As Single
        Dim Nrd As Single
        Dim Nrdc As Single

        x = h / 1000
        Do While Math.Abs(DDdb - Ast.d) > deps
            For i As Integer = 0 To 2
                Do While tryagain
                    x += deltax
                    If x > Ast.d Then
                        Return enumRebarStatusCode.SectionError
                    End If
                    Call Concrete.Block(x, Me.Section)
                    sigmast = Ast.fst(Concrete.ecu1, x)
                    Nrdc = CSng(Concrete.Fc)
                    ' Without a compression layer the moment holds only the concrete and NEd
                    ' terms, and Nrd = NEd + Nrdc.
                    Mrd = Nrdc * (Ast.d - Concrete.beta * x) + NEd * (Ast.d + en)
                    Nrd = NEd + Nrdc
                    tryagain = Mrd < MEd Or Nrd < 0
                Loop
                tryagain = True
                x -= deltax
                deltax /= 10
            Next
            ' Stress 0 is recorded for the compression layer, which carries nothing here.
            Call BendingData.SetData(NEd, MEd, x, Concrete.beta, Nrdc, Asc.d, 0, Ast.d, sigmast, Mrd, Nrd)

            j += 1
            If j > 100 Then Return enumRebarStatusCode.SectionError
            If Nrd > 0 And Mrd > MEd Then
                DDdb = Ast.d
                Ast.Area = Nrd / sigmast
                ErrCode = Ast.GenerateBars(Section)
                deltax = h / 100
                ' The restart is not clamped: with h = 0.5 and x = 0.1 it restarts from 0.05.
                x -= h / 10
            Else
                BendingData.RebarStatusCode = enumRebarStatusCode.SectionError
                Return enumRebarStatusCode.SectionError
            End If
        Loop

        If Nrd > 0 And Mrd > MEd Then
            Ast.Area = Nrd / sigmast
            ErrCode = Ast.GenerateBars(Section)
            With BendingData
                .dt = Ast.d
                .Sigmat = sigmast
                .Areat = Ast.Area
                .RebarStatusCode = ErrCode
                ' Single-layer ratio, without the factor 2 used in the symmetric cases.
                .omega = Ast.Area * Ast.fyd / .acfcd
            End With
            Return ErrCode
        Else
            BendingData.RebarStatusCode = enumRebarStatusCode.SectionError
            Return enumRebarStatusCode.SectionError
        End If
    End Function

    ''' <summary>
    ''' Sizes a rectangular slab layer from the relative moment mii = MEd/(bw·d²·fcd) and the
    ''' relative force omegakub = 1 - √(1 - 2·mii). Example: mii = 0.2 gives 1 - √0.6 ≈ 0.225. The
    ''' result is rejected when it exceeds epsyid = 0.8·ecu1/(ecu1 + fyd/Es). With ecu1 = 0.0035 and
    ''' fyd/Es = 0.002175 that limit is about 0.493. Rebar.Area is set only on True.
    ''' </summary>
    Public Function CalcAsSlab(ByRef MEd As Single, ByRef bw As Single, ByVal Rebar As clsRebar) As Boolean
        Dim epsyid As Single
        epsyid = 0.8 * Concrete.ecu1 / (Concrete.ecu1 + Rebar.fyd / Rebar.Es)
        Dim mii As Single = MEd / (bw * Rebar.d ^ 2 * Concrete.fcd)

        ' At mii ≥ 0.5 the square root argument would be zero or negative, so no area is given.
        If mii < 0.5 Then
            Dim omegakub As Single = 1 - Math.Sqrt(1 - 2 * mii)
            If omegakub > epsyid Then
                Return False
            Else
                Rebar.Area = omegakub * bw * Rebar.d * Concrete.fcd / Rebar.fyd
                Return True
            End If
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' Iterates up to 20 rounds. Each round fixes Asc at NoOfBars bars and passes the section and
    ''' both layers to Pelare.CalcIs. Pelare.MII then gives MEdII, and DoublyReinforcedSub sizes Ast
    ''' for it. The new Ast.Area feeds CalcIs in the next round.
    ''' </summary>
    Public Function CompressionBarsGiven(ByVal NEd As Single, ByVal MEd As Single, _
ByVal h As Single, ByVal en As Single, _
            ByVal NoOfBars As Integer, _
            ByVal Pelare As clsPelare) As enumRebarStatusCode
        Dim count As Integer = 0
        Dim Asold As Single

        ' The tension side is found once, before the rounds: for tension at the top en and MEd
        ' are mirrored here, so a round must not mirror them again.
        eSectionTension = TensionSide(NEd, MEd, h, en)
        Select Case eSectionTension
            Case enumSectionTensionSide.eTop
                Asc = AsBottom
                Ast = AsTop
                en = -(h + en)
                MEd = Math.Abs(MEd)
            Case Else
                Asc = AsTop
                Ast = AsBottom
        End Select
        Do
            count += 1
            ' Ast.Area before the round, compared with the new area in the exit test.
            Asold = Ast.Area
            Call SetSectionTensionSide(eSectionTension)

            Asc.Area = Math.PI * Asc.fi ^ 2 / 4 * NoOfBars
            CompressionBarsGiven = Asc.GenerateBars(Section)
            ' An early return still resets the tension side to eBottom.
            If CompressionBarsGiven <> enumRebarStatusCode.Ok Then Call SetSectionTensionSide(enumSectionTensionSide.eBottom) : Return CompressionBarsGiven

            Pelare.Ic = Section.Icon
            Pelare.Ac = Section.Areacon
            Pelare.Ztp = Section.ztpcon
            Call Pelare.CalcIs(Asc.d, Asc.Area, Ast.d, Ast.Area)
            ' Shifts the moment by NEd·(h/2 + en). With h = 0.5, en = -0.1, NEd = 100 and MEd = 50
            ' that gives 50 - 100·0.15 = 35.
            Dim MEdb As Single = MEd - NEd * (h / 2 + en)

            Dim MEdkrp As Single = Pelare.MEd_SLS.num - Pelare.NEd_SLS.num * (h / 2 + en)

            MEdII = 0
            CompressionBarsGiven = Pelare.MII(MEdb, NEd, MEdkrp / 1000, Concrete.fck, Concrete.Ecd, MEdII)
            If CompressionBarsGiven = enumRebarStatusCode.Ok Then CompressionBarsGiven = Me.DoublyReinforcedSub(h, MEdII, NEd, en)
            ' Reset each round and set again at the top of the next.
            Call Me.SetSectionTensionSide(enumSectionTensionSide.eBottom)
        Loop Until CompressionBarsGiven <> enumRebarStatusCode.Ok Or count >= 20 Or Math.Abs(Asold - Ast.Area) <= 0.00001

    End Function
    ''' <summary>
    ''' Section properties go to Pelare once, then each equal bar count i is checked with the
    ''' second-order moment MEdII.
    ''' </summary>
    Public Function Symmetric(ByVal NEd As Single, ByVal MEd As Single, _
                                    ByVal h As Single, ByVal en As Single, _
                                    ByVal Pelare As clsPelare) As enumRebarStatusCode
        eSectionTension = TensionSide(NEd, MEd, h, en)
        Dim ErrCode As enumRebarStatusCode
        Select Case eSectionTension
            Case enumSectionTensionSide.eTop
                Asc = AsBottom
                Ast = AsTop
                en = -(h + en)
                MEd = Math.Abs(MEd)
            Case Else
                Asc = AsTop
                Ast = AsBottom
        End Select
        Call SetSectionTensionSide(eSectionTension)

        Call BendingData.Clear()

        Pelare.Ic = Section.Icon
        Pelare.Ac = Section.Areacon
        Pelare.Ztp = Section.ztpcon

        Dim Code1 As enumRebarStatusCode
        Dim Code2 As enumRebarStatusCode
        Dim Asold As Single
        ' Tries equal bar counts of 2 to 50 per layer. It exits at the first count whose
        ' required tension area is below that count's nominal area, which is taken before
        ' GenerateBars. If no count passes, ErrCode holds the last failure, or SectionError.
        For i As Integer = 2 To 50
            Asc.Area = Math.PI * Asc.fi ^ 2 / 4 * i
            Code1 = Asc.GenerateBars(Section)
            Ast.Area = Math.PI * Ast.fi ^ 2 / 4 * i
            ' Nominal area of i tension bars, kept before the sub call overwrites Ast.Area with
            ' the required area.
            Asold = Ast.Area
            Code2 = Ast.GenerateBars(Section)


            If Code1 = enumRebarStatusCode.Ok And Code2 = enumRebarStatusCode.Ok Then

                Call Pelare.CalcIs(Asc.d, Asc.Area, Ast.d, Ast.Area)
                Dim MEdb As Single = MEd - NEd * (h / 2 + en)

                Dim MEdkrp As Single = Pelare.MEd_SLS.num - Pelare.NEd_SLS.num * (h / 2 + en)

                MEdII = 0
                ErrCode = Pelare.MII(MEdb, NEd, MEdkrp / 1000, Concrete.fck, Concrete.Ecd, MEdII)

                If ErrCode = enumRebarStatusCode.Ok Then
                    ErrCode = Me.SymmetricReinforcedSub(h, MEdII, NEd, en)
                    If ErrCode = enumRebarStatusCode.Ok And Ast.Area < Asold Then Exit For

                End If
            Else
                If Code1 <> enumRebarStatusCode.Ok Then
                    ErrCode = Code1
                Else
                    ErrCode = Code2
                End If
            End If
        Next
        ' A final Ok without the exit condition still counts as failure.
        If ErrCode = enumRebarStatusCode.Ok And Ast.Area >= Asold Then ErrCode = enumRebarStatusCode.SectionError

        If ErrCode = enumRebarStatusCode.Ok Then
            ' The tension layer is then set equal to the compression area of the chosen count.
            Ast.Area = Asc.Area
            Call Ast.GenerateBars(Section)
            With BendingData
                .dt = Ast.d
                .Areat = Ast.Area
                .RebarStatusCode = enumRebarStatusCode.Ok
                .omega = 2 * Ast.Area * Ast.fyd / .acfcd
                .th = Asc.d / h
            End With
        End If
        Call SetSectionTensionSide(enumSectionTensionSide.eBottom)
        Return ErrCode
    End Function

End Class

Public Class clsSecType
    ''' <summary>
    ''' Shared, so one section type holds for every instance and caller.
    ''' </summary>
    Private Shared meType As enumTvarSnittsTyper
    Public Shared Property Type() As enumTvarSnittsTyper
        Get
            Return meType
        End Get
        Set(ByVal value As enumTvarSnittsTyper)
            meType = value
        End Set
    End Property
    Public Shared Function beam() As Boolean
        ' True for every section type except eplatta.
        Return meType <> enumTvarSnittsTyper.eplatta
    End Function
End Class

Public Class clsStirrup : Inherits clsRebar_bas

    Public space As Single
    Public SkarPerBygel As Single = 2 'Default shear steel

    Public Alpha As Single
    Public TetaDeg As Single
    Public BockningsRadie As Single
    Public Reduction_bent_bars As Boolean

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Sets only the diameter; the other fields keep their values.
    ''' </summary>
    Public Sub Init(ByVal fi As Single)
        Me.fi = fi

    End Sub

    Public ReadOnly Property fywd() As Single
        Get
            ' When the cap option is on, fyd is limited to the capped value.
            If (clsfywdmax.om.Value) Then Return Math.Min(clsfywdmax.value.num, Me.fyd)
            Return Me.fyd
        End Get
    End Property

    ''' <summary>
    ''' With Reduction_bent_bars, DeltaFst is scaled by 0.35 + 0.026·BockningsRadie/fi. A ratio of
    ''' 10 gives 0.61, and the factor reaches 1 at a ratio of 25.
    ''' </summary>
    Public Function DeltaSigmaRsk(ByRef fSpanCykler As Single) As Single
        If Reduction_bent_bars Then
            Return DeltaFst(fSpanCykler) * (0.35 + 0.026 * BockningsRadie / fi)
        Else
            Return DeltaFst(fSpanCykler)
        End If

    End Function

End Class
