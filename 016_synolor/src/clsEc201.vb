''' <summary>
''' Sets up and runs a reinforced concrete section design and presents its results. clsEc201 builds
''' top and bottom rebar and stirrups from the material input, then hands them with the section and
''' ultimate forces to a dimensioning object. From that run it keeps the lever arm, the depths and
''' areas of both sides, and a combined bar list for drawing. clsGraphics scales the section held by
''' cyraDex.Construction into a window and draws it, with or without those bars. clsCm derives
''' cover, bar spacing and candidate layer positions, measured down from the top face, for one side
''' of a section. calc must run before Report, because the report reads the stored lever arm and
''' areas.
''' </summary>
Public Class clsEc201
    Public BetongMaterial As New clsConcreteMaterial
    Public Snittkrafter As New clsSnittKrafter
    Public Tvarsnitt As New clsSection
    Public AntalJarnPerLager As New clsRebarArrange
    Public DimMetod As New clsSecDimMethod
    Public Graphics As New clsGraphics
    Public OkMiljo As New clsSS137010
    Public UkMiljo As New clsSS137010
    Public DrawReinforcement As New clsDrawReinforcement
    Public SectionDimConcrete As New clsSectionConcreteULS
    Public AsTop As New clsRebar
    Public AsBottom As New clsRebar
    Public Stirrups As New clsStirrup
    Public AsResult As New clsAsCalcBuffer(AsTop, AsBottom)
    ''' <summary>
    ''' Lever arm copied from the last calc run for ReportResult; it stays zero until calc has run
    ''' once.
    ''' </summary>
    Protected Z As Single

    Public Overridable Sub Initialize()
        OkMiljo.Kant = enumKant.eok
        UkMiljo.Kant = enumKant.euk
    End Sub

    Public Function Modifierad() As Boolean
        ' The flags are read before calc and SetIndataParam run, so the result describes the input
        ' as it was on entry. Or does not short-circuit, so every listed Modifierad call is made;
        ' DimMetod and the two environment objects are not checked.
        Modifierad = BetongMaterial.Modifierad() Or Snittkrafter.Modifierad() Or
       Tvarsnitt.Modifierad() Or AntalJarnPerLager.Modifierad()
        ' Recalculation happens on every call whether or not anything changed, and its Boolean
        ' result is dropped.
        calc()
        Call SetIndataParam()
        Modifierad = Modifierad
    End Function

    Public Overridable Sub SetIndataParam()
        BetongMaterial.SetIndataParam()
        Snittkrafter.SetIndataParam()
        Tvarsnitt.SetIndataParam()
        AntalJarnPerLager.SetIndataParam()
        DimMetod.SetIndataParam()
        OkMiljo.SetIndataParam()
        UkMiljo.SetIndataParam()
    End Sub

    Public Overridable Sub GetIndataParam()
        BetongMaterial.GetIndataParam()
        Snittkrafter.GetIndataParam()
        Tvarsnitt.GetIndataParam()
        AntalJarnPerLager.GetIndataParam()
        DimMetod.GetIndataParam()
        OkMiljo.GetIndataParam()
        UkMiljo.GetIndataParam()
    End Sub

    Public Overridable Function calc() As Boolean
        With BetongMaterial
            ' Argument order matches clsCm.Init's (side, h, fi, cminbdur, fistirrup, dg): section
            ' height, main bar diameter, cover, stirrup diameter, then Dmax.
            AsTop.Init(enumSectionSide.eTop, Tvarsnitt.h.num, .ArmeringOk.diam.num, .CmOk.num, .ArmeringByg.diam.num, .Dmax.num)
            AsTop.Desc = .ArmeringOk.Lista.text
            AsBottom.Init(enumSectionSide.eBottom, Tvarsnitt.h.num, .ArmeringUk.diam.num, .CmUk.num, .ArmeringByg.diam.num, .Dmax.num)
            AsBottom.Desc = .ArmeringUk.Lista.text
            Stirrups.Init(.ArmeringByg.diam.num)
            Stirrups.Desc = .ArmeringByg.Lista.text
        End With
        ' Ultimate design forces; both are divided by 1000 before dimensioning, so an MEd of
        ' 150000 is passed as 150.
        Dim MEd As Single
        Dim NEd As Single
        With Snittkrafter
            MEd = .SMdBrott.num
            NEd = .SNdBrott.num
        End With
        With SectionDimConcrete
            .AsTop = AsTop
            .AsBottom = AsBottom
            .Section = Tvarsnitt
            ' The section is generated after it is assigned, so the dimensioning calls below read
            ' geometry built from the current input.
            .Section.GenSection()
            .Concrete = BetongMaterial.Betong
            Dim eStatus As enumRebarStatusCode
            Select Case DimMetod.eSecDimMethod
                Case enumSecDimMethod.Dimension
                    eStatus = .SingleReinforced(NEd / 1000, MEd / 1000, .Section.h.num, Snittkrafter.en.num)
                Case enumSecDimMethod.Given
                    eStatus = .CompressionBarsGiven(NEd / 1000, MEd / 1000, .Section.h.num, Snittkrafter.en.num, DimMetod.NoOfBars.num)
                Case enumSecDimMethod.Symmetric
                    eStatus = .Symmetric(NEd / 1000, MEd / 1000, .Section.h.num, Snittkrafter.en.num)
            End Select
            ' Stored even when the status is not Ok, so a later report shows values from a failed
            ' run.
            Z = .BendingData.z
            ' Both sides' effective depths and areas are saved under index 1 for the result
            ' report.
            AsResult.DataAccess(1, .AsTop.d, .AsTop.Area, .AsBottom.d, .AsBottom.Area, "SAVE")
            ' A new list is built on each run so bars from earlier runs don't pile up; top bars
            ' are added before bottom bars.
            DrawReinforcement.bars = Nothing
            DrawReinforcement.bars = New List(Of TypeBar)
            For Each bar As TypeBar In .AsTop.GetListOfBars(.Section)
                DrawReinforcement.bars.Add(bar)
            Next
            For Each bar As TypeBar In .AsBottom.GetListOfBars(.Section)
                DrawReinforcement.bars.Add(bar)
            Next
            If eStatus = enumRebarStatusCode.Ok Then
                Return True
            Else
                ' On failure a critical message box shows the status text, and False is returned.
                ' The stored results and bars are kept.
                MsgBox("Calc: " & clsRebar_bas.RebarStatusCode(eStatus), MsgBoxStyle.Critical)
                Return False
            End If
        End With
    End Function

    ''' <summary>
    ''' The heading comes first, then input, then results. The results depend on Z and AsResult from
    ''' the last calc.
    ''' </summary>
    Public Overridable Sub Report()
        cyraDex.Doc.AddRub("Drag- & tryckarmering")
        ReportInput()
        ReportResult()
    End Sub

    Public Overridable Sub ReportInput()
        ' Uses the rebar objects held by SectionDimConcrete, which calc points at AsTop and
        ' AsBottom.
        BetongMaterial.UtMaterial(SectionDimConcrete.AsTop, SectionDimConcrete.AsBottom, Stirrups)
        Tvarsnitt.Report()
    End Sub

    Protected Sub ReportResult()
        With Snittkrafter
            AsResult.Report(.SNdBrott.num, .SMdBrott.num, Snittkrafter.en.num, Tvarsnitt, Z)
        End With
    End Sub
