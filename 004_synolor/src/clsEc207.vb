' Runs a shear check of a concrete section from entered loads and reinforcement and writes a
' report of the inputs and results. calc copies material and Indata values into the top and bottom
' rebar and stirrup objects. It hands them, with the section, to SectionDimConcrete for the shear
' design, then fills DrawReinforcment with the bars to draw. report reads the private load fields,
' AL and the design's stored results, so calc must run first.
Option Explicit On

Public Class clsEc207

    Public BetongMaterial As New clsConcreteMaterial
    Public Tvarsnitt As New clsSection
    Public DimMetod As New clsArmDimMetod
    Public Armeringsmangd As New clsArmeringsMangd
    Public Indata As New clsIndata
    Public Graphics As New clsGraphics
    Public OkMiljo As New clsSS137010
    Public UkMiljo As New clsSS137010

    Public SectionDimConcrete As New clsSectionConcreteULS
    Public AsTop As New clsRebar
    Public AsBottom As New clsRebar
    Public Stirrup As New clsStirrup
    Public DrawReinforcment As New clsDrawReinforcement

    Private AL As Single
    Private fAlpha As Single
    Private fTeta As Single
    Private KI As Single
    Private MEd As Single
    Private NEd As Single
    Private NEXC As Single
    Private VEd As Single
    Private VI As Single
    Private asv As Single
    Private KFVR As Single
    Private Beta As Single


    Public Sub Initialize()
        OkMiljo.Kant = enumKant.eok
        UkMiljo.Kant = enumKant.euk
    End Sub

    ''' <summary>
    ''' The OR of the three change flags is taken first; every call then also reruns calc and writes
    ''' the parameters back, whatever the result.
    ''' </summary>
    Public Function Modifierad() As Boolean
        ' Modifierad :    Sätts True om objektet modifierats
        ' Kontollerar om data har modifierats

        Modifierad = BetongMaterial.Modifierad Or Tvarsnitt.Modifierad Or Indata.Modifierad
        calc()
        SetIndataParam()

    End Function

    ''' <summary>
    ''' Forwards to each input-holding object in a fixed order; for Indata this writes each field
    ''' into cyraDex.InputParam under its own key.
    ''' </summary>
    Public Sub SetIndataParam()
        Armeringsmangd.SetIndataParam()
        Indata.SetIndataParam()
        BetongMaterial.SetIndataParam()
        Tvarsnitt.SetIndataParam()
        DimMetod.SetIndataParam()
        OkMiljo.SetIndataParam()
        UkMiljo.SetIndataParam()
    End Sub

    ''' <summary>
    ''' Mirror of SetIndataParam in the same order; Graphics and the design objects are not part of
    ''' either list.
    ''' </summary>
    Public Sub GetIndataParam()
        Armeringsmangd.GetIndataParam()
        Indata.GetIndataParam()
        BetongMaterial.GetIndataParam()
        Tvarsnitt.GetIndataParam()
        DimMetod.GetIndataParam()
        OkMiljo.GetIndataParam()
        UkMiljo.GetIndataParam()
    End Sub

    Public Function calc() As Boolean

        With BetongMaterial

            ' The layers and stirrup are rebuilt from the current material values before the
            ' Indata block, so the area, d and first-layer position below are written after Init.
            AsTop.Init(enumSectionSide.eTop, Tvarsnitt.h.num, .ArmeringOk.diam.num, .CmOk.num, .ArmeringByg.diam.num, .Dmax.num)
            AsTop.Desc = .ArmeringOk.Lista.text
            AsBottom.Init(enumSectionSide.eBottom, Tvarsnitt.h.num, .ArmeringUk.diam.num, .CmUk.num, .ArmeringByg.diam.num, .Dmax.num)
            AsBottom.Desc = .ArmeringUk.Lista.text
            Stirrup.Init(.ArmeringByg.diam.num)
            Stirrup.Desc = .ArmeringByg.Lista.text

        End With

        With Indata

            AsBottom.Area = .As0.num
            fAlpha = .alpha.num
            ' d is held in metres: the report prints d*1000 as mm, so the default 0.37 appears as
            ' 370.
            AsBottom.d = .D.num
            ' The first bottom layer is placed at d, since the design call recomputes d from it.
            AsBottom.cm.ztp(0) = .D.num
            ' Loads keep the entered units here and are divided by 1000 only when passed to the
            ' design, so VEd = 100 kN reaches ShearDesign as 0.1.
            VEd = .Svd.num
            MEd = .Smd.num
            NEd = .Snd.num
            fTeta = .Teta.num
            Beta = .Beta.num
            KI = .Ki.num

        End With


        With SectionDimConcrete

            ' These are the same rebar and stirrup objects as the fields above, so anything the
            ' design stores in them is what report and the drawing read.
            .AsTop = AsTop
            .AsBottom = AsBottom
            .Stirrup = Stirrup
            .ShearData.Beta = Beta
            .Section = Tvarsnitt
            ' Section refers to Tvarsnitt itself, so GenSection regenerates the very section that
            ' clsGraphics draws.
            .Section.GenSection()
            .ShearData.bTetaGiven = -1.0
            .Concrete = BetongMaterial.Betong
            ' The report labels this term Vi=ki*Md/d; with ki 0.1, MEd 200 kNm and d 0.37 m that
            ' is about 0.054, shown as 54 kN.
            .calcVi(KI, MEd / 1000, .AsBottom.d)
            ' The angles alpha and teta go in as entered, in degrees, alongside the scaled forces
            ' and the section's h and bw.
            .ShearDesign(NEd / 1000, MEd / 1000, VEd / 1000, Tvarsnitt.h.num, Tvarsnitt.bw.num, NEXC, fAlpha, fTeta)
            AL = .al(fAlpha, fTeta, AsBottom.d)

            DrawReinforcment.bars = Nothing
            DrawReinforcment.bars = New List(Of TypeBar)

            ' The drawing list holds the top bars first, then the bottom bars, both laid out
            ' against the regenerated section.
            For Each barTop As TypeBar In .AsTop.GetListOfBars(.Section)
                DrawReinforcment.bars.Add(barTop)
            Next
            ' The given area is laid out in bars for the drawing only: d stays as entered and the
            ' next design call reads it again from the first layer.
            .AsBottom.GenerateBars(.Section)
            .AsBottom.NoOfBars = 0 : .AsBottom.d = Indata.D.num
            For Each barBottom As TypeBar In .AsBottom.GetListOfBars(.Section)
                DrawReinforcment.bars.Add(barBottom)
            Next


        End With

    End Function

    ''' <summary>
    ''' Lines ending in @ are block headings; the other strings are row labels, paired in order with
    ''' the values written after them.
    ''' </summary>
    Public Sub report()

        cyraDex.Doc.AddRub("Skjuvarmering.................................................")
        BetongMaterial.UtMaterial(SectionDimConcrete.AsTop, SectionDimConcrete.AsBottom, Stirrup)
        Tvarsnitt.Report()
        Dim RubText1() As String = {"Indata.......................................................@",
                                    "Tvärkraft, VEd....................................  -----.- kN",
                                    "Moment, MEd.......................................  -----.- kNm",
                                    "Normalkraft, NEd..................................  -----.- kN",
                                    "Inverkan av variabel balkhöjd ki där Vi=ki*Md/d.....   -.--",
                                    "Reduktion av last nära upplag, beta=av/2d...........   -.--",
                                    "Bygellutningen, alpha...............................   --.- gr",
                                    "Trycksträvornas lutningen, teta.....................   --.- gr",
                                    "Dragarmeringsarea, Aso.............................. ------ mm²",
                                    "Effektiv höjd, d....................................   -.-- mm"}
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddWrite({"A"}, RubText1(0))
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddWrite({"A", "T52", "F8.1"}, RubText1(1), VEd)
        cyraDex.Doc.AddWrite({"A", "T52", "F8.1"}, RubText1(2), MEd)
        cyraDex.Doc.AddWrite({"A", "T52", "F8.1"}, RubText1(3), NEd)
        cyraDex.Doc.AddWrite({"A", "T53", "F7.3"}, RubText1(4), KI)
        cyraDex.Doc.AddWrite({"A", "T53", "F7.2"}, RubText1(5), Beta)
        cyraDex.Doc.AddWrite({"A", "T53", "F7.1"}, RubText1(6), fAlpha)
        cyraDex.Doc.AddWrite({"A", "T53", "F7.1"}, RubText1(7), fTeta)
        cyraDex.Doc.AddWrite({"A", "T53", "F7.0"}, RubText1(8), AsBottom.Areamm2)
        cyraDex.Doc.AddWrite({"A", "T53", "F7.0"}, RubText1(9), AsBottom.d * 1000)

        Dim RubText2() As String = {"Utdata tvärkraftskapacitet...................................@",
                                    "Betong, VRdc.......................................  ----.- kN",
                                    "Variabel effektiv höjd, Vi.........................  ----.- kN",
                                    "Byglar, VRds.......................................  ----.- kN",
                                    "Armeringsmängd...............................................@",
                                    "Bygelarea, Asv.....................................  ------ mm²/m",
                                    "Minsta avstånd för byglar..........................  ------ mm",
                                    "Dragkraftskurvans förskjutning................................@",
                                    "al.................................................  ------ mm"
                                    }
        With SectionDimConcrete
            cyraDex.Doc.AddRows(2)
            cyraDex.Doc.AddText(RubText2(0))
            cyraDex.Doc.AddRows(1)
            ' Design results come back in the scaled units, so multiplying by 1000 returns kN to
            ' match the input rows; stirrup spacing and al become mm the same way.
            cyraDex.Doc.AddWrite({"A", "T54", "F6.1"}, RubText2(1), .ShearData.Vrdc * 1000)
            cyraDex.Doc.AddWrite({"A", "T54", "F6.1"}, RubText2(2), .ShearData.Vi * 1000)
            cyraDex.Doc.AddWrite({"A", "T54", "F6.1"}, RubText2(3), .ShearData.Vrds * 1000)
            cyraDex.Doc.AddRows(2)
            cyraDex.Doc.AddText(RubText2(4))
            cyraDex.Doc.AddRows(1)
            cyraDex.Doc.AddWrite({"A", "T54", "F6.0"}, RubText2(5), .Stirrup.Areamm2)
            cyraDex.Doc.AddWrite({"A", "T54", "F6.0"}, RubText2(6), .Stirrup.space * 1000)

            cyraDex.Doc.AddRows(2)
            cyraDex.Doc.AddText(RubText2(7))
            cyraDex.Doc.AddWrite({"A", "T54", "F6.0"}, RubText2(8), AL * 1000)
        End With
    End Sub


End Class
