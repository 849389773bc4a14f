Imports Xunit
Imports synolor
Imports System.Windows.Forms

' The program keeps its state in cyraDex and in shared members, so its tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Ec201Tests

    ' The program as Sub main starts it (without the main form): 400 x 400, C40, fi16 with
    ' stirrups fi12 and cover 35 (d = 345 mm), MEd 100 kNm, NEd 100 kN at the top edge, Dimensionera.
    Private Shared Function Start() As clsEc201
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        cyraDex.Construction.Modifierad()
        Return cyraDex.Construction
    End Function

    Private Shared Function Berakna(metod As enumSecDimMethod, m As Single, n As Single, Optional en As Single = 0) As clsEc201
        Dim c = Start()
        c.Snittkrafter.en.num = en
        c.DimMetod.eSecDimMethod = metod
        c.Snittkrafter.SMdBrott.num = m
        c.Snittkrafter.SNdBrott.num = n
        c.Modifierad()
        Return c
    End Function

    Private Shared Function Mm2(r As clsRebar) As Single
        Return r.Area * 1000000.0!
    End Function

    Private Shared Function ReportText(c As clsEc201) As String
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

    Private Shared Function Ritade(c As clsEc201, diagram As enumGraphics) As Integer
        Dim objs As New List(Of clsDrawObject)
        c.Graphics.Diagram = diagram
        c.Graphics.Create(600, 400, objs)
        Return objs.Count
    End Function

    <Fact>
    Public Sub StartDesignsTheDefaultsAndDrawsTheBars()
        Dim c = Start()
        ' Bottom tension: 4 fi16 in one layer; the drawing is the outline plus those 4 bars.
        Assert.Equal(0, Mm2(c.AsTop))
        Assert.Equal(4, c.AsBottom.NoOfBars)
        Assert.Equal(0.345!, c.AsBottom.d, 3)
        Assert.Equal(Ritade(c, enumGraphics.eSection) + 4, Ritade(c, enumGraphics.ePaintMain))
    End Sub

    <Fact>
    Public Sub DimensioneraMatchesTheParabolicRectangularBlock()
        ' EN 1992-1-1 3.1.7: 0.81 fcd b x (d - 0.416 x) = 0.1 MNm with fcd 26.67, b 0.4, d 0.345
        ' gives x = 35.0 mm and As = 0.81 * 26.67 * 0.4 * 0.035 / 434.8 = 696 mm2 (4 fi16).
        Dim c = Berakna(enumSecDimMethod.Dimension, 100, 0)
        Assert.Equal(35.0, c.SectionDimConcrete.BendingData.z * 1000, 0)
        Assert.InRange(Mm2(c.AsBottom), 696, 701)
        Assert.Equal(0, Mm2(c.AsTop))
        ' A hogging moment puts the same steel at the top.
        c = Berakna(enumSecDimMethod.Dimension, -100, 0)
        Assert.InRange(Mm2(c.AsTop), 696, 701)
        Assert.Equal(0, Mm2(c.AsBottom))
        ' NEd at mid-height (en = -200 mm), 145 mm above the steel: x from 0.1 - NEd * 0.145 and
        ' As = (Fc + NEd) / fyd, 821 mm2 for 100 kN tension and 573 mm2 for 100 kN compression
        ' (the solver's stepwise search for x lands up to 1.5 % above).
        Assert.InRange(Mm2(Berakna(enumSecDimMethod.Dimension, 100, 100, -0.2!).AsBottom), 821, 833)
        Assert.InRange(Mm2(Berakna(enumSecDimMethod.Dimension, 100, -100, -0.2!).AsBottom), 573, 581)
    End Sub

    <Fact>
    Public Sub GivenAndSymmetricPlaceCompressionBars()
        Dim enkel = Mm2(Berakna(enumSecDimMethod.Dimension, 300, 0).AsBottom)
        Dim c = Start()
        c.DimMetod.eSecDimMethod = enumSecDimMethod.Given
        c.DimMetod.NoOfBars.num = 3
        c.Snittkrafter.SMdBrott.num = 300
        c.Snittkrafter.SNdBrott.num = 0
        c.Modifierad()
        ' 3 fi16 at the top; with them less tension steel is needed.
        Assert.Equal(603, Mm2(c.AsTop), 0)
        Assert.True(Mm2(c.AsBottom) < enkel)
        ' 40 given top bars do not fit in the section's layers: a section error, not a design.
        Assert.Equal(enumRebarStatusCode.SectionError, c.SectionDimConcrete.CompressionBarsGiven(0, 0.1, 0.4, 0, 40))
        c = Berakna(enumSecDimMethod.Symmetric, 100, 0)
        ' The compression zone, x = 46 mm, lies above the top bars (d' = 55), which then take
        ' tension (sigma's = -141 MPa): 0.8 x b fcd + As sigma's = As fyd and 0.8 x b fcd
        ' (d - 0.4 x) + As sigma's (d - d') = 0.1 MNm give As = 679 mm2 in each layer (the
        ' stepwise search lands above).
        Assert.InRange(Mm2(c.AsBottom), 679, 700)
        Assert.Equal(c.AsTop.NoOfBars, c.AsBottom.NoOfBars)
        Assert.Equal(Mm2(c.AsTop), Mm2(c.AsBottom))
        Assert.Equal(Ritade(c, enumGraphics.eSection) + 2 * c.AsTop.NoOfBars, Ritade(c, enumGraphics.ePaintMain))
    End Sub

    <Fact>
    Public Sub SmallMomentsLetTheTopBarsYieldInTension()
        ' Symmetrisk, MEd 10 kNm: x = 6 mm, far above the top bars (d' = 55), which yield in tension
        ' at -fyd (not -2308 MPa): 0.8 x b fcd = 2 As fyd and 0.8 x b fcd ((d + d')/2 - 0.4 x)
        ' = 0.01 MNm give As = 58 mm2 in each layer (the stepwise search lands above).
        Dim c = Berakna(enumSecDimMethod.Symmetric, 10, 0)
        Assert.Equal(-434.8, c.SectionDimConcrete.BendingData.Sigmac, 1)
        Assert.InRange(Mm2(c.AsBottom), 58, 73)
        ' One given top bar, MEd 20 kNm: x = 16 mm, 0.8 x b fcd = (As + A's) fyd and
        ' 0.8 x b fcd (d - 0.4 x) - A's fyd (d - d') = 0.02 MNm give As = 107 mm2.
        c.DimMetod.eSecDimMethod = enumSecDimMethod.Given
        c.DimMetod.NoOfBars.num = 1
        c.Snittkrafter.SMdBrott.num = 20
        c.Modifierad()
        Assert.InRange(Mm2(c.AsBottom), 106, 115)
    End Sub

    <Fact>
    Public Sub AnOverloadedSectionReportsItAndKeepsTheLastBars()
        Dim c = Start()
        Dim meddelande As String = ""
        Dim t As New Timer With {.Interval = 200}
        ' The message box of Mono keeps its text in the field msgbox_text.
        AddHandler t.Tick, Sub()
                               For Each o As Form In Application.OpenForms
                                   Dim f = o.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                   If f IsNot Nothing Then
                                       meddelande = CStr(f.GetValue(o))
                                       o.Close()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        c.Snittkrafter.SMdBrott.num = 600
        c.Snittkrafter.SNdBrott.num = 0
        Assert.False(c.calc())
        t.Dispose()
        Assert.Equal("Calc: Tvärsnittets utformning felaktigt", meddelande)
        Assert.Equal(Ritade(c, enumGraphics.eSection) + c.AsBottom.NoOfBars, Ritade(c, enumGraphics.ePaintMain))
    End Sub

    <Fact>
    Public Sub BarsPerLayerMoveTheTensionSteelInwards()
        Dim c = Start()
        ' Two bars per layer in the bottom: 4 fi16 in two layers 16 + 37 mm apart (Dmax 32 + 5).
        c.AntalJarnPerLager.UkLager1.num = 2
        c.AntalJarnPerLager.UkLager2.num = 2
        c.Modifierad()
        Assert.Equal(4, c.AsBottom.NoOfBars)
        Assert.Equal(0.3185!, c.AsBottom.d, 3)
        c.AntalJarnPerLager.UkLager1.num = 0
        c.AntalJarnPerLager.UkLager2.num = 0
        c.Modifierad()
    End Sub

    <Fact>
    Public Sub ReportHoldsMaterialSectionAndReinforcement()
        Dim s = ReportText(Berakna(enumSecDimMethod.Dimension, 100, 0))
        Assert.StartsWith("Drag- & tryckarmering", s)
        Assert.Contains("C40/50               26,7        1,64        29,4        3,50", s)
        Assert.Contains("Rektangulärt tvärsnitt, mått i mm", s)
        Assert.Contains("ök   100,0    0,0    0   55     0   0", s)
        Assert.Contains("uk                      345   699   4   4", s)
        Assert.Contains("Tryckzonens höjd......................................   35   mm", s)
    End Sub

    <Fact>
    Public Sub SaveThenOpenGivesTheSameInputsAndResults()
        Dim path As String = IO.Path.GetTempFileName()
        Dim c = Berakna(enumSecDimMethod.Given, -150, -200)
        c.DimMetod.NoOfBars.num = 2
        c.Snittkrafter.en.num = -0.2!
        c.BetongMaterial.Betong.Index = 2
        c.BetongMaterial.ArmeringUk.Lista.Index = 1
        c.Tvarsnitt.h.num = 0.5! : c.Tvarsnitt.bw.num = 0.3!
        c.AntalJarnPerLager.OkLager1.num = 3
        c.UkMiljo.Exponeringsklass.Index = 3
        c.Modifierad()
        Dim rapport As String = ReportText(c)
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())
        c = Start()
        cyraDex.GetInputDataStd(path)
        c.Modifierad()
        Assert.Equal({-150.0!, -200, -0.2!, 0.5!, 0.3!}, {c.Snittkrafter.SMdBrott.num, c.Snittkrafter.SNdBrott.num,
                     c.Snittkrafter.en.num, c.Tvarsnitt.h.num, c.Tvarsnitt.bw.num})
        Assert.Equal(enumSecDimMethod.Given, c.DimMetod.eSecDimMethod)
        Assert.Equal("C20/25", c.BetongMaterial.Betong.Desc)
        Assert.Equal({2, 1, 3, 3}, {c.DimMetod.NoOfBars.num,
                     c.BetongMaterial.ArmeringUk.Lista.Index, c.AntalJarnPerLager.OkLager1.num, c.UkMiljo.Exponeringsklass.Index})
        Assert.Equal(rapport, ReportText(c))
        c.AntalJarnPerLager.OkLager1.num = 0
        c.Modifierad()
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub SnittkrafterDialogStoresForcesAndShowsBarsForGiven()
        Dim c = Start()
        Dim dlg As New dlgSnittKrafter
        Dim synlig As Boolean
        AddHandler dlg.Shown, Sub()
                                  dlg.rbtnGiven.PerformClick()
                                  synlig = dlg.FrameAntalJarn.Visible
                                  dlg.edtMsdBrott.Text = "55,5"
                                  dlg.edtNexc.Text = "-120"
                                  dlg.edtAntalJarn.Text = "4"
                                  dlg.ValidateChildren()
                                  dlg.OKButton.PerformClick()
                              End Sub
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        Assert.True(synlig)
        Assert.Equal(enumDialogStatus.eNext, dlg.Status)
        Assert.Equal(enumSecDimMethod.Given, c.DimMetod.eSecDimMethod)
        Assert.Equal({55.5!, -0.12!}, {c.Snittkrafter.SMdBrott.num, c.Snittkrafter.en.num})
        Assert.Equal(4, c.DimMetod.NoOfBars.num)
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
                                       ' Föregående once on the bar arrangement step, else Nästa.
                                       Dim knapp = If(o.Name = "dlgAntalJarnPerLager" And steg.Count = 3, "btnBacka", "OKButton")
                                       CType(o.Controls.Find(knapp, True)(0), Button).PerformClick()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        f.mnuIndata_Guiden.PerformClick()
        t.Dispose()
        Assert.Equal({"dlgBetong", "dlgSection", "dlgAntalJarnPerLager", "dlgSection", "dlgAntalJarnPerLager", "dlgSnittKrafter"}, steg)
        Assert.False(clsfrm.Guiden)
    End Sub
End Class