End Class
#Region "graphic"
Public Class clsGraphics
    Inherits clsGraphics_bas
    Private xyscalegeom As Single
    Private xstart As Single = 10.0!
    Private zstart As Single
    ''' <summary>
    ''' Selects which picture Create draws; it is set only through the write-only Diagram property.
    ''' </summary>
    Private m_diagram As enumGraphics
    Public WriteOnly Property Diagram() As enumGraphics
        Set(ByVal Value As enumGraphics)
            m_diagram = Value
        End Set
    End Property

    ''' <summary>
    ''' Exits without drawing when Valid rejects the window size. Each case scales the section to
    ''' 80% of the window and centres it horizontally. zstart moves up by zmitt so the section
    ''' middle lands mid-window: a 400-high window with zmitt 100 gives zstart 100. Bars reuse the
    ''' section's xyscale so they line up with the outline.
    ''' </summary>
    Public Overrides Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject), Optional clipboard As Boolean = False)
        If Not Valid(xwindow, zwindow) Then Exit Sub
        ' This 3% margin remains only when no drawing case overwrites xstart, such as printer
        ' pages other than 1.
        xstart = CSng(xwindow * 0.03)
        Select Case m_diagram
            Case enumGraphics.ePaintMain
                drawObjects.Clear()
                With cyraDex.Construction
                    .Tvarsnitt.SetScale(CInt(0.8 * xwindow), CInt(0.8 * zwindow))
                    xstart = CSng(0.5 * xwindow)
                    zstart = CSng(0.5 * zwindow - .Tvarsnitt.zmitt)
                    .Tvarsnitt.Graphics(CInt(xstart), CInt(zstart), drawObjects)
                    .DrawReinforcement.DrawBars(CInt(xstart), CInt(zstart), .Tvarsnitt.xyscale, drawObjects)
                End With
            Case enumGraphics.eSection
                drawObjects.Clear()
                With cyraDex.Construction
                    .Tvarsnitt.SetScale(CInt(0.8 * xwindow), CInt(0.8 * zwindow))
                    xstart = CSng(0.5 * xwindow)
                    zstart = CSng(0.5 * zwindow - .Tvarsnitt.zmitt)
                    .Tvarsnitt.Graphics(CInt(xstart), CInt(zstart), drawObjects)
                End With
            Case enumGraphics.ePrinter
                ' Printer output draws only on page 1 and adds to drawObjects without clearing it
                ' first.
                Select Case pageNumber
                    Case 1
                        With cyraDex.Construction
                            .Tvarsnitt.SetScale(CInt(0.8 * xwindow), CInt(0.8 * zwindow))
                            xstart = CSng(0.5 * xwindow)
                            zstart = CSng(0.5 * zwindow - .Tvarsnitt.zmitt)
                            .Tvarsnitt.Graphics(CInt(xstart), CInt(zstart), drawObjects)
                            .DrawReinforcement.DrawBars(CInt(xstart), CInt(zstart), .Tvarsnitt.xyscale, drawObjects)
                        End With
                End Select
        End Select
    End Sub
End Class
#End Region
Public Class clsCm
    ''' <summary>
    ''' These defaults apply only until an Init call overwrites them.
    ''' </summary>
    Public maxlayers As Integer = 15
    Public cnom As Single = 0.035
    Public side As Single = 0.035
    Public horizontel As Single = 0.032
    Public vertical As Single = 0.032
    Public castspace As Boolean = True
    ''' <summary>
    ''' Candidate layer centre positions measured from the top face; entry 0 is nearest the cover
    ''' side being filled.
    ''' </summary>
    Public ztp As New List(Of Single)
    Public eSectionSide As enumSectionSide
    Public cmin_b As Single
    Public cmin_dur As Single
    ''' <summary>
    ''' Margin added to the bar-diameter cover requirement before it is compared with the durability
    ''' cover.
    ''' </summary>
    Public Const dcdev As Single = 0.01
    Private h As Single
    Private fi As Single
    Private meSectionTension As enumSectionTensionSide = enumSectionTensionSide.eBottom
    Public Sub New()

    End Sub
    Public Sub New(ByVal eSectionSide As enumSectionSide, ByVal h As Single, ByVal fi As Single, ByVal cminbdur As Single, ByVal fistirrup As Single, ByVal dg As Single)
        Call Init(eSectionSide, h, fi, cminbdur, fistirrup, dg)
    End Sub
    ''' <summary>
    ''' cnom = max(fi + 0.01, cminbdur + fistirrup) when clsSecType.beam is set, else max(fi + 0.01,
    ''' cminbdur). For example fi 0.016, cminbdur 0.025 and stirrup 0.008 in a beam give max(0.026,
    ''' 0.033) = 0.033. Spacing is max(fi, dg + 0.005, 0.02), so dg 0.016 gives 0.021.
    ''' </summary>
    Public Sub Init(ByVal eSectionSide As enumSectionSide, ByVal h As Single, ByVal fi As Single, ByVal cminbdur As Single, ByVal fistirrup As Single, ByVal dg As Single)
        cmin_b = fi
        cmin_dur = cminbdur
        Me.eSectionSide = eSectionSide
        Me.h = h
        Me.fi = fi
        cnom = cmin_b + dcdev
        If clsSecType.beam Then
            cnom = System.Math.Max(cnom, (cminbdur + fistirrup))
        Else
            cnom = System.Math.Max(cnom, cminbdur)
        End If
        side = cnom
        horizontel = fi
        vertical = fi

        horizontel = System.Math.Max(horizontel, System.Math.Max(dg + 0.005, 0.02))
        vertical = System.Math.Max(vertical, System.Math.Max(dg + 0.005, 0.02))
        ' The field is set directly, bypassing the property's change check, so ztp is always
        ' rebuilt for bottom tension.
        meSectionTension = enumSectionTensionSide.eBottom
        Call TensionBottom()
    End Sub
    ''' <summary>
    ''' Like Init, except the secondary bar diameter is added to the durability cover without a beam
    ''' check.
    ''' </summary>
    Public Sub InitSlab(ByVal eSectionSide As enumSectionSide, ByVal h As Single, ByVal fi As Single, ByVal cminbdur As Single, ByVal fisec As Single, ByVal dg As Single)
        cmin_b = fi
        cmin_dur = cminbdur
        Me.eSectionSide = eSectionSide
        Me.h = h
        Me.fi = fi
        cnom = cmin_b + dcdev
        cnom = System.Math.Max(cnom, (cminbdur + fisec))
        side = cnom
        horizontel = fi
        vertical = fi
        horizontel = System.Math.Max(horizontel, System.Math.Max(dg + 0.005, 0.02))
        vertical = System.Math.Max(vertical, System.Math.Max(dg + 0.005, 0.02))
        meSectionTension = enumSectionTensionSide.eBottom
        Call TensionBottom()
    End Sub
    ''' <summary>
    ''' Cover comes from the effective depth instead: min(h - d, d), so h 0.5 and d 0.45 give 0.05.
    ''' With fi 0, layers start exactly at the cover, and spacing keeps its earlier values.
    ''' </summary>
    Public Sub Init(ByVal eSectionSide As enumSectionSide, ByVal h As Single, ByVal d As Single)
        Me.eSectionSide = eSectionSide
        Me.h = h
        fi = 0
        cnom = System.Math.Min(h - d, d)
        side = cnom
        meSectionTension = enumSectionTensionSide.eBottom
        Call TensionBottom()
    End Sub
    ''' <summary>
    ''' Only the height changes; cover, spacing and diameter keep their earlier values while the
    ''' layers are rebuilt.
    ''' </summary>
    Public Sub Init(ByVal h As Single)
        Me.h = h
        meSectionTension = enumSectionTensionSide.eBottom
        Call TensionBottom()
    End Sub
    Public Property eSectionTension() As enumSectionTensionSide
        Get
            Return meSectionTension
        End Get
        Set(ByVal Value As enumSectionTensionSide)
            ' Layers are rebuilt only when the side actually changes. Tension on top makes a
            ' top-side object fill from the bottom face, and the reverse.
            If meSectionTension <> Value Then
                meSectionTension = Value
                Select Case meSectionTension
                    Case enumSectionTensionSide.eTop
                        Call TensionTop()
                    Case Else
                        Call TensionBottom()
                End Select
            End If
        End Set
    End Property
    Private Sub TensionBottom()
        If eSectionSide = enumSectionSide.eTop Then
            Call Top()
        Else
            Call Bottom()
        End If
    End Sub
    Private Sub TensionTop()
        If eSectionSide = enumSectionSide.eTop Then
            Call Bottom()
        Else
            Call Top()
        End If
    End Sub
    ''' <summary>
    ''' Layer k sits at cnom + fi/2 + k·(vertical + fi). With cnom 0.033, fi 0.016, vertical 0.021
    ''' and h 0.1 this gives 0.041, 0.078, then 0.115, which passes h - vertical and stops the loop
    ''' with maxlayers 2. The list keeps maxlayers + 1 entries, including the one that met the stop
    ''' test, and is capped at 15.
    ''' </summary>
    Private Sub Top()
        ztp.Clear()
        ztp.Add(cnom + fi / 2)
        maxlayers = 0
        Do
            ztp.Add(ztp(maxlayers) + vertical + fi)
            maxlayers += 1
        Loop Until ztp(maxlayers) > h - vertical Or maxlayers = 15
    End Sub
    ''' <summary>
    ''' Mirror of Top: positions step down from h - cnom - fi/2 until one falls below vertical or 15
    ''' steps are taken.
    ''' </summary>
    Private Sub Bottom()
        ztp.Clear()
        ztp.Add(h - cnom - fi / 2)
        maxlayers = 0
        Do
            ztp.Add(ztp(maxlayers) - vertical - fi)
            maxlayers += 1
        Loop Until ztp(maxlayers) < vertical Or maxlayers = 15
    End Sub
    ''' <summary>
    ''' Fills indices 1 to 4 and leaves index 0 untouched, so the array needs at least five
    ''' elements.
    ''' </summary>
    Public Sub GetCmv(ByVal Cmv() As Single)
        Cmv(1) = cnom
        Cmv(2) = side
        Cmv(3) = horizontel
        Cmv(4) = vertical
    End Sub
End Class
