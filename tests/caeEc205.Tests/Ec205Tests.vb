Imports Xunit
Imports synolor
Imports System.Windows.Forms

' The program keeps its state in cyraDex and in shared members, so its tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Ec205Tests

    ' The program as Sub main starts it (without the main form).
    Private Shared Function Start() As clsEc205
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        cyraDex.Construction.Modifierad()
        Return cyraDex.Construction
    End Function

    ' A 300 x 500 beam with loads in kN, kNm and bar areas in mm2 (d' = 50, d = 450 mm).
    Private Shared Function Balk(m As Single, n As Single, asOk As Single, asUk As Single) As clsEc205
        Dim c = Start()
        c.Tvarsnitt.h.num = 0.5! : c.Tvarsnitt.bw.num = 0.3!
        c.SnittKrafter.SMdBrott.num = m : c.SnittKrafter.SNdBrott.num = n
        c.Armeringsmangd.MangdOk.num = asOk / 1000000.0! : c.Armeringsmangd.MangdUk.num = asUk / 1000000.0!
        c.Modifierad()
        Return c
    End Function

    Private Shared Function ReportText(c As clsEc205) As String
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

    Private Shared Function Rad(s As String, start As String) As String
        Return s.Split({vbCrLf, vbLf}, StringSplitOptions.None).First(Function(r) r.StartsWith(start)).Trim()
    End Function

    ' The drawing plotted on a bitmap of the window size: is the pixel at (x, z) the section's grey?
    Private Shared Function Gra(c As clsEc205, x As Integer, z As Integer) As Boolean
        Dim objs As New List(Of clsDrawObject)
        c.Graphics.Diagram = enumGraphics.ePaintMain
        c.Graphics.Create(600, 400, objs)
        Using bmp As New Drawing.Bitmap(600, 400), g = Drawing.Graphics.FromImage(bmp)
            g.Clear(Drawing.Color.White)
            For Each d In objs
                d.Plot(g, True, False)
            Next
            Return bmp.GetPixel(x, z).ToArgb() <> Drawing.Color.White.ToArgb()
        End Using
    End Function

    <Fact>
    Public Sub StartDrawsTheSectionCentredAndFollowsItsType()
        Dim c = Start()
        ' 400 x 400 drawn 250 px wide around the centre of the window.
        Assert.True(Gra(c, 300, 200))
        Assert.True(Gra(c, 190, 320))
        Assert.False(Gra(c, 300, 60))
        ' A T-section 600 high, web 200, flange 600 x 150: the lower corners are empty.
        c.Tvarsnitt.Lista.Index = 1
        c.Tvarsnitt.h.num = 0.6! : c.Tvarsnitt.bw.num = 0.2! : c.Tvarsnitt.bfok.num = 0.6! : c.Tvarsnitt.tfok.num = 0.15!
        c.Modifierad()
        Assert.True(Gra(c, 190, 100))
        Assert.False(Gra(c, 190, 320))
        Assert.True(Gra(c, 305, 320))
        ' Wider than high, a 1200 x 150 flange on a 300 x 500 web is scaled by its width:
        ' the flange spans 172 to 428 px across and 147 to 179 px down.
        c.Tvarsnitt.h.num = 0.5! : c.Tvarsnitt.bw.num = 0.3! : c.Tvarsnitt.bfok.num = 1.2!
        c.Modifierad()
        Assert.True(Gra(c, 180, 160))
        Assert.False(Gra(c, 100, 150))
    End Sub

    <Fact>
    Public Sub StageTwoMatchesTheCrackedSection()
        ' alpha = 200 / (35.2 / 3) = 17.05; 0.15 x2 = 17.05 * 0.0015 (0.45 - x): x = 0.2046 m,
        ' I = 0.3 x3 / 3 + 17.05 * 0.0015 (0.45 - x)2 = 2.397e-3 m4, sc = -12.80, ss = 261.8 MPa.
        Dim s = ReportText(Balk(150, 0, 0, 1500))
        Assert.Contains("Beräkningsresultat stadium II", s)
        Assert.EndsWith("0,204 m", Rad(s, "Neutrallagrets läge"))
        Assert.EndsWith("23,953*10^-4 m4", Rad(s, "Ideelt tröghetsmoment"))
        Assert.EndsWith("-12,81 MPa", Rad(s, "Betongspänning tryckt kant"))
        Assert.EndsWith("261,9 MPa", Rad(s, "Stålspänning dragen kant"))
        Assert.DoesNotContain("Betongspänning dragen kant", s)
        Assert.DoesNotContain("Stålspänning tryckt kant", s)
        Assert.DoesNotContain("As prim", s)
        ' A hogging moment on top bars gives the same stage II, with the top bars in tension.
        s = ReportText(Balk(-150, 0, 1500, 0))
        Assert.EndsWith("-12,81 MPa", Rad(s, "Betongspänning tryckt kant"))
        Assert.EndsWith("261,9 MPa", Rad(s, "Stålspänning dragen kant"))
        Assert.DoesNotContain("Stålspänning tryckt kant", s)
        Assert.EndsWith("1500 mm2", Rad(s, "Armeringsarea överkantsarmering"))
    End Sub

    <Fact>
    Public Sub StageOneReportWithAxialForce()
        ' Default 400 x 400, NEd 100 kN at the top edge, MEd 100 kNm, As 8001 mm2 at d = 450:
        ' A = 0.16 + 16.05 * 0.008 = 0.2884 m2; sc = N / A - (M - N z) z / I at the top edge.
        Dim s = ReportText(Start())
        Assert.StartsWith("Stadium I och II", s)
        Assert.Contains("Beräkningsresultat stadium I.", s)
        Assert.EndsWith("C40/50                3,5        2,46        35,2", Rad(s, "C40/50"))
        Assert.EndsWith("200,00 GPa", Rad(s, "Elasticitetsmodul armering"))
        Assert.EndsWith("0,311 m", Rad(s, "Tyngdpunktens läge"))
        Assert.EndsWith("65,805*10^-4 m4", Rad(s, "Ideelt tröghetsmoment"))
        Assert.EndsWith("0,2879 m2", Rad(s, "Ideelt area"))
        Assert.EndsWith("-2,91 MPa", Rad(s, "Betongspänning tryckt kant"))
        Assert.EndsWith("1,28 MPa", Rad(s, "Betongspänning dragen kant"))
        Assert.EndsWith("30,7 MPa", Rad(s, "Stålspänning dragen kant"))
    End Sub

    <Fact>
    Public Sub TheEnteredZetaDecidesTheStage()
        ' 1.2 fctm / zeta: 4.2 MPa for zeta 1 and 2.1 for zeta 2; 40 kNm gives about 2.7 MPa.
        Dim c = Balk(40, 0, 0, 1500)
        Assert.Contains("stadium I.", ReportText(c))
        c.Parametrar.ZetaUk.num = 2
        c.Modifierad()
        Assert.Contains("stadium II.", ReportText(c))
        Assert.EndsWith("2,00", Rad(ReportText(c), "Spricksäkerhetsfaktor, Zeta"))
    End Sub

    <Fact>
    Public Sub SaveThenOpenRestoresTheInput()
        Dim path As String = IO.Path.GetTempFileName()
        Dim c = Balk(-80, 30, 900, 1200)
        c.BetongMaterial.Betong.Index = 2
        c.BetongMaterial.ArmeringUk.Lista.Index = 1
        c.SnittKrafter.en.num = 0.1!
        c.Parametrar.FIeff.num = 1.5! : c.Parametrar.ecs.num = 0.3!
        c.UkMiljo.Exponeringsklass.Index = 3
        c.Tvarsnitt.Lista.Index = 1 : c.Tvarsnitt.bfok.num = 0.8! : c.Tvarsnitt.tfok.num = 0.12!
        c.Modifierad()
        Dim rapport As String = ReportText(c)
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())
        c = Start()
        cyraDex.GetInputDataStd(path)
        c.Modifierad()
        Assert.Equal({-80.0!, 30, 0.1!, 0.0009!, 0.0012!, 0.5!, 0.8!, 0.12!, 1.5!, 0.3!},
                     {c.SnittKrafter.SMdBrott.num, c.SnittKrafter.SNdBrott.num, c.SnittKrafter.en.num,
                      c.Armeringsmangd.MangdOk.num, c.Armeringsmangd.MangdUk.num, c.Tvarsnitt.h.num,
                      c.Tvarsnitt.bfok.num, c.Tvarsnitt.tfok.num, c.Parametrar.FIeff.num, c.Parametrar.ecs.num})
        Assert.Equal("C20/25", c.BetongMaterial.Betong.Desc)
        Assert.Equal({1, 3, 1}, {c.BetongMaterial.ArmeringUk.Lista.Index, c.UkMiljo.Exponeringsklass.Index, c.Tvarsnitt.Lista.Index})
        Assert.Equal(rapport, ReportText(c))
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub SnittkrafterDialogReadsMmAndMm2AndGoesBack()
        Dim c = Start()
        Dim dlg As New dlgSnittKrafter
        AddHandler dlg.Shown, Sub()
                                  dlg.edtNexc.Text = "-120"
                                  dlg.edtDOk.Text = "60"
                                  dlg.edtAsUK.Text = "1256"
                                  dlg.edtMsdBrott.Text = "55,5"
                                  dlg.ValidateChildren()
                                  dlg.btnBacka.PerformClick()
                              End Sub
        cyraDex.frm.BeginGuide()
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        cyraDex.frm.EndGuide()
        Assert.Equal(enumDialogStatus.ePrevious, dlg.Status)
        Assert.Equal({-0.12!, 0.06!, 0.001256!, 55.5!}, {c.SnittKrafter.en.num, c.Armeringsmangd.DOk.num, c.Armeringsmangd.MangdUk.num, c.SnittKrafter.SMdBrott.num})
        Assert.Equal(0.001256!, cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_mangd_Uk_rad_Area))
        Assert.Equal(55.5!, cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sMd))
    End Sub

    <Fact>
    Public Sub GuidenTakesTheFourStepsAndGoesBack()
        Start()
        Dim f As New frmMain
        Dim steg As New List(Of String)
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               For Each o As Form In Application.OpenForms
                                   If o IsNot f AndAlso o.Visible Then
                                       steg.Add(o.Name)
                                       ' Föregående once on the section step, else Nästa.
                                       Dim knapp = If(o.Name = "dlgSection" And steg.Count = 2, "btnBacka", "OKButton")
                                       CType(o.Controls.Find(knapp, True)(0), Button).PerformClick()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        f.mnuIndata_Guiden.PerformClick()
        t.Dispose()
        Assert.Equal({"dlgBetong", "dlgSection", "dlgBetong", "dlgSection", "dlgParametrar", "dlgSnittKrafter"}, steg)
        Assert.False(clsfrm.Guiden)
    End Sub
End Class
