Imports Xunit
Imports synolor

' The program keeps its state in cyraDex and in shared members, so its tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Ec207Tests

    ' The program as Sub main starts it (without the main form).
    Private Shared Function Start() As clsEc207
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        cyraDex.Construction.Modifierad()
        Return cyraDex.Construction
    End Function

    ' Default section 400 x 400, C40/50, Asl 4001 mm2 at d = 370 mm; loads in kN and kNm.
    Private Shared Function Skjuv(v As Single, Optional m As Single = 0, Optional ki As Single = 0, Optional beta As Single = 1) As clsEc207
        Dim c = Start()
        c.Indata.Svd.num = v : c.Indata.Smd.num = m : c.Indata.Ki.num = ki : c.Indata.Beta.num = beta
        c.Modifierad()
        Return c
    End Function

    Private Shared Function ReportText(c As clsEc207) As String
        cyraDex.Doc.Dispose()
        c.report()
        Dim text As New Text.StringBuilder
        For p As Integer = 1 To cyraDex.Doc.AntalSidor
            For Each r In cyraDex.Doc.Sida(p)
                text.AppendLine(r.Text)
            Next
        Next
        Return text.ToString()
    End Function

    Private Shared Function Rad(s As String, start As String) As String
        Return s.Split({vbCrLf, vbLf}, StringSplitOptions.None).First(Function(r) r.StartsWith(start)).Trim()
    End Function

    <Fact>
    Public Sub StartDrawsTheSectionWithTheGivenBars()
        Dim c = Start()
        ' 4001 mm2 of 16 mm bars is 20 bars, the first layer at the entered d.
        Assert.Equal(20, c.DrawReinforcment.bars.Count)
        Assert.Equal(0.37!, c.DrawReinforcment.bars.Max(Function(b) b.zkrd), 3)
        Dim objs As New List(Of clsDrawObject)
        c.Graphics.Diagram = enumGraphics.ePaintMain
        c.Graphics.Create(600, 400, objs)
        Using bmp As New Drawing.Bitmap(600, 400), g = Drawing.Graphics.FromImage(bmp)
            g.Clear(Drawing.Color.White)
            For Each d In objs
                d.Plot(g, True, False)
            Next
            ' The section is centred, its bars at their place on the same scale.
            Assert.NotEqual(Drawing.Color.White.ToArgb(), bmp.GetPixel(300, 200).ToArgb())
            Dim k As Single = c.Tvarsnitt.xyscale * 1000
            For Each bar In c.DrawReinforcment.bars
                Assert.Equal(Drawing.Color.Black.ToArgb(), bmp.GetPixel(CInt(300 + bar.xkrd * k), CInt(200 - c.Tvarsnitt.zmitt + bar.zkrd * k)).ToArgb())
            Next
            Assert.Equal(Drawing.Color.White.ToArgb(), bmp.GetPixel(300, 20).ToArgb())
        End Using
    End Sub

    <Fact>
    Public Sub DefaultsNeedNoStirrups()
        ' k = 1 + sqrt(200/370) = 1.735, rho capped at 0.02: 0.12 k (100 * 0.02 * 40)^(1/3) * 400 * 370 = 132.8 kN.
        Dim s = ReportText(Start())
        Assert.StartsWith("Skjuvarmering", s)
        Assert.EndsWith("C40/50               26,7        1,64        29,4        3,50", Rad(s, "C40/50"))
        Assert.EndsWith("4001 mm²", Rad(s, "Dragarmeringsarea"))
        Assert.EndsWith("370 mm", Rad(s, "Effektiv höjd"))
        Assert.EndsWith("133,0 kN", Rad(s, "Betong, VRdc"))
        Assert.EndsWith(" 0 mm²/m", Rad(s, "Bygelarea"))
        ' al = 0.9 d cot 35 = 476 mm, capped at 1.2 d.
        Assert.EndsWith("444 mm", Rad(s, "al."))
    End Sub

    <Fact>
    Public Sub StirrupsCarryTheReducedShear()
        ' VEd beta = 200 kN: Asv = 0.2 / (434.8 * 0.9 * 0.37 * cot 35) = 967 mm2/m; two legs of
        ' 12 mm at 234 mm.
        Dim s = ReportText(Skjuv(400, beta:=0.5))
        Assert.EndsWith("0,50", Rad(s, "Reduktion av last nära upplag"))
        Assert.EndsWith("200,0 kN", Rad(s, "Byglar, VRds"))
        Assert.EndsWith("967 mm²/m", Rad(s, "Bygelarea"))
        Assert.EndsWith("234 mm", Rad(s, "Minsta avstånd"))
        ' dlgBetong's fywd cap limits fyd: 500 MPa leaves it, 300 MPa gives 0.2 / (300 * 0.476).
        Dim c = Skjuv(400, beta:=0.5)
        clsfywdmax.om.Value = True
        Try
            clsfywdmax.value.num = 500
            c.Modifierad()
            Assert.EndsWith("967 mm²/m", Rad(ReportText(c), "Bygelarea"))
            clsfywdmax.value.num = 300
            c.Modifierad()
            Assert.EndsWith("1402 mm²/m", Rad(ReportText(c), "Bygelarea"))
        Finally
            clsfywdmax.om.Value = False
        End Try
    End Sub

    <Fact>
    Public Sub SpacingStaysWithinThreeQuartersOfD()
        ' Asv = 677 mm2/m would give 334 mm; the limit is 0.75 * 370 = 278 mm.
        Dim s = ReportText(Skjuv(140))
        Assert.EndsWith("677 mm²/m", Rad(s, "Bygelarea"))
        Assert.EndsWith("278 mm", Rad(s, "Minsta avstånd"))
        ' With theta 22 the shear needs 391 mm2/m, less than the minimum of EN 1992-1-1 (9.5N):
        ' 0.08 * sqrt(40) / 500 * 400 mm = 405 mm2/m.
        Dim c = Skjuv(140)
        c.Indata.Teta.num = 22
        c.Modifierad()
        Assert.EndsWith("405 mm²/m", Rad(ReportText(c), "Bygelarea"))
    End Sub

    <Fact>
    Public Sub VariableDepthReliefInKiloNewton()
        ' Vi = 0.5 * 100 kNm / 0.37 m = 135.1 kN; 200 - 135.1 is below VRdc: no stirrups.
        Dim s = ReportText(Skjuv(200, m:=100, ki:=0.5))
        Assert.EndsWith("135,1 kN", Rad(s, "Variabel effektiv höjd, Vi"))
        Assert.EndsWith(" 0 mm²/m", Rad(s, "Bygelarea"))
    End Sub

    <Fact>
    Public Sub CrushedStrutGivesNoStirrups()
        ' VRd,max = 0.504 * 400 * 333 * 26.7 * cot 35 / (1 + cot² 35) = 841 kN.
        Dim c = Skjuv(850)
        Assert.Equal(0!, c.SectionDimConcrete.Stirrup.Area)
        Assert.InRange(c.SectionDimConcrete.ShearData.Vrdmax, 0.835!, 0.845!)
        Assert.True(Skjuv(830).SectionDimConcrete.Stirrup.Area > 0)
    End Sub

    <Fact>
    Public Sub AnglesOutsideTheirLimitsAreRefused()
        clsfrm.bWindowsform = False
        Dim c = Start()
        Dim cancel As Boolean
        c.Indata.Teta.Validate("50", cancel)
        Assert.True(cancel)
        c.Indata.alpha.Validate("4", cancel)
        Assert.True(cancel)
        c.Indata.alpha.Validate("45", cancel)
        Assert.False(cancel)
    End Sub

    <Fact>
    Public Sub SaveThenOpenRestoresTheInput()
        Dim path As String = IO.Path.GetTempFileName()
        Dim c = Skjuv(300, m:=50, ki:=0.2, beta:=0.8)
        c.Indata.Snd.num = -100 : c.Indata.alpha.num = 60 : c.Indata.Teta.num = 30
        c.Indata.As0.num = 0.0015! : c.Indata.D.num = 0.45!
        c.BetongMaterial.Betong.Index = 2
        c.BetongMaterial.ArmeringByg.diam.num = 0.01!
        c.UkMiljo.Exponeringsklass.Index = 3
        c.Tvarsnitt.h.num = 0.5! : c.Tvarsnitt.bw.num = 0.3!
        c.Modifierad()
        Dim rapport As String = ReportText(c)
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())
        c = Start()
        cyraDex.GetInputDataStd(path)
        c.Modifierad()
        Assert.Equal({300, 50, -100, 0.2!, 0.8!, 60, 30, 0.0015!, 0.45!, 0.5!, 0.3!},
                     {c.Indata.Svd.num, c.Indata.Smd.num, c.Indata.Snd.num, c.Indata.Ki.num, c.Indata.Beta.num,
                      c.Indata.alpha.num, c.Indata.Teta.num, c.Indata.As0.num, c.Indata.D.num,
                      c.Tvarsnitt.h.num, c.Tvarsnitt.bw.num})
        Assert.Equal(3, c.UkMiljo.Exponeringsklass.Index)
        Assert.Equal(rapport, ReportText(c))
        IO.File.Delete(path)
    End Sub
End Class
