' Computes the crack width of a reinforced concrete section under service loads and writes the
' input and results to a report. calc is the centre: it builds the section, sets up the top and
' bottom reinforcement and the stirrups from the material settings, hands everything to the SLS
' crack-width object, and rebuilds the bar list used for drawing. report only reads what calc left
' behind, so calc must run first. clsGraphics draws the section and those bars for the screen or
' the printer, reaching them through cyraDex.Construction.
Option Explicit On
Imports System.Math
Imports System.Runtime.InteropServices

Public Class clsEc204

    Public BetongMaterial As New clsConcreteMaterial
    Public SnittKrafter As New clsSnittKrafter
    Public Tvarsnitt As New clsSection
    Public Parametrar As New clsParam
    Public AntalJarnPerLager As New clsRebarArrange
    Public SS137010 As New clsSS137010
    Public Graphics As New clsGraphics

    Public OkMiljo As New clsSS137010
    Public UkMiljo As New clsSS137010


    Public DrawReinforcment As New clsDrawReinforcement


    Public AsTop As New clsRebar
    Public AsBottom As New clsRebar
    Public Stirrups As New clsStirrup

    'Variables for SLS-concrete
    Public SectionDimConcreteSLS As New clsSectionConcreteSLS
    Public eSLSStatusCode As enumSLSStatusCode

    ''' <summary>
    ''' Each rebar object is bound to its input parameter before its own initialize runs. The two
    ''' environment objects are assigned the top and bottom edges here.
    ''' </summary>
    Public Sub Initialize()
        AsTop.eInPar = enumInPar.eArmering_mangd_Ok_Lager
        AsTop.initialize()

        AsBottom.eInPar = enumInPar.eArmering_mangd_Uk_Lager
        AsBottom.initialize()

        AsBottom.Jarn(0).num = 4

        OkMiljo.Kant = enumKant.eok
        UkMiljo.Kant = enumKant.euk

    End Sub

    ''' <summary>
    ''' Or, unlike OrElse, evaluates every Modifierad call. After that, calc and SetIndataParam run
    ''' whatever the result is.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Modifierad = BetongMaterial.Modifierad() Or
                     SnittKrafter.Modifierad() Or
                     Tvarsnitt.Modifierad() Or
                     AsTop.Modifierad() Or
                     AsBottom.Modifierad()
        calc()
        SetIndataParam()

    End Function


    ''' <summary>
    ''' Forwards to each input-holding part in a fixed order. Stirrups and SectionDimConcreteSLS are
    ''' not included.
    ''' </summary>
    Public Sub SetIndataParam()

        BetongMaterial.SetIndataParam()
        SnittKrafter.SetIndataParam()

        Tvarsnitt.SetIndataParam()
        AntalJarnPerLager.SetIndataParam()

        AsTop.SetIndataParam()
        AsBottom.SetIndataParam()


        Parametrar.SetIndataParam()

        OkMiljo.SetIndataParam()
        UkMiljo.SetIndataParam()

    End Sub

    ''' <summary>
    ''' Mirrors SetIndataParam, calling the same parts in the same order.
    ''' </summary>
    Public Sub GetIndataParam()
        BetongMaterial.GetIndataParam()
        SnittKrafter.GetIndataParam()

        Tvarsnitt.GetIndataParam()
        AntalJarnPerLager.GetIndataParam()

        AsTop.GetIndataParam()
        AsBottom.GetIndataParam()


        Parametrar.GetIndataParam()

        OkMiljo.GetIndataParam()
        UkMiljo.GetIndataParam()

    End Sub

    ''' <summary>
    ''' Always returns True. Its result is held in fields: eSLSStatusCode, SectionDimConcreteSLS and
    ''' DrawReinforcment.bars.
    ''' </summary>
    Public Function calc() As Boolean
        'Bestämma minsta area
        ' GenSection sets clsSecType, which decides whether SetCalcRebars reads bars or spacings.
        Tvarsnitt.GenSection()
        ' Both rebar layers take section height, bar diameter, cover, stirrup diameter and Dmax.
        ' They must be set up after GenSection so that h and the section type are current.
        With BetongMaterial
            AsTop.Init(enumSectionSide.eTop, Tvarsnitt.h.num, .ArmeringOk.diam.num, .CmOk.num, .ArmeringByg.diam.num, .Dmax.num)
            AsTop.Desc = .ArmeringOk.Lista.text
            AsTop.SetCalcRebars()

            AsBottom.Init(enumSectionSide.eBottom, Tvarsnitt.h.num, .ArmeringUk.diam.num, .CmUk.num, .ArmeringByg.diam.num, .Dmax.num)
            AsBottom.Desc = .ArmeringUk.Lista.text
            AsBottom.SetCalcRebars()

            Stirrups.Init(.ArmeringByg.diam.num)
            Stirrups.Desc = .ArmeringByg.Lista.text

        End With

        'Kalkylera sprickbredd
        With SectionDimConcreteSLS
            ' The crack calculation gets the rebar layers and the section itself, and report reads
            ' them back through these properties.
            .AsTop = AsTop
            .AsBottom = AsBottom
            .Section = Tvarsnitt
            .Section.GenSection()

            .Concrete = BetongMaterial.Betong
            .Zeta = Parametrar.ZetaUk.num
            ' CalcCrackWidth takes Zeta from the edge in tension, so both edges get the entered value.
            .Zetatop = .Zeta : .Zetabottom = .Zeta
            .kt = Parametrar.kt.num
            .fiEff = Parametrar.FIeff.num
            ' Es is entered in GPa and passed on as MPa, ep in ‰ as strain; ecs is only reported, in ‰.
            .Es = Parametrar.Es.num * 1000 : .Ep = Parametrar.ep.num / 1000 : .ecs = Parametrar.ecs.num
            .wkmaxtop = Parametrar.wkmaxOk.num
            .wkmaxbottom = Parametrar.wkmaxUk.num

            ' Service loads are entered in kN and kNm, and the divisions by 1000 pass them in MN
            ' and MNm, so 150 kNm becomes 0.15. The eccentricity en is passed unchanged and is
            ' printed in mm after multiplying by 1000.
            eSLSStatusCode = .CalcCrackWidth(SnittKrafter.SNdBruks.num / 1000,
                                                   SnittKrafter.SMdBruks.num / 1000,
                                                   Tvarsnitt.h.num, SnittKrafter.en.num)

            'Draw bars
            DrawReinforcment.bars = Nothing
            ' The list is rebuilt on every calc, so bars from an earlier run never remain.
            DrawReinforcment.bars = New List(Of TypeBar)
            ' A layer with zero area adds no bars. Its bar positions come from the current section
            ' geometry.
            If AsTop.Area > 0 Then
                For Each bar As TypeBar In AsTop.GetListOfBars(Tvarsnitt)
                    DrawReinforcment.bars.Add(bar)
                Next
            End If
            If AsBottom.Area > 0 Then
                For Each bar As TypeBar In AsBottom.GetListOfBars(Tvarsnitt)
                    DrawReinforcment.bars.Add(bar)
                Next
            End If

        End With

        calc = True

    End Function


    ''' <summary>
    ''' Prints the forces, parameters, reinforcement and crack results, in that order, to
    ''' cyraDex.Doc. Every value is read from fields filled by the last calc.
    ''' </summary>
    Public Sub report()

            Dim text1() As String = {"Sprickbredd enligt............................................@",
                                     "Krafter+parametrar............................................@",
                                     "Moment, Md (Positiv dragen underkant).............. -----.-",
                                     "Normalkraft, Nd (Positiv draget tvärsnitt)......... -----.- ",
                                     "Normalkraftens excentricitet, e (Pos uppåt från ÖK) ----- ",
                                     "kt................................................. --.-- ",
                                     "Spricksäkerhetsfaktor, zeta........................ --.--",
                                     "Effektivt kryptal, FIeff........................... --.--",
                                     "Betongens slutkrympning, ecs ...................... --.--",
                                     "Elastisitetsmodul armering, Es..................... ---.-",
                                     "Töjning i förespänd armering, ep................... --.-"}
            Dim text2() As String = {"Armeringsmängder .............................................@",
                                     "Kant   Antal järn i lager nummer..............................@",
                                     "Kant   Delning i respektive lager..............................",
                                     " -       1    2    3    4    5    6    7    8    9   10       "}

            Dim text4() As String = {"Tvärsnittet är osprucket.@",
                                     "Sektionens sprickmoment är........................  "}

            Dim text5() As String = {"Redovisning sprickbredd.@",
                                     "    k1   srm    Msr    z   Sigma,st  esm-ecm   wk   ",
                                     "         mm     kNm    mm     MPa       ‰      mm  "}

            cyraDex.Doc.AddText(text1(0))

            ' The materials section uses the rebar objects held by the SLS object, so it shows
            ' what the crack calculation actually used.
            BetongMaterial.UtMaterial(SectionDimConcreteSLS.AsTop, SectionDimConcreteSLS.AsBottom, Stirrups)

            'Tvärsnitt
            Tvarsnitt.Report()

            'Krafter och parametrar
            cyraDex.Doc.AddRows(2)
            cyraDex.Doc.AddText(text1(1))
            cyraDex.Doc.AddRows(1)

            ' The format lists pair one-to-one with the values. T53 tabs to a column so every
            ' value starts in the same place.
            cyraDex.Doc.AddWrite({"A", "T53", "F7.1", "A"}, {text1(2),
                                                            SnittKrafter.SMdBruks.num,
                                                            " kNm"})

            cyraDex.Doc.AddWrite({"A", "T53", "F7.1", "A"}, {text1(3),
                                                            SnittKrafter.SNdBruks.num,
                                                            " kN"})

            cyraDex.Doc.AddWrite({"A", "T53", "I5", "A"}, {text1(4),
                                                          Round(SnittKrafter.en.num * 1000),
                                                          " mm"})

            With (SectionDimConcreteSLS)
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddWrite({"A", "T53", "F6.2"}, {text1(5), .kt})
                cyraDex.Doc.AddWrite({"A", "T53", "F6.2"}, {text1(6), .Zeta})
                cyraDex.Doc.AddWrite({"A", "T53", "F6.2"}, {text1(7), .fiEff})
                cyraDex.Doc.AddWrite({"A", "T53", "F6.2", "A"}, {text1(8), .ecs, " ‰"})
                ' Es is printed in GPa and ep in ‰, undoing the conversions from calc.
                cyraDex.Doc.AddWrite({"A", "T53", "F6.2", "A"}, {text1(9), .Es * 0.001, " GPa"})
                cyraDex.Doc.AddWrite({"A", "T53", "F6.2", "A"}, {text1(10), .Ep * 1000, " ‰"})
            End With

            'Armering
            cyraDex.Doc.AddRows(2)
            cyraDex.Doc.AddText(text2(0))

            ' According to GenSection's type flag, beams get a heading for bar counts per layer
            ' and other sections get a heading for spacings.
            If clsSecType.beam Then
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(text2(1))
            Else
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(text2(2))
            End If

            cyraDex.Doc.AddText(text2(3))

            ' Starting from Nothing works because &= treats Nothing as an empty string. Each
            ' layer's text gets a trailing space so that it lines up under the layer numbers 1 to
            ' 10.
            Dim s As String = Nothing
            For Each ss As String In AsTop.LayerText
                s &= ss & " "
            Next
            cyraDex.Doc.AddWrite({"A", "T7", "A"}, {" ök", s})

            s = Nothing
            For Each ss As String In AsBottom.LayerText
                s &= ss & " "
            Next

            cyraDex.Doc.AddWrite({"A", "T7", "A"}, {" uk", s})

            Select Case eSLSStatusCode
                Case enumSLSStatusCode.I
                    cyraDex.Doc.AddRows(2)
                    cyraDex.Doc.AddText(text4(0))
                    cyraDex.Doc.AddRows(1)

                    With SectionDimConcreteSLS
                        ' Mdcracked is held in MNm and printed in kNm, so 0.12 prints as 120.
                        cyraDex.Doc.AddWrite({"A", "T53", "F6.0", "A"}, {text4(1),
                                                                        .StdII.Mdcracked * 1000,
                                                                        " kNm"})
                    End With

                Case enumSLSStatusCode.II
                    'Redovisning II
                    cyraDex.Doc.AddRows(2)
                    cyraDex.Doc.AddText(text5(0))
                    cyraDex.Doc.AddRows(1)
                    cyraDex.Doc.AddText(text5(1))
                    cyraDex.Doc.AddText(text5(2))
                    With SectionDimConcreteSLS
                        ' Lengths kept in metres (srm, Z, wk) and the strain difference are scaled
                        ' by 1000 to mm and ‰. For example, wk = 0.00018 prints as 0.18 mm.
                        cyraDex.Doc.AddWrite({"F7.2", "F5.0", "F8.1", "F6.0", "F8.1", "F10.2", "F7.2"},
                                            {.StdII.k1,
                                             Round(.srm * 1000),
                                             .StdII.Mdcracked * 1000,
                                             Round(.StdII.Z * 1000),
                                             .StdII.Sigmast,
                                             .esmecm * 1000,
                                             .wk() * 1000})
                    End With

            End Select
        End Sub
