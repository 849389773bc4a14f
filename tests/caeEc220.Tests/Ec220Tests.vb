Imports Xunit
Imports synolor

' The program keeps its state in cyraDex and in shared members, so its tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Ec220Tests

    ' The program as Sub main starts it (without the main form): 400 x 400, C40, NEd -600 kN,
    ' MEd 50 kNm at the centre, a 5 m pinned column, creep 1.5, method Symmetrisk.
    Private Shared Function Start() As clsEc220
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        cyraDex.Construction.Modifierad()
        Return cyraDex.Construction
    End Function

    Private Shared Function Mm2(r As clsRebar) As Single
        Return r.Area * 1000000.0!
    End Function

    Private Shared Function ReportText(c As clsEc220) As String
        cyraDex.Doc.Dispose()
        c.Report()
        Dim text As New Text.StringBuilder
        For p As Integer = 1 To cyraDex.Doc.AntalSidor
            For Each r In cyraDex.Doc.Sida(p)
                text.AppendLine(r.Text)
            Next
        Next
        Return text.ToString()
    End Function

    <Fact>
    Public Sub StartDesignsTheColumnAndDrawsItsBars()
        Dim c = Start()
        ' EN 1992-1-1 5.8.7.2 by hand: 2+2 fi16 at 145 mm from the centre give Is = 1.69e-5 m4;
        ' n = 0.141, lambda = 43.3, Kc = 0.0358 * 1.414 / 2.5; EI = 1.27 + 3.38 = 4.65 MNm2;
        ' Ncr = pi^2 EI / 25 = 1.836 MN; M0Ed = 50 + 600 * 0.02 = 62; MEd = 62 (1 + 0.822 / 2.06).
        Assert.Equal(402, Mm2(c.AsTop), 0)
        Assert.Equal(402, Mm2(c.AsBottom), 0)
        Assert.Equal(86.8, c.SectionDimConcrete.MEdII * 1000, 1)
        Dim objs As New List(Of clsDrawObject)
        c.Graphics.Diagram = enumGraphics.eSection
        c.Graphics.Create(600, 400, objs)
        Dim nSection As Integer = objs.Count
        c.Graphics.Diagram = enumGraphics.ePaintMain
        c.Graphics.Create(600, 400, objs)
        Assert.Equal(nSection + 4, objs.Count)
        ' NEd -100 kN, MEd 80 kNm (85.4 with the second order): the compression zone, 44 mm, lies
        ' above the top bars, which take tension. By hand 451 mm2 in each layer: 3 fi16.
        c.Snittkrafter.SMdBrott.num = 80 : c.Snittkrafter.SNdBrott.num = -100
        c.Modifierad()
        Assert.Equal(603, Mm2(c.AsTop), 0)
    End Sub

    <Fact>
    Public Sub SaveThenOpenGivesTheSameInputs()
        Dim path As String = IO.Path.GetTempFileName()
        Dim c = Start()
        c.Pelare.PelarLangd.num = 7.5!
        c.Pelare.Kryptal.num = 2.2!
        c.Pelare.Euler.Index = 1
        c.Pelare.AntalPelare.num = 4
        c.Pelare.Krokningsfordelning.Index = 3
        c.Pelare.NEd_SLS.num = -400
        c.Pelare.MEd_SLS.num = 30
        c.DimMetod.eSecDimMethod = enumSecDimMethod.Given
        c.DimMetod.NoOfBars.num = 3
        c.Snittkrafter.SMdBrott.num = 70
        c.Modifierad()
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())
        c = Start()
        cyraDex.GetInputDataStd(path)
        c.Modifierad()
        With c.Pelare
            Assert.Equal({7.5!, 2.2!, -400, 30}, {.PelarLangd.num, .Kryptal.num, .NEd_SLS.num, .MEd_SLS.num})
            Assert.Equal({1, 3}, {.Euler.Index, .Krokningsfordelning.Index})
            Assert.Equal(4.0!, .AntalPelare.num)
        End With
        Assert.Equal(enumSecDimMethod.Given, c.DimMetod.eSecDimMethod)
        Assert.Equal(70.0!, c.Snittkrafter.SMdBrott.num)
        Assert.Equal(603, Mm2(c.AsTop), 0)
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub CompressionBarsGoToTheCompressedEdge()
        Dim c = Start()
        c.DimMetod.eSecDimMethod = enumSecDimMethod.Dimension
        c.Modifierad()
        Dim aTop = Mm2(c.AsTop), aBottom = Mm2(c.AsBottom)
        Assert.Equal(402, aTop, 0)
        Assert.InRange(aBottom, 1, 400)
        ' A hogging moment mirrors the design.
        c.Snittkrafter.SMdBrott.num = -50
        c.Modifierad()
        Assert.Equal(aBottom, Mm2(c.AsTop), 1)
        Assert.Equal(aTop, Mm2(c.AsBottom), 1)
        ' Given: the entered number of compression bars.
        c.DimMetod.eSecDimMethod = enumSecDimMethod.Given
        c.DimMetod.NoOfBars.num = 3
        c.Modifierad()
        Assert.Equal(603, Mm2(c.AsBottom), 0)
        ' 100 given bars do not fit in the section's layers, and that is what is reported.
        Assert.Equal(enumRebarStatusCode.ToManyLayers, c.SectionDimConcrete.CompressionBarsGiven(-0.1!, 0.05!, 0.4!, -0.2!, 100, c.Pelare))
    End Sub

    <Fact>
    Public Sub CantileverHasLongerBucklingLengthAndInclination()
        Dim c = Start()
        c.Pelare.Euler.Index = 2
        c.Modifierad()
        Dim s As String = ReportText(c)
        ' l0 = 2.1 * 5; ei = 0.005 * 2 / sqrt(5) * sqrt((1 + 1) / 2) * 5 m.
        Assert.Contains("Knäcklängd, l0........................   10,5 m", s)
        Assert.Contains("Snedställning, ei.....................     22 mm", s)
        Assert.Contains("Minsta excentricitet, e0..............     20 mm", s)
    End Sub

    <Fact>
    Public Sub SlsMomentScalesTheCreepInEveryMethod()
        Dim c = Start()
        c.Pelare.MEd_SLS.num = 30
        For Each m In {enumSecDimMethod.Symmetric, enumSecDimMethod.Dimension}
            c.DimMetod.eSecDimMethod = m
            c.Modifierad()
            ' phi,ef = 1.5 * 30 / 50.
            Assert.Contains("Effektivt kryptal.....................   0,90", ReportText(c))
        Next
    End Sub

    <Fact>
    Public Sub SymmetricNeedingMoreThanFiftyBarsIsASectionError()
        ' 1.2 x 1.2 m, NEd 5 MN tension and MEd 5 MNm: about (N/2 + M/z)/fyd = 17 000 mm2 of
        ' tension steel, more than 50 fi16 (10 053 mm2) give; that area is kept, not the 50 bars.
        Dim c = Start()
        c.Tvarsnitt.h.num = 1.2 : c.Tvarsnitt.bw.num = 1.2
        c.Modifierad()
        Assert.Equal(enumRebarStatusCode.SectionError, c.SectionDimConcrete.Symmetric(5, 5, 1.2!, -0.6!, c.Pelare))
        Assert.InRange(Mm2(c.AsBottom), 17000, 18000)
    End Sub

    <Fact>
    Public Sub SlenderColumnIsReportedUnstable()
        Dim c = Start()
        c.Pelare.PelarLangd.num = 20
        c.Pelare.Euler.Index = 2
        c.Pelare.SetLcr(c.Tvarsnitt.h.num)
        ' calc's own path without its message box: Ncr of a 42 m buckling length is far below 600 kN.
        Assert.Equal(enumRebarStatusCode.ColumnInstable, c.SectionDimConcrete.CompressionBarsGiven(-0.6!, 0.05!, 0.4!, -0.2!, 2, c.Pelare))
    End Sub

    <Fact>
    Public Sub ReportHoldsSecondOrderAndReinforcement()
        Dim s As String = ReportText(Start())
        Assert.Contains("Pelardimensionering", s)
        Assert.Contains("Andra ordningen, Triangulär momentfördelning", s)
        Assert.Contains("Kritisk knäcklast, NB.................   1836 kN", s)
        Assert.Contains("ök    86,8 -600,0 -200   55   402   2", s)
    End Sub

    <Fact>
    Public Sub PelareDialogStoresTheColumnInput()
        Dim c = Start()
        Dim dlg As New dlgPelare
        AddHandler dlg.Shown, Sub()
                                  dlg.edtPelarLangd.Text = "6,5"
                                  dlg.edtAntalPelare.Text = "4"
                                  dlg.cmbEuler.SelectedIndex = 2
                                  dlg.cmbKrokningsfordelning.SelectedIndex = 1
                                  dlg.ValidateChildren()
                                  dlg.OKButton.PerformClick()
                              End Sub
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        Assert.Equal(enumDialogStatus.eNext, dlg.Status)
        Assert.Equal({6.5!, 4}, {c.Pelare.PelarLangd.num, c.Pelare.AntalPelare.num})
        Assert.Equal({2, 1}, {c.Pelare.Euler.Index, c.Pelare.Krokningsfordelning.Index})
        Assert.Equal(6.5!, cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_MEd2_Lengd))
    End Sub

    <Fact>
    Public Sub PelareDialogRejectsALengthOutOfRange()
        clsfrm.bWindowsform = False
        Dim c = Start()
        Dim bCancel As Boolean
        c.Pelare.PelarLangd.Validate("25", bCancel)
        Assert.True(bCancel)
        Assert.Equal(5.0!, c.Pelare.PelarLangd.num)
    End Sub
End Class
