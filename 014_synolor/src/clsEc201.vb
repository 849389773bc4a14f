''' <summary>
''' Holds every input group for one section design (concrete material, section forces,
''' cross-section, bars per layer, design method and top and bottom environment) together with the
''' resulting reinforcement, the stirrups and the bar list used for drawing. Modifierad checks the
''' inputs for changes, always calls calc, and then calls SetIndataParam. calc sets up the top and
''' bottom rebar and the stirrups from the material data and runs the chosen design method. It then
''' stores the z value, saves d and area for section 1 in AsResult, and rebuilds the bar list.
''' Report reads the state left by the last calc, so calc must run before it.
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
    Public DrawReinforcement As New clsDrawReinforcement()
    Public SectionDimConcrete As New clsSectionConcreteULS
    Public AsTop As New clsRebar()
    Public AsBottom As New clsRebar()
    Public Stirrups As New clsStirrup
    ''' <summary>
    ''' AsResult is given the same AsTop and AsBottom instances that calc sets up, so the report
    ''' always shows the latest calculation.
    ''' </summary>
    Public AsResult As New clsAsCalcBuffer(AsTop, AsBottom)

    ''' <summary>
    ''' Set by calc from the bending data and read only by ReportResult, which multiplies it by 1000
    ''' to print millimetres.
    ''' </summary>
    Protected Z As Single


    ''' <summary>
    ''' main calls this once, before the first Modifierad, so each environment object knows which
    ''' edge it describes.
    ''' </summary>
    Public Overridable Sub Initialize()
        OkMiljo.Kant = enumKant.eok
        UkMiljo.Kant = enumKant.euk
    End Sub


    Public Function Modifierad() As Boolean
        Dim ret As Boolean
        ' Or is not short-circuiting, so every group's Modifierad runs even after an earlier one
        ' returns True.
        ret = BetongMaterial.Modifierad() Or
              Snittkrafter.Modifierad() Or
              Tvarsnitt.Modifierad() Or
              AntalJarnPerLager.Modifierad()
        ' calc runs whether or not anything changed, and its result is discarded; the return value
        ' reports only the change check.
        calc()
        SetIndataParam()
        Return ret
    End Function


    ''' <summary>
    ''' This also covers the design method and both environment objects, which Modifierad does not
    ''' check for changes.
    ''' </summary>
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
        Dim loc_MEd, loc_NEd As Single
        Dim rc As enumRebarStatusCode
        Dim b As clsConcreteMaterial
        Dim a As clsSnittKrafter

        b = BetongMaterial
        ' The top rebar takes the section height, the top bar diameter, CmOk, the stirrup diameter
        ' and Dmax; the bottom rebar is set up the same way with its own values.
        AsTop.Init(enumSectionSide.eTop, Tvarsnitt.h.num, b.ArmeringOk.diam.num, b.CmOk.num, b.ArmeringByg.diam.num, b.Dmax.num)
        AsTop.Desc = b.ArmeringOk.Lista.text

        AsBottom.Init(enumSectionSide.eBottom, Tvarsnitt.h.num, b.ArmeringUk.diam.num, b.CmUk.num, b.ArmeringByg.diam.num, b.Dmax.num)
        AsBottom.Desc = b.ArmeringUk.Lista.text

        Stirrups.Init(b.ArmeringByg.diam.num)
        Stirrups.Desc = b.ArmeringByg.Lista.text
        b = Nothing

        a = Snittkrafter
        ' The forces are divided by 1000 before they reach the design methods; for example, MEd =
        ' 150 is passed as 0.15.
        loc_MEd = a.SMdBrott.num
        loc_NEd = a.SNdBrott.num
        a = Nothing

        With SectionDimConcrete
            .AsTop = AsTop
            .AsBottom = AsBottom
            .Section = Tvarsnitt
            .Section.GenSection()
            .Concrete = BetongMaterial.Betong

            ' Only the Given method also receives the number of bars from DimMetod.
            Select Case DimMetod.eSecDimMethod
                Case enumSecDimMethod.Dimension
                    rc = .SingleReinforced(loc_NEd / 1000, loc_MEd / 1000, .Section.h.num, Snittkrafter.en.num)
                Case enumSecDimMethod.Given
                    rc = .CompressionBarsGiven(loc_NEd / 1000, loc_MEd / 1000, .Section.h.num, Snittkrafter.en.num, DimMetod.NoOfBars.num)
                Case enumSecDimMethod.Symmetric
                    rc = .Symmetric(loc_NEd / 1000, loc_MEd / 1000, .Section.h.num, Snittkrafter.en.num)
            End Select

            Z = .BendingData.z

            ' Writes d and area under section 1, the same section that Report later reads.
            AsResult.DataAccess(1, .AsTop.d, .AsTop.Area, .AsBottom.d, .AsBottom.Area, "SAVE")

            ' A new list is created, so bars from the previous calculation do not remain; top bars
            ' are added before bottom bars.
            DrawReinforcement.bars = Nothing
            DrawReinforcement.bars = New List(Of TypeBar)

            For Each bar As TypeBar In .AsTop.GetListOfBars(.Section)
                DrawReinforcement.bars.Add(bar)
            Next

            For Each bar As TypeBar In .AsBottom.GetListOfBars(.Section)
                DrawReinforcement.bars.Add(bar)
            Next
        End With

        If rc = enumRebarStatusCode.Ok Then
            Return True
        End If

        ' Any status other than Ok shows its text in a message box, including during the first
        ' calculation at startup.
        MsgBox("Calc: " & clsRebar_bas.RebarStatusCode(rc), MsgBoxStyle.Critical)
        Return False
    End Function

    Public Overridable Sub Report()
        cyraDex.Doc.AddRub("Drag- & tryckarmering")
        ReportInput()
        ReportResult()
    End Sub

    Public Overridable Sub ReportInput()
        BetongMaterial.UtMaterial(SectionDimConcrete.AsTop, SectionDimConcrete.AsBottom, Stirrups)
        Tvarsnitt.Report()

    End Sub

    Protected Sub ReportResult()
        With Snittkrafter
            AsResult.Report(.SNdBrott.num, .SMdBrott.num, Snittkrafter.en.num, Tvarsnitt, Z)
        End With
    End Sub

End Class