End Class

''' <summary>
''' Turns the section and reinforcement into draw objects. The kind of picture is chosen through
''' Diagram.
''' </summary>
Public Class clsGraphics
    Inherits clsGraphics_bas

    Private xyscalegeom As Single
    Private xstart As Single = 10!
    Private zstart As Single

    Private m_diagram As enumGraphics

    ''' <summary>
    ''' Write-only, so callers can select the view but not read it back. Create reads it to pick
    ''' what to draw.
    ''' </summary>
    Public WriteOnly Property Diagram As enumGraphics
        Set(value As enumGraphics)
            m_diagram = value
        End Set
    End Property

    ''' <summary>
    ''' Fills drawObjects for a window of the given size. Invalid window sizes produce nothing.
    ''' </summary>
    Overrides Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer,
                         ByVal drawObjects As List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)


        If Valid(xwindow, zwindow) = False Then Exit Sub

        ' Only a diagram value with no Case keeps this 3 % start. Every case below replaces it.
        xstart = xwindow * 0.03

        'Tvärsnitt
        Select Case m_diagram
            ' Main view: the section is scaled to fit 80 % of the window, centred horizontally,
            ' and shifted vertically by zmitt so its middle sits at the window's centre. The bars
            ' are drawn with the same origin and scale so they land inside the outline.
            Case enumGraphics.ePaintMain
                drawObjects.Clear()

                With cyraDex.Construction

                    .Tvarsnitt.SetScale(0.8 * xwindow, 0.8 * zwindow)
                    xstart = 0.5 * xwindow
                    zstart = 0.5 * zwindow - .Tvarsnitt.zmitt
                    .Tvarsnitt.Graphics(xstart, zstart, drawObjects)
                    .DrawReinforcment.DrawBars(xstart, zstart, .Tvarsnitt.xyscale, drawObjects)

                End With

            ' Same placement as the main view, but only the section outline is drawn.
            Case enumGraphics.eSection
                drawObjects.Clear()

                With cyraDex.Construction

                    .Tvarsnitt.SetScale(0.8 * xwindow, 0.8 * zwindow)
                    xstart = 0.5 * xwindow
                    zstart = 0.5 * zwindow - .Tvarsnitt.zmitt
                    .Tvarsnitt.Graphics(xstart, zstart, drawObjects)
                End With

            ' The printer view draws only on page 1 and, unlike the screen views, does not clear
            ' drawObjects first.
            Case enumGraphics.ePrinter
                Select Case pageNumber
                    Case 1

                        With cyraDex.Construction


                            .Tvarsnitt.SetScale(0.8 * xwindow, 0.8 * zwindow)
                            xstart = 0.5 * xwindow
                            zstart = 0.5 * zwindow - .Tvarsnitt.zmitt
                            .Tvarsnitt.Graphics(xstart, zstart, drawObjects)

                            .DrawReinforcment.DrawBars(xstart, zstart, .Tvarsnitt.xyscale, drawObjects)
                        End With

                End Select

        End Select

    End Sub

End Class
