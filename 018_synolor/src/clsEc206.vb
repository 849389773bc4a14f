''' <summary>
''' Holds all input groups and results of caeEc206: for each row of Snittkrafter, the bending
''' reinforcement of the section at the ultimate limit state (ULS) and the reinforcement that keeps
''' the crack width within wkmax at the serviceability limit state (SLS), top and bottom.
''' </summary>
Public Class clsEc206
    Public BetongMaterial As New clsConcreteMaterial
    Public Snittkrafter As New clsInputSectionForcesList
    Public Tvarsnitt As New clsSection
    Public Parametrar As New clsParam
    Public AntalJarnPerLager As New clsRebarArrange
    Public Graphics As New clsGraphics
    Public OkMiljo As New clsSS137010
    Public UkMiljo As New clsSS137010
    Public DrawReinforcement As New clsDrawReinforcement()
    Public SectionDimConcrete As New clsSectionConcreteULS
    Public SectionDimConcreteSLS As New clsSectionConcreteSLS
    Public AsTop As New clsRebar()
    Public AsBottom As New clsRebar()
    Public Stirrups As New clsStirrup
    ''' <summary>
    ''' Field initializers run in declaration order, so AsTop and AsBottom already exist when they
    ''' are handed to AsResult here.
    ''' </summary>
    Public AsResult As New clsAsCalcBuffer(AsTop, AsBottom)

    ''' <summary>
    ''' True once calc has stored a result for a force row; the diagram and the report's second
    ''' page need one.
    ''' </summary>
    Public ReadOnly Property DisplayGraphics As Boolean
        Get
            Return AsResult.Valid()
        End Get
    End Property

    Public Sub Initialize()
        OkMiljo.Kant = enumKant.eok
        UkMiljo.Kant = enumKant.euk
    End Sub

    Public Function Modifierad() As Boolean
        Dim ret As Boolean
        ' Or, not OrElse, so Modifierad is called on every group.
        ret = BetongMaterial.Modifierad() Or
              Snittkrafter.Modifierad() Or
              Tvarsnitt.Modifierad() Or
              Parametrar.Modifierad() Or
              AntalJarnPerLager.Modifierad()
        ' The calculation runs whether or not anything was reported as modified.
        calc()
        SetIndataParam()
        Return ret
    End Function

    Public Sub SetIndataParam()
        BetongMaterial.SetIndataParam()
        Snittkrafter.SetIndataParam()
        Tvarsnitt.SetIndataParam()
        Parametrar.SetIndataParam()
        AntalJarnPerLager.SetIndataParam()
        OkMiljo.SetIndataParam()
        UkMiljo.SetIndataParam()
    End Sub

    Public Sub GetIndataParam()
        BetongMaterial.GetIndataParam()
        Snittkrafter.GetIndataParam()
        Tvarsnitt.GetIndataParam()
        Parametrar.GetIndataParam()
        AntalJarnPerLager.GetIndataParam()
        OkMiljo.GetIndataParam()
        UkMiljo.GetIndataParam()
    End Sub

    ''' <summary>
    ''' The section's height in row f: its own h, or the section's when the row gives none.
    ''' </summary>
    Private Function Hojd(ByVal f As clsInputSectionForces) As Single
        If f.h.num > 0 Then Return f.h.num
        Return Tvarsnitt.h.num
    End Function

    ''' <summary>
    ''' Sets both rebars for the height h from the concrete and reinforcement input, and the
    ''' section's widths for that height.
    ''' </summary>
    Private Sub InitRebars(ByVal h As Single)
        Dim m As typeSectionGeometry
        With BetongMaterial
            AsTop.Init(enumSectionSide.eTop, h, .ArmeringOk.diam.num, .CmOk.num, .ArmeringByg.diam.num, .Dmax.num)
            AsTop.Desc = .ArmeringOk.Lista.text
            AsBottom.Init(enumSectionSide.eBottom, h, .ArmeringUk.diam.num, .CmUk.num, .ArmeringByg.diam.num, .Dmax.num)
            AsBottom.Desc = .ArmeringUk.Lista.text
        End With
        Tvarsnitt.GenSection()
        m = Tvarsnitt.Matt
        m.h = h
        SectionDimConcrete.matt = m
    End Sub

    Public Function calc() As Boolean
        Dim i As Integer, h As Single
        Dim rc As enumRebarStatusCode
        Dim rcSLS As enumSLSStatusCode
        Dim ok As Boolean = True

        AsResult.Clear()
        Stirrups.Init(BetongMaterial.ArmeringByg.diam.num)
        Stirrups.Desc = BetongMaterial.ArmeringByg.Lista.text

        With SectionDimConcrete
            .AsTop = AsTop
            .AsBottom = AsBottom
            .Section = Tvarsnitt
            .Concrete = BetongMaterial.Betong
        End With

        With SectionDimConcreteSLS
            .AsTop = AsTop
            .AsBottom = AsBottom
            .Section = Tvarsnitt
            .Concrete = BetongMaterial.Betong
            .kt = Parametrar.kt.num
            .fiEff = Parametrar.FIeff.num
            .ecs = Parametrar.ecs.num
            ' Es is given in GPa; the section works in MPa.
            .Es = Parametrar.Es.num * 1000
            .wkmaxtop = Parametrar.wkmaxOk.num
            .wkmaxbottom = Parametrar.wkmaxUk.num
            .Zetatop = Parametrar.ZetaOk.num
            .Zetabottom = Parametrar.ZetaUk.num
        End With

        For i = 0 To Snittkrafter.list.Count - 1
            With Snittkrafter.list(i)
                h = Hojd(Snittkrafter.list(i))

                ' ULS: forces in MN and MNm, lengths in m. For example, 150 kNm becomes 0.15.
                InitRebars(h)
                rc = SectionDimConcrete.SingleReinforced(.NEdULS.num / 1000, .MEdULS.num / 1000, h, .en.num)
                AsResult.DataAccess(enumLoadComb.ULS, i, AsTop.d, AsTop.Area, AsBottom.d, AsBottom.Area, "SAVE")
                AsResult.SetErrmsg_ULS(enumLoadComb.ULS, i, rc)
                If rc <> enumRebarStatusCode.Ok Then ok = False

                ' SLS: the tension reinforcement that gives wk <= wkmax.
                InitRebars(h)
                rcSLS = SectionDimConcreteSLS.CrackWidth(.NEdSLS.num / 1000, .MEdSLS.num / 1000, h, .en.num)
                AsResult.DataAccess(enumLoadComb.SLS, i, AsTop.d, AsTop.Area, AsBottom.d, AsBottom.Area, "SAVE")
                AsResult.SetErrmsg_SLS(enumLoadComb.SLS, i, rcSLS)
            End With
        Next

        ' The drawing shows the section as given with the largest top and bottom reinforcement of
        ' all rows.
        InitRebars(Tvarsnitt.h.num)
        Tvarsnitt.GenSection()
        AsTop.Area = AsResult.AsTopmax.Area
        AsTop.GenerateBars(Tvarsnitt)
        AsBottom.Area = AsResult.AsBottomMax.Area
        AsBottom.GenerateBars(Tvarsnitt)

        ' The bar list is rebuilt on every run, top bars first.
        DrawReinforcement.bars = Nothing
        DrawReinforcement.bars = New List(Of TypeBar)
        For Each bar As TypeBar In AsTop.GetListOfBars(Tvarsnitt)
            DrawReinforcement.bars.Add(bar)
        Next
        For Each bar As TypeBar In AsBottom.GetListOfBars(Tvarsnitt)
            DrawReinforcement.bars.Add(bar)
        Next

        Return ok
    End Function

    Public Sub Report()
        Dim sOk(9) As String, sUk(9) As String
        Dim sStatus As String = Nothing
        Dim d As Single, Area As Single, dUk As Single, AreaUk As Single
        Dim text1() As String = {"Armeringsbehov per snitt......................................@",
                                 "Snitt Last   Kant      d      As  Antal järn i lager nummer 1 2 3 ...",
                                 "                      mm     mm2"}

        ' Heading, input and results are written in that order into the same document.
        cyraDex.Doc.AddRub("Armering brott- och bruksgränstillstånd")
        BetongMaterial.UtMaterial(AsTop, AsBottom, Stirrups)
        Tvarsnitt.Report()
        Snittkrafter.Report()

        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(text1(0))
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText(text1(1))
        cyraDex.Doc.AddText(text1(2))
        For i As Integer = 0 To Snittkrafter.list.Count - 1
            For Each e As enumLoadComb In {enumLoadComb.ULS, enumLoadComb.SLS}
                ' BarPerLayer lays the stored areas into AsTop and AsBottom for this row's height.
                InitRebars(Hojd(Snittkrafter.list(i)))
                AsResult.DataAccess(e, i, d, Area, dUk, AreaUk, "LOAD")
                AsResult.BarPerLayer(e, i, Tvarsnitt, sOk, sUk)
                cyraDex.Doc.AddWrite({"I3", "T7", "A", "T14", "A", "F9.0", "F8.0", "T35", "A"},
                                    {i + 1, e.ToString(), "ök", d * 1000, Area * 1000000.0, String.Join(" ", sOk).Trim()})
                cyraDex.Doc.AddWrite({"T14", "A", "F9.0", "F8.0", "T35", "A"},
                                    {"uk", dUk * 1000, AreaUk * 1000000.0, String.Join(" ", sUk).Trim()})
                If e = enumLoadComb.ULS Then
                    If AsResult.GetErrmsg_ULS(e, i, sStatus) Then
                        sStatus = clsRebar_bas.RebarStatusCode([Enum].Parse(GetType(enumRebarStatusCode), sStatus))
                    Else
                        sStatus = "Ok"
                    End If
                Else
                    If AsResult.GetErrmsg_SLS(e, i, sStatus) Then
                        sStatus = clsSectionConcrete.SLSStatusCode([Enum].Parse(GetType(enumSLSStatusCode), sStatus))
                    Else
                        sStatus = "Ok"
                    End If
                End If
                cyraDex.Doc.AddWrite({"T14", "A"}, {"Status: " & sStatus})
            Next
        Next
        Tvarsnitt.GenSection()
    End Sub

End Class
