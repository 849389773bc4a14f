' Checks and sizes reinforced concrete sections at the serviceability state. It decides from the
' tension-face stress whether a section stays in state I, computes stresses in the StdI and StdII
' transformed sections, derives a crack width, and searches for the tension reinforcement area
' that keeps that width within a limit. Each public entry point first picks the tension side from
' the loads and points Asc and Ast at the compression and tension layers. When the top is in
' tension it mirrors the load position and moment, then calls SetSectionTensionSide, and it sets
' the side back to bottom at the end. Results stay in StdI, StdII, srm and esmecm for the caller
' to read, and CalcMdcracked and isStdI both need StdI filled first.
Imports System.Math

Public Class clsSectionConcreteSLS
    Inherits clsSectionConcrete
    ''' <summary>
    ''' Per-side limits: wkmaxtop and Zetatop apply when the top is in tension, the bottom pair
    ''' otherwise, and setzetawk copies the chosen pair into wkmax and Zeta. fiEff raises the
    ''' modular ratio by (1 + fiEff) in the alpha property, CalcIyid and CalcSigmaStdI. kt weights
    ''' fctm in the mean strain computed by wk.
    ''' </summary>
    Public fiEff As Single = 1.55, kt As Single = 0.4, wkmaxtop As Single = 0.0002, wkmaxbottom As Single = 0.0002, Zetatop As Single = 1.5, Zetabottom As Single = 1.5
    Private wkmax As Single = 0.0002
    ''' <summary>
    ''' Ep is multiplied by Es and the tension area to give a force, and a moment about the
    ''' centroid, in the StdI checks; with Ep = 0 those terms vanish. srm and esmecm are written by
    ''' wk(h) and multiplied by wk().
    ''' </summary>
    Public Zeta As Single = 1.5, ecs As Single = 0, Es As Single = 200000, Ep As Single = 0, srm As Single, esmecm As Single
    Public StdI As New clsSectionConcreteSLSStdI, StdII As New clsSectionConcreteSLSStdI
    ''' <summary>
    ''' Returns the width from the last wk(h) call without recomputing it; after an init, or after
    ''' an edge bar in compression, it is 0.
    ''' </summary>
    Public Function wk() As Single
        Return (srm * esmecm)
    End Function

    ''' <summary>
    ''' Puts the object in the bottom-tension layout with cleared results, which is the same layout
    ''' every entry point leaves behind.
    ''' </summary>
    Public Sub InitSectionBottom()
        StdI.init()
        StdII.init()
        srm = 0 : esmecm = 0
        eSectionTension = enumSectionTensionSide.eBottom
        setzetawk(eSectionTension)
        Asc = AsTop : Ast = AsBottom
    End Sub
#Region "Subs"
    ''' <summary>
    ''' Chooses from the eSectionTension field, not from the argument, so the field has to be set
    ''' before the call.
    ''' </summary>
    Private Sub setzetawk(eSLSStatusCode As enumSLSStatusCode)
        Select Case eSectionTension
            Case enumSectionTensionSide.eTop
                wkmax = wkmaxtop
                Zeta = Zetatop
            Case Else
                wkmax = wkmaxbottom
                Zeta = Zetabottom
        End Select
    End Sub
    ''' <summary>
    ''' Takes two load sets. The cc pair decides whether the section cracks, by comparing MEd_cc
    ''' with the cracking moment. The cw pair sets the tension side and is used to size
    ''' reinforcement for the width limit. StdI is built from the areas present on entry, before
    ''' they are zeroed below.
    ''' </summary>
    Public Function CrackWidth(NEd_cc As Single, MEd_cc As Single, NEd_cw As Single, MEd_cw As Single, ByVal h As Single, en As Single) As enumSLSStatusCode
        StdI.init()
        StdII.init()
        srm = 0 : esmecm = 0
        CalcStiffnesStdI(h)
        eSectionTension = TensionSide(NEd_cw, MEd_cw, h, en)
        setzetawk(CrackWidth)
        Select Case eSectionTension
            Case enumSectionTensionSide.eTop
                Asc = AsBottom : Ast = AsTop
                ' Re-expresses the load position from the other face and makes the moments
                ' positive, so the bottom-tension formulas below apply; h = 0.6 and en = -0.1 give
                ' en = -0.5.
                en = -(h + en)
                MEd_cc = Abs(MEd_cc)
                MEd_cw = Abs(MEd_cw)
            Case Else
                Asc = AsTop : Ast = AsBottom
        End Select

        SetSectionTensionSide(eSectionTension)

        ' Sizing starts from no reinforcement, and with Ast.Area at zero the Ep terms of
        ' CalcMdcracked drop out.
        Asc.Area = 0 : Ast.Area = 0
        StdII.Mdcracked = CalcMdcracked(NEd_cc, h, en)

        If MEd_cc > StdII.Mdcracked Then
            CrackWidth = DimwkSub(NEd_cw, MEd_cw, h, en)

        Else
            CrackWidth = enumSLSStatusCode.I
        End If
        ' Leaves the side at the bottom for the next caller, whatever the result.
        SetSectionTensionSide(enumSectionTensionSide.eBottom)

    End Function

    ''' <summary>
    ''' Works like the six-argument overload but with one load pair, and its StdI comes from the
    ''' concrete alone.
    ''' </summary>
    Public Function CrackWidth(NEd As Single, MEd As Single, h As Single, en As Single) As enumSLSStatusCode
        StdI.init() : StdII.init() : srm = 0 : esmecm = 0
        eSectionTension = TensionSide(NEd, MEd, h, en)
        setzetawk(CrackWidth)
        Select Case eSectionTension
            Case enumSectionTensionSide.eTop
                Asc = AsBottom : Ast = AsTop
                en = -(h + en) : MEd = Abs(MEd)
            Case Else
                Asc = AsTop : Ast = AsBottom
        End Select

        SetSectionTensionSide(eSectionTension)
        Asc.Area = 0 : Ast.Area = 0
        ' Both areas are already zero here, so StdI holds the properties of the concrete alone.
        ' CalcIyid, unlike CalcStiffnesStdI, keeps Asc and Ast as the tension side set them.
        CalcIyid(h, StdI)

        StdII.Mdcracked = CalcMdcracked(NEd, h, en)

        If MEd > StdII.Mdcracked Then
            CrackWidth = DimwkSub(NEd, MEd, h, en)

        Else
            CrackWidth = enumSLSStatusCode.I
        End If
        SetSectionTensionSide(enumSectionTensionSide.eBottom)

    End Function
    ''' <summary>
    ''' Checks the reinforcement as it stands: if the moment exceeds the cracking moment, it
    ''' computes the StdII stresses and the crack width. The width is not returned; wk(h) leaves srm
    ''' and esmecm set, so the caller reads it with wk().
    ''' </summary>
    Public Function CalcCrackWidth(NEd As Single, MEd As Single, h As Single, en As Single) As enumSLSStatusCode

        eSectionTension = TensionSide(NEd, MEd, h, en)
        setzetawk(CalcCrackWidth)
        Select Case eSectionTension
            Case enumSectionTensionSide.eTop
                Asc = AsBottom : Ast = AsTop
                en = -(h + en) : MEd = Abs(MEd)
            Case Else
                Asc = AsTop : Ast = AsBottom
        End Select

        SetSectionTensionSide(eSectionTension)
        CalcStiffnesStdI(h)

        StdII.Mdcracked = CalcMdcracked(NEd, h, en)

        If MEd > StdII.Mdcracked Then
            CalcCrackWidth = StdIICalc(NEd, MEd, h, en)
            wk(h)
        Else
            CalcCrackWidth = enumSLSStatusCode.I
        End If
        SetSectionTensionSide(enumSectionTensionSide.eBottom)

    End Function

    Public Function CrackControl(NEd As Single, MEd As Single, h As Single, en As Single) As enumSLSStatusCode
        StdI.init() : StdII.init()
        CalcStiffnesStdI(h)

        eSectionTension = TensionSide(NEd, MEd, h, en)
        setzetawk(CrackControl)
        Select Case eSectionTension
            Case enumSectionTensionSide.eTop
                Asc = AsBottom : Ast = AsTop
                en = -(h + en) : MEd = Abs(MEd)
                Zeta = Zetatop
            Case Else
                Asc = AsTop : Ast = AsBottom
        End Select

        SetSectionTensionSide(eSectionTension)

        If isStdI(NEd, MEd, h, en) Then
            CalcSigmaStdI(NEd, MEd, h, en)
            CrackControl = enumSLSStatusCode.I
        Else
            CrackControl = StdIIsub(NEd, MEd, h, en)
        End If
        SetSectionTensionSide(enumSectionTensionSide.eBottom)
    End Function
    Public Function CrackControlFatigue(NEd As Single, MEd As Single, h As Single, en As Single) As enumSLSStatusCode
        StdI.init() : StdII.init()
        CalcStiffnesStdI(h)

        eSectionTension = TensionSide(NEd, MEd, h, en)
        setzetawk(CrackControlFatigue)
        Select Case eSectionTension
            Case enumSectionTensionSide.eTop
                Asc = AsBottom : Ast = AsTop
                en = -(h + en) : MEd = Abs(MEd)
                Zeta = Zetatop
            Case Else
                Asc = AsTop : Ast = AsBottom
        End Select

        SetSectionTensionSide(eSectionTension)

        If isStdIFatigue(NEd, MEd, h, en) Then
            CalcSigmaStdI(NEd, MEd, h, en)
            CrackControlFatigue = enumSLSStatusCode.I
        Else
            CrackControlFatigue = StdIIsub(NEd, MEd, h, en)
        End If
        SetSectionTensionSide(enumSectionTensionSide.eBottom)
    End Function
    ''' <summary>
    ''' Sizes tension reinforcement for the current loads. Only wkmax is updated here, so Zeta keeps
    ''' its earlier value. bCalcMdcracked refreshes StdI and StdII.Mdcracked for the caller;
    ''' DimwkSub does not read them.
    ''' </summary>
    Public Function Dimwk(NEd As Single, MEd As Single, h As Single, en As Single, Optional bCalcMdcracked As Boolean = False) As enumSLSStatusCode
        If bCalcMdcracked = True Then CalcStiffnesStdI(h)

        eSectionTension = TensionSide(NEd, MEd, h, en)
        Select Case eSectionTension
            Case enumSectionTensionSide.eTop
                Asc = AsBottom : Ast = AsTop
                en = -(h + en) : MEd = Abs(MEd)
                wkmax = wkmaxtop
            Case Else
                Asc = AsTop : Ast = AsBottom
                wkmax = wkmaxbottom
        End Select

        SetSectionTensionSide(eSectionTension)
        If bCalcMdcracked = True Then StdII.Mdcracked = CalcMdcracked(NEd, h, en)

        Dimwk = DimwkSub(NEd, MEd, h, en)

        SetSectionTensionSide(enumSectionTensionSide.eBottom)
    End Function

    ''' <summary>
    ''' Searches a count Sum of bar areas of diameter Ast.fi; the count may be fractional. Each of
    ''' three passes adds deltasum until wk falls to wkmax, then steps back once and divides the
    ''' step by 10. If BarsLayer gives 8, the steps are 4, 0.4 and 0.04; failing at 4 and 8 but
    ''' passing at 12 starts the next pass from 8. The step back does not touch Ast.Area, so it ends
    ''' at the last area that met wkmax.
    ''' </summary>
    Public Function DimwkSub(NEd As Single, MEd As Single, h As Single, en As Single) As enumSLSStatusCode
        Dim Statfi As enumRebarStatusCode, Sum As Single = 0, deltasum As Single
        deltasum = Ast.BarsLayer(0, Section.Bredd(0)) / 2
        Dim keepGoing As Boolean = True
        Dim n As Integer = 0, i As Integer = 0
        For i = 0 To 2
            n = 0


            While keepGoing
                Sum = Sum + deltasum
                Ast.Area = PI * Ast.fi ^ 2 / 4 * Sum
                Statfi = Ast.GenerateBars(Section)
                If Statfi = enumRebarStatusCode.Ok Then
                    Dim ret As enumSLSStatusCode = Me.StdIIsub(NEd, MEd, h, en)
                    If ret = enumSLSStatusCode.I Then Ast.InitCalc() : Return enumSLSStatusCode.I
                    Dim wkloc As Single = Me.wk(h)
                    Debug.Print(StdII.Sigmast.ToString("0.0") & " / " & wkloc.ToString("0.0000") & " / " & (Ast.Area * 1000000.0).ToString("0"))
                    ' Keeps going while the width exceeds wkmax; the 1000-step cap below ends a
                    ' pass even if the width never falls.
                    keepGoing = wkloc > wkmax
                Else
                    ' Any bar layout status other than Ok ends the search, mapped to ToManyLayers
                    ' or SectionError.
                    SetSectionTensionSide(enumSectionTensionSide.eBottom)
                    If Statfi = enumRebarStatusCode.ToManyLayers Then Return enumSLSStatusCode.ToManyLayers Else Return enumSLSStatusCode.SectionError
                End If
                n = n + 1
                If n > 1000 Then Exit While
            End While
            Sum = Sum - deltasum
            keepGoing = True
            deltasum = deltasum / 10
        Next
        Return enumSLSStatusCode.Ok
    End Function
    ''' <summary>
    ''' Sizes a tie in pure tension. It adds one bar area while wk is too large. On undershoot it
    ''' goes back to a tenth of the step past the last area that was too small (or zero), and
    ''' divides the step by 10. It succeeds when wk is within 1e-6 of wkmaxbottom and
    ''' gives up after 200 iterations. wk_res keeps the last computed width.
    ''' </summary>
    Public Function DimwkTie(h As Single, d As Single, z As Single, T1 As Single, ByRef wk_res As Single) As Boolean
        Dim As1 As Single, deltasum As Single, deltaAs1 As Single, dwk As Single = 0.000001

        Dim n As Integer = 0

        StdI.init() : StdII.init()

        Ast = AsBottom

        deltaAs1 = PI * Ast.fi ^ 2 / 4 : As1 = deltaAs1
        ' StdII.Z is given here rather than searched; wk uses it for the effective tension height
        ' and for choosing kr.
        Ast.d = d : StdII.Z = z
        Do
            n = n + 1
            ' The stress is T1 scaled by 1/1000 over the area; no section analysis is done.
            Ast.Area = As1 : StdII.Sigmastedge = T1 / 1000 / Ast.Area
            wk_res = wk(h, True)
            If Abs(wk_res - wkmaxbottom) < dwk Then Return True
            If wk_res > wkmaxbottom Then
                As1 = As1 + deltaAs1
            Else
                As1 = As1 - 0.9 * deltaAs1
                deltaAs1 = deltaAs1 / 10
            End If
        Loop Until n >= 200
        Return False

    End Function
    ''' <summary>
    ''' Picks the side from its own arguments and mirrors en and MEd before StdIIsub, so it expects
    ''' loads in unmirrored form.
    ''' </summary>
    Public Function StdIICalc(ByVal NEd As Single, ByVal MEd As Single, ByVal h As Single, ByVal en As Single) As enumSLSStatusCode
        eSectionTension = TensionSide(NEd, MEd, h, en)
        Select Case eSectionTension
            Case enumSectionTensionSide.eTop
                Asc = AsBottom : Ast = AsTop
                en = -(h + en) : MEd = Abs(MEd)
            Case Else
                Asc = AsTop : Ast = AsBottom
        End Select

        SetSectionTensionSide(eSectionTension)

        StdIICalc = StdIIsub(NEd, MEd, h, en)

        SetSectionTensionSide(enumSectionTensionSide.eBottom)

    End Function
    ''' <summary>
    ''' Es/Ecm raised by (1 + fiEff); Es = 200000, Ecm = 33000 and fiEff = 1.55 give about 15.5. It
    ''' is returned as Object, and StdIIsub converts it on assignment to Single.
    ''' </summary>
    Public ReadOnly Property alpha() As Object
        Get
            Return Es / Concrete.Ecm * (1 + fiEff)
        End Get
    End Property
    ''' <summary>
    ''' Finds the compression depth Z. Concrete strips from the top down to Z, plus Asc weighted
    ''' alpha - 1 and Ast weighted alpha, give a transformed centroid ztpid, and Z grows until it
    ''' passes ztpid. Three passes use steps h/10, h/100 and h/1000, each stepping back once. For h
    ''' = 0.5 the first pass tries 0.055, 0.105, 0.155 and so on; if ztpid is 0.15 at 0.155, the
    ''' next pass restarts from 0.105 with step 0.005.
    ''' </summary>
    Public Function StdIIsub(NEd As Single, MEd As Single, h As Single, en As Single) As enumSLSStatusCode
        Dim delta_Z As Single, alpha As Single, Z As Single, Lz As Single, Areatp As Single, ztp As Single, Iy As Single, deltaztp As Single, deltaIy As Single, dAACon As Single, zdaAACon As Single, Isum As Single, k1 As Single

        Dim kz As Integer

        Dim n As Integer = 0

        delta_Z = h / 10

        alpha = Me.alpha
        StdII.Z = h / 100
        StdII.ztpid = h

        For k1 = 0 To 2

            n = 0

            While StdII.Z < StdII.ztpid
                StdII.Z = StdII.Z + delta_Z
                ' A depth beyond h means no crossing inside the section, so III is returned with
                ' StdII only partly set.
                If StdII.Z > h Then Return enumSLSStatusCode.III
                ' The Integer assignment rounds Z/dz to the nearest strip count, so the strips
                ' used can reach up to half a strip past Z.
                kz = StdII.Z / Section.dz
                Areatp = 0 : ztp = 0 : Iy = 0

                For i As Integer = 0 To kz - 1
                    deltaztp = (i + 0.5) * Section.dz
                    dAACon = Section.Bredd(i) * Section.dz
                    Areatp = Areatp + dAACon
                    zdaAACon = deltaztp * dAACon
                    ztp = ztp + zdaAACon
                    Iy = Iy + deltaztp * zdaAACon
                Next

                StdII.Areaid = Areatp + (alpha - 1) * Asc.Area + alpha * Ast.Area
                StdII.ztpid = (ztp + (alpha - 1) * Asc.Area * Asc.d + alpha * Ast.Area * Ast.d) / StdII.Areaid
                n = n + 1
                If n > 1000 Then
                    Exit While
                End If
            End While
            ' Ends a pass one step short of the crossing; ztp, Areatp and Iy still belong to the
            ' last Z tried, and the stiffness below uses them.
            StdII.Z = StdII.Z - delta_Z
            delta_Z = delta_Z / 10

        Next
        deltaztp = ztp / Areatp
        ' Moves the strip inertia from the top edge to the strip centroid; the parallel-axis terms
        ' below then carry everything to ztpid.
        Isum = Iy - Areatp * deltaztp ^ 2

        StdII.Iyid = Isum + Areatp * (deltaztp - StdII.ztpid) ^ 2 + (alpha - 1) * Asc.Area * (StdII.ztpid - Asc.d) ^ 2 + alpha * Ast.Area * (Ast.d - StdII.ztpid) ^ 2

        ' Stresses follow a linear distribution about ztpid, with the moment reduced by NEd times
        ' its lever (ztpid + en). They are read at the top fibre, the compression steel, the
        ' tension steel centroid and the edge bar at Ast.cm.ztp(0), with the steel values scaled
        ' by alpha.
        StdII.Sigmacc = NEd / StdII.Areaid - (-NEd * (StdII.ztpid + en) + MEd) / StdII.Iyid * StdII.ztpid
        StdII.Sigmasc = alpha * (NEd / StdII.Areaid + (-NEd * (StdII.ztpid + en) + MEd) / StdII.Iyid * (Asc.d - StdII.ztpid))
        StdII.Sigmast = alpha * (NEd / StdII.Areaid + (-NEd * (StdII.ztpid + en) + MEd) / StdII.Iyid * (Ast.d - StdII.ztpid))
        StdII.Sigmastedge = alpha * (NEd / StdII.Areaid + (-NEd * (StdII.ztpid + en) + MEd) / StdII.Iyid * (Ast.cm.ztp(0) - StdII.ztpid))

        If (StdII.Sigmastedge) >= 0 Then StdIIsub = enumSLSStatusCode.II Else StdIIsub = enumSLSStatusCode.I

    End Function
    Public Function wk(ByRef h As Single, Optional bTension As Boolean = False) As Single
        ' This alpha is Es/Ecm without the (1 + fiEff) factor used by the property.
        Dim alpha As Single = Es / Concrete.Ecm

        StdII.k1 = Ast.Kappa1

        If StdII.Sigmastedge < 0 Then
            srm = 0 : esmecm = 0
            Return 0
        End If

        Dim kr As Single

        If StdII.Z < 0.0001 Or bTension Then kr = 1 Else kr = 0.5

        Dim k2 As Single, Kfi As Single, Hcteff As Single, KKl As Single

        Select Case clsEcNad.Nad
            Case enumEcNad.eStd
                Kfi = 3.4 ' 0.8 * 4.25
                ' Takes the smallest of three heights. For h = 0.5, d = 0.45 and Z = 0.15 they are
                ' 0.125, 0.117 and 0.25, giving 0.117. The Norway case then raises it to at least
                ' h - d + 1.5 fi, which is 0.074 for fi = 0.016, so it stays 0.117.
                Hcteff = Min(2.5 * (h - Ast.d), Min((h - StdII.Z) / 3, h / 2))
                k2 = 0.425
            Case enumEcNad.eNorway
                Kfi = 3.4 ' 0.8 * 4.25
                Hcteff = Min(2.5 * (h - Ast.d), Min((h - StdII.Z) / 3, h / 2))
                Hcteff = Max(Hcteff, h - Ast.d + 1.5 * Ast.fi)
                k2 = 0.425
            Case Else
                ' Here Kfi depends on the bar diameter over cnom; fi = 0.016 and cnom = 0.035 give
                ' 3.2.
                Kfi = 7 * Ast.fi / Ast.cm.cnom
                Hcteff = Min(2.5 * (h - Ast.d), Min((h - StdII.Z) / 3, h / 2))
                k2 = 0.425
        End Select

        Dim Areaeff As Single = Hcteff * Section.getbw(Ast.d)

        ' Rops is a divisor below, so Ast.Area must be non-zero before the call.
        Dim Rops As Single = Ast.Area / Areaeff

        srm = Kfi * Ast.cm.cnom + StdII.k1 * kr * k2 * Ast.fi / Rops

        ' The strain never falls below 0.6 sigma / Es; a stress of 200 with Es = 200000 gives at
        ' least 0.0006.
        esmecm = Max((StdII.Sigmastedge - kt * Concrete.fctm * (1 + alpha * Rops) / Rops) / Es, 0.6 * StdII.Sigmastedge / Es)


        Return srm * esmecm
    End Function
    ''' <summary>
    ''' Computes the StdI stresses. It removes the Ep*Es*Ast.Area force and its moment about
    ''' StdI.ztpid from NEd and MEd, then reads the linear distribution at the top fibre, the bottom
    ''' fibre at h and both steel layers. The steel stresses are scaled by the alpha that includes
    ''' (1 + fiEff).
    ''' </summary>
    Public Sub CalcSigmaStdI(ByRef NEd As Single, ByRef MEd As Single, ByRef h As Single, ByRef en As Single)
        Dim SigmaM As Single, SigmaNEd As Single, alpha As Single

        SigmaM = MEd - NEd * (StdI.ztpid + en) - Ep * Es * Ast.Area * (Ast.d - StdI.ztpid)
        SigmaNEd = NEd - Ep * Es * Ast.Area

        alpha = Es / Concrete.Ecm * (1 + fiEff)

        StdI.Sigmacc = SigmaNEd / StdI.Areaid - SigmaM / StdI.Iyid * StdI.ztpid
        StdI.Sigmact = SigmaNEd / StdI.Areaid + SigmaM / StdI.Iyid * (h - StdI.ztpid)
        StdI.Sigmasc = (SigmaNEd / StdI.Areaid - SigmaM / StdI.Iyid * (StdI.ztpid - Asc.d)) * alpha
        StdI.Sigmast = (SigmaNEd / StdI.Areaid + SigmaM / StdI.Iyid * (Ast.d - StdI.ztpid)) * alpha

    End Sub
    ''' <summary>
    ''' Replaces Asc with AsBottom and Ast with AsTop before filling StdI, whatever side was set
    ''' earlier.
    ''' </summary>
    Public Sub CalcStiffnesStdI(h As Single)
        Asc = AsBottom
        Ast = AsTop
        CalcIyid(h, StdI)

    End Sub
    ''' <summary>
    ''' Builds the transformed section about the top edge. Strips 1 to kiLast, centred at (i - 0.5)
    ''' dz, give the concrete area, centroid and own inertia. Asc is weighted alpha - 1, and Ast is
    ''' weighted alpha - 1 when it lies inside zcon and alpha when it lies below. Within one strip
    ''' no concrete is counted, and the concrete centroid sits midway between the layers.
    ''' </summary>
    Private Sub CalcIyid(ByRef zcon As Single, std As clsSectionConcreteSLSStdI)
        Dim zConBase As Single, Iy As Single, Isum As Single, deltaztp As Single, dAACon As Single, zdaAACon As Single, Areacon As Single

        Dim delta_Iy As Single, delta_ztp As Single, zconid As Single, deltaztpAA As Single, Ettfaktorccon As Single, Ettfaktorcstr As Single, Ettfaktorctop As Single
        Dim alpha As Single = Es / Concrete.Ecm * (1 + fiEff)
        Dim kiLast As Integer


        Areacon = 0
        zConBase = 0
        Iy = 0

        delta_Iy = 0
        delta_ztp = 0

        If zcon > Section.dz Then
            ' Round rounds half to even, so zcon/dz = 2.5 gives 2 strips.
            kiLast = Min(Round(zcon / Section.dz), Section.ndz - 1)
            zconid = 0
            Areacon = 0
            zConBase = 0
            Iy = 0
            deltaztpAA = 0
            For i As Integer = 1 To kiLast
                deltaztp = (i - 0.5) * Section.dz
                dAACon = Section.Bredd(i) * Section.dz
                Areacon += dAACon
                zdaAACon = deltaztp * dAACon
                zConBase += zdaAACon
                Iy += deltaztp * zdaAACon

            Next
            zconid = zConBase / Areacon
            Isum = Iy - Areacon * zconid ^ 2
            delta_Iy = Isum
        Else
            zconid = (Asc.d + Ast.d) / 2
            delta_Iy = 0
        End If

        If Asc.Area + Ast.Area > 0.000001 Then
            delta_ztp = (Asc.Area * (Asc.d - zconid) ^ 2 + Ast.Area * (Ast.d - zconid) ^ 2)
        Else
            delta_ztp = 0
        End If

        Ettfaktorccon = alpha - 1


        If zcon > Ast.d Then
            Ettfaktorcstr = alpha - 1
        Else
            Ettfaktorcstr = alpha
        End If

        std.Areaid = Areacon + Asc.Area * Ettfaktorccon + Ast.Area * Ettfaktorcstr
        std.ztpid = (zConBase + Asc.d * Asc.Area * Ettfaktorccon + Ast.d * Ast.Area * Ettfaktorcstr) / std.Areaid

        ' Parallel-axis sum: the concrete's own inertia plus each area times its squared distance
        ' to ztpid.
        std.Iyid = delta_Iy + Areacon * (zconid - std.ztpid) ^ 2 + Asc.Area * Ettfaktorccon * (std.ztpid - Asc.d) ^ 2 + Ast.Area * Ettfaktorcstr * (Ast.d - std.ztpid) ^ 2

    End Sub
    ''' <summary>
    ''' Compares the tension-face stress at h - ztpid, taken from StdI with the Ep force and its
    ''' moment removed, against fct. With Zeta near zero the limit is fctm and knm is 1. Otherwise
    ''' knm = max(1, 1.6 - h) and fct = knm fctm / Zeta, so h = 0.3 and Zeta = 1.5 give knm 1.3 and
    ''' fct 0.867 fctm. The axial part is scaled by knm only when NEd is not negative.
    ''' </summary>
    Public Function isStdI(ByRef NEd As Single, ByRef MEd As Single, ByRef h As Single, ByRef en As Single) As Boolean
        Dim NEdAc As Single, kc As Single, MEdAc As Single, knm As Single, fct As Single
        NEdAc = (NEd - Ep * Es * Ast.Area)
        NEdAc = NEdAc / StdI.Areaid
        MEdAc = (MEd - NEd * (en + StdI.ztpid) - Ep * Es * Ast.Area * (Ast.d - StdI.ztpid)) / StdI.Iyid * (h - StdI.ztpid)

        If Abs(Zeta) < 0.0001 Then
            fct = Concrete.fctm : knm = 1
        Else
            knm = Max(1, 1.6 - h)
            fct = knm * Concrete.fctm / Zeta
        End If


        If NEd < 0 Then
            isStdI = NEdAc + MEdAc <= fct
        Else
            isStdI = knm * NEdAc + MEdAc <= fct
        End If

    End Function
    ''' <summary>
    ''' Same test as isStdI, but without the Ep terms and with the fixed limit 0.05 knm in place of
    ''' fctm / Zeta.
    ''' </summary>
    Public Function isStdIFatigue(ByRef NEd As Single, ByRef MEd As Single, ByRef h As Single, ByRef en As Single) As Boolean
        Dim NEdAc As Single, MEdAc As Single, knm As Single, fct As Single

        knm = Max(1, 1.6 - h)
        fct = knm * 0.05

        NEdAc = (NEd)

        NEdAc = NEdAc / StdI.Areaid
        MEdAc = (MEd - NEd * (en + StdI.ztpid)) / StdI.Iyid * (h - StdI.ztpid)

        If NEd < 0 Then
            isStdIFatigue = NEdAc + MEdAc <= fct
        Else
            isStdIFatigue = knm * NEdAc + MEdAc <= fct
        End If

    End Function
    ''' <summary>
    ''' Solves the isStdI inequality for the moment at equality. MEd &gt; Mdcracked therefore holds
    ''' exactly when isStdI would be false, for the same StdI and Zeta and with h - ztpid &gt; 0.
    ''' </summary>
    Public Function CalcMdcracked(ByRef NEd As Single, ByRef h As Single, ByRef en As Single) As Single
        Dim fct As Single, Sigmanc As Single, knm As Single

        Sigmanc = (NEd - Ep * Es * Ast.Area)
        Sigmanc = Sigmanc / StdI.Areaid

        If Abs(Zeta) < 0.0001 Then
            fct = Concrete.fctm : knm = 1
        Else
            knm = Max(1, 1.6 - h)
            fct = knm * Concrete.fctm / Zeta
        End If
        If NEd < 0 Then
            CalcMdcracked = (fct - Sigmanc) * StdI.Iyid / (h - StdI.ztpid) + NEd * (en + StdI.ztpid) + Ep * Es * Ast.Area * (Ast.d - StdI.ztpid)
        Else
            CalcMdcracked = (fct - knm * Sigmanc) * StdI.Iyid / (h - StdI.ztpid) + NEd * (en + StdI.ztpid) + Ep * Es * Ast.Area * (Ast.d - StdI.ztpid)
        End If

    End Function

    ''' <summary>
    ''' Stress left before the limit knm fctm / Zeta; as in isStdI, Sigman is scaled by knm only
    ''' when it is not negative.
    ''' </summary>
    Public Function SigmaMsr(ByRef h As Single, ByRef Sigman As Single) As Single
        Dim knm As Single
        knm = Max(1, 1.6 - h)
        If Sigman < 0 Then
            SigmaMsr = knm * Concrete.fctm / Zeta - Sigman
        Else
            SigmaMsr = (knm * Concrete.fctm / Zeta) - knm * Sigman
        End If
    End Function
    ''' <summary>
    ''' Divides the moment about the StdI centroid by Ecm / (1 + fiEff) times Iyid, and h is not
    ''' used; KII does the same with StdII.
    ''' </summary>
    Public Function KI(ByRef NEd As Single, ByRef MEd As Single, ByRef h As Single, ByRef en As Single) As Single
        Dim MEdRed As Single
        MEdRed = (MEd - NEd * (en + StdI.ztpid))
        KI = (1 + fiEff) * MEdRed / (Concrete.Ecm * StdI.Iyid)
    End Function

    Public Function KII(ByRef NEd As Single, ByRef MEd As Single, ByRef h As Single, ByRef en As Single) As Single
        Dim MEdRed As Single
        MEdRed = (MEd - NEd * (en + StdII.ztpid))
        KII = (1 + fiEff) * MEdRed / (Concrete.Ecm * StdII.Iyid)
    End Function
    ''' <summary>
    ''' Mr/MEd = 0.5 gives 0.875. An MEd below 0.0001 in magnitude returns 1 to avoid dividing by
    ''' zero. The result is not clamped, so Mr above about 1.41 MEd gives a negative value.
    ''' </summary>
    Public Function ksi(ByRef MEd As Single, ByRef Mr As Single) As Single
        If Abs(MEd) > 0.0001 Then
            ksi = 1 - 0.5 * (Mr / MEd) ^ 2
        Else
            ksi = 1
        End If
    End Function

    ''' <summary>
    ''' Same factor as knm elsewhere: h = 0.4 gives 1.2, and any h of 0.6 or more gives 1.
    ''' </summary>
    Public Function k(h As Single) As Single
        k = Max(1, 1.6 - h)
    End Function

    ''' <summary>
    ''' Returns 0.6 for every Nad setting, and k2_72 likewise returns 0.45.
    ''' </summary>
    Function k1_72() As Single
        Select Case clsEcNad.Nad
            Case enumEcNad.eNorway
                k1_72 = 0.6
            Case Else
                k1_72 = 0.6
        End Select
    End Function
    Function k2_72() As Single
        Select Case clsEcNad.Nad
            Case enumEcNad.eNorway
                k2_72 = 0.45
            Case Else
                k2_72 = 0.45
        End Select
    End Function

    ''' <summary>
    ''' Returns 1 under the Swedish setting and 0.8 otherwise.
    ''' </summary>
    Function k3_72() As Single
        If clsEcNad.NadSweden Then
            k3_72 = 1
        ElseIf clsEcNad.NadNorway Then
            k3_72 = 0.8
        Else
            k3_72 = 0.8
        End If
    End Function
#End Region
End Class
