Imports Xunit
Imports synolor
Imports System.Windows.Forms

' The program keeps its state in cyraDex and in shared members, so its tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test rebuilds the program's shared state with Start, changes inputs on the calculation
''' object, calls Modifierad to recalculate, and then checks results through the reinforcement bars,
''' pixels of the plotted drawing, or report text gathered by ReportText and picked out line by line
''' with Rad. Dialog tests show a dialog modally through cyraDex.frm. The actions come from the
''' Shown event or a Timer, because the call only returns once the dialog has closed. Any input
''' change must be followed by Modifierad before results are read.
''' </summary>
Public Class Ec204Tests

    ' The program as Sub main starts it (without the main form).
    Private Shared Function Start() As clsEc204
        ' Set before the new clscaeApp is built and initialized, so those steps already run with
        ' it off.
        clsfrm.bWindowsform = False
        ' A new app object replaces every earlier input and result, so each test begins from the
        ' defaults.
        cyraDex = New clscaeApp
        ' Initialize loads the default input and Modifierad computes from it, so results exist
        ' before a test reads any.
        cyraDex.Construction.Initialize()
        cyraDex.Construction.Modifierad()
        Return cyraDex.Construction
    End Function

    Private Shared Function ReportText(c As clsEc204) As String
        ' The previous report is disposed first, otherwise a second call would append its pages to
        ' the old ones.
        cyraDex.Doc.Dispose()
        c.report()
        Dim text As New Text.StringBuilder
        ' Pages are numbered from 1 to AntalSidor inclusive, and every row's text becomes one
        ' line.
        For p As Integer = 1 To cyraDex.Doc.AntalSidor
            For Each r In cyraDex.Doc.Sida(p)
                text.AppendLine(r.Text)
            Next
        Next
        Return text.ToString()
    End Function

    Private Shared Function Rad(s As String, start As String) As String
        ' Splits on both CRLF and LF, takes the last line starting with the prefix and trims
        ' trailing blanks so EndsWith checks see the value at the end; Last throws when no line
        ' matches, which fails the test.
        Return s.Split({vbCrLf, vbLf}, StringSplitOptions.None).Last(Function(r) r.StartsWith(start)).TrimEnd()
    End Function

    ' Shows a dialog as frmMain does and runs act once it is on screen.
    Private Shared Sub Visa(dlg As Form, act As Action)
        ' The handler is attached before showing, so act runs once the dialog is visible; act has
        ' to close the dialog, or the modal call never returns.
        AddHandler dlg.Shown, Sub() act()
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
    End Sub

    <Fact>
    Public Sub StartDrawsTheSectionWithFourBottomBars()
        Dim c = Start()
        ' 400 x 400, cover 35 + stirrup 12 + half a 16 bar: the bars lie at 345 mm from the top.
        Assert.Equal(4, c.DrawReinforcment.bars.Count)
        ' Checked to 4 decimals: 400 - 35 - 12 - 8 = 345 mm, that is 0.345 m for every bar.
        Assert.All(c.DrawReinforcment.bars, Sub(b) Assert.Equal(0.345!, b.zkrd, 4))
        Dim objs As New List(Of clsDrawObject)
        c.Graphics.Diagram = enumGraphics.ePaintMain
        ' Fills objs with the draw objects for a 600 x 400 window, which are then plotted on a
        ' bitmap of the same size.
        c.Graphics.Create(600, 400, objs)
        Using bmp As New Drawing.Bitmap(600, 400), g = Drawing.Graphics.FromImage(bmp)
            g.Clear(Drawing.Color.White)
            For Each d In objs
                d.Plot(g, True, False)
            Next
            ' Centred in the window: a bar is black at its place, the concrete grey, the margin white.
            Dim b = c.DrawReinforcment.bars(0), sk = c.Tvarsnitt.xyscale * 1000
            Assert.Equal(Drawing.Color.Black.ToArgb(), bmp.GetPixel(CInt(300 + b.xkrd * sk), CInt(200 - 0.2 * sk + b.zkrd * sk)).ToArgb())
            ' Above the centre, inside the section and away from the bars, so the pixel must be
            ' neither white nor black.
            Dim gra = bmp.GetPixel(300, 100).ToArgb()
            Assert.NotEqual(Drawing.Color.White.ToArgb(), gra)
            Assert.NotEqual(Drawing.Color.Black.ToArgb(), gra)
            ' 20 px from the top lies outside the scaled section.
            Assert.Equal(Drawing.Color.White.ToArgb(), bmp.GetPixel(300, 20).ToArgb())
        End Using
        ' A slab strip 1000 x 250 is scaled by its full width, as the 400 by its height:
        ' 0.8 * 0.8 * 400 px over 1000 mm, so it stays within the window.
        c.Tvarsnitt.Lista.Index = 6 : c.Tvarsnitt.ombw() : c.Tvarsnitt.h.num = 0.25!
        c.Modifierad()
        ' Create runs again on the changed section before xyscale is read: 0.8 * 0.8 * 400 / 1000
        ' = 0.256, compared to 3 decimals.
        c.Graphics.Create(600, 400, objs)
        Assert.Equal(0.256!, c.Tvarsnitt.xyscale, 3)
    End Sub

    <Fact>
    Public Sub StageTwoMatchesTheCrackedSection()
        ' MEd 100 kNm, 4 ø16 = 804 mm2 at d = 345, alpha = 200 / 35.2 * 3 = 17.05:
        ' x = 123 mm, sigma,s = M / (As (d - x / 3)) = 409 MPa.
        Dim c = Start()
        ' Zero axial force leaves pure bending, which the hand calculation above assumes.
        c.SnittKrafter.SNdBruks.num = 0
        c.Modifierad()
        Dim s = ReportText(c)
        Assert.StartsWith("Sprickbredd enligt", s)
        Assert.Contains("Redovisning sprickbredd.", s)
        ' The expected row is fixed text with decimal commas and column widths, so any change to
        ' the report's number formatting fails this check.
        Assert.Equal("   0,80  237    52,6   123   409,1      1,68   0,40", Rad(s, "   0,80"))
        Assert.Equal(" uk      4", Rad(s, " uk"))
        Assert.EndsWith("200,00 GPa", Rad(s, "Elastisitetsmodul armering"))
    End Sub

    <Fact>
    Public Sub StageOneGivesTheCrackingMomentWithTheEnteredZeta()
        ' Uncracked: Mcr = 1.2 fctm W / zeta = 52.6 kNm, half of it for zeta 2.
        Dim c = Start()
        ' 20 kNm lies below the 52.6 kNm cracking moment, so the section stays uncracked.
        c.SnittKrafter.SNdBruks.num = 0 : c.SnittKrafter.SMdBruks.num = 20
        c.Modifierad()
        Dim s = ReportText(c)
        Assert.Contains("Tvärsnittet är osprucket.", s)
        Assert.DoesNotContain("Redovisning sprickbredd", s)
        ' 52.6 kNm is printed rounded as 53.
        Assert.EndsWith("     53 kNm", Rad(s, "Sektionens sprickmoment"))
        c.Parametrar.ZetaUk.num = 2
        c.Modifierad()
        s = ReportText(c)
        ' With zeta 2, 52.6 / 2 = 26.3 kNm, printed as 26.
        Assert.EndsWith("     26 kNm", Rad(s, "Sektionens sprickmoment"))
        Assert.EndsWith("2,00", Rad(s, "Spricksäkerhetsfaktor, zeta"))
    End Sub

    <Fact>
    Public Sub LayersAreBarsForABeamAndSpacingsForASlab()
        Dim c = Start()
        ' Sets 2 bars in top layer 1 and 3 bars in bottom layer 3; bottom layer 1 keeps its
        ' default 4.
        c.AsTop.Jarn(0).num = 2 : c.AsBottom.Jarn(2).num = 3
        c.Modifierad()
        Assert.Equal({4.0!, 0, 3}, c.AsBottom.Rebars)
        ' One ø16 bar is pi * 0.016² / 4 = 0.000201062 m², and 4 + 3 = 7 bars are compared to 7
        ' decimals.
        Assert.Equal(7 * 0.000201062!, c.AsBottom.Area, 7)
        ' 2 top plus 4 + 3 bottom gives 9 drawn bars.
        Assert.Equal(9, c.DrawReinforcment.bars.Count)
        Dim s = ReportText(c)
        Assert.Contains("Antal järn i lager nummer", s)
        Assert.Equal(" uk      4    0    3", Rad(s, " uk"))
        Assert.Equal(" ök      2", Rad(s, " ök"))
        ' A slab strip: 150 mm gives 6.67 bars per metre, 300 mm 3.33; 10 ø16 = 2011 mm2 per metre.
        c.Tvarsnitt.Lista.Index = 6 : c.Tvarsnitt.ombw()
        ' For the slab strip the layer values are read as spacings in mm, not as bar counts.
        c.AsBottom.Jarn(0).num = 150 : c.AsBottom.Jarn(2).num = 300
        c.Modifierad()
        Assert.Equal(0.0020106!, c.AsBottom.Area, 6)
        Assert.Equal(" uk    150  300", Rad(ReportText(c), " uk"))
        ' ReportText runs again and disposes the earlier report, so the text is not duplicated.
        Assert.Contains("Delning i respektive lager", ReportText(c))
    End Sub

    <Fact>
    Public Sub ArmeringsmangdStoresEachValidEntry()
        Dim c = Start()
        Dim dlg As New dlgArmeringsmangd
        Visa(dlg, Sub()
                      dlg.edtArmUkLager2.Text = "2"
                      dlg.edtArmOkLager1.Text = "1000"
                      ' Raises the validation of the edited boxes before OK is clicked.
                      dlg.ValidateChildren()
                      dlg.OKButton.PerformClick()
                  End Sub)
        Assert.Equal(enumDialogStatus.eNext, dlg.Status)
        ' The bottom layer 2 value is stored; the 1000 typed for top layer 1 is not, yet the box
        ' keeps that text.
        Assert.Equal({4, 2, 0}, {c.AsBottom.Jarn(0).num, c.AsBottom.Jarn(1).num, c.AsTop.Jarn(0).num})
        Assert.Equal("1000", dlg.edtArmOkLager1.Text)
    End Sub

    <Fact>
    Public Sub ArmeringsmangdShownAgainShowsTheBarsChangedSinceAndKeepsThem()
        ' The guide hides the same dialog and shows it again after the bars have changed.
        Dim c = Start()
        Dim dlg As New dlgArmeringsmangd
        ' The first showing closes at once, and the same dialog object is shown again below.
        Visa(dlg, Sub() dlg.OKButton.PerformClick())
        ' The bars change while the dialog is hidden, between the two showings.
        c.AsBottom.Jarn(0).num = 6
        Dim sText As String = ""
        ' A form raises Shown only the first time it is displayed, so a WinForms Timer acts on the
        ' second showing; its ticks run on the UI thread inside the modal loop.
        Dim t As New Timer With {.Interval = 150}
        AddHandler t.Tick, Sub()
                               ' Stopped first, so the tick acts only once.
                               t.Stop()
                               ' The box text is read before validation, to check that the dialog
                               ' reloaded the changed value.
                               sText = dlg.edtArmUkLager1.Text
                               dlg.ValidateChildren()
                               dlg.OKButton.PerformClick()
                           End Sub
        t.Start()
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        t.Dispose()
        Assert.Equal("6", sText)
        Assert.Equal(6, c.AsBottom.Jarn(0).num)
    End Sub

    <Fact>
    Public Sub SnittkrafterDialogOutsideTheGuideClosesAndStores()
        Dim c = Start()
        Dim dlg As New dlgSnittKrafter
        Visa(dlg, Sub()
                      Assert.Equal("Stäng", dlg.OKButton.Text)
                      Assert.False(dlg.btnBacka.Visible)
                      ' -50 mm is stored as -0.05 m.
                      dlg.edten.Text = "-50"
                      dlg.edtEs.Text = "100"
                      dlg.edtep.Text = "1,5"
                      dlg.ValidateChildren()
                      dlg.OKButton.PerformClick()
                  End Sub)
        Assert.Equal(enumDialogStatus.eNext, dlg.Status)
        Assert.Equal(-0.05!, c.SnittKrafter.en.num)
        Assert.Equal(100.0!, cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Es))
        c.Modifierad()
        ' Es in GPa and ep in per mille reach the calculation as MPa and strain.
        Assert.Equal({100000.0!, 0.0015!}, {c.SectionDimConcreteSLS.Es, c.SectionDimConcreteSLS.Ep})
        Dim s = ReportText(c)
        Assert.EndsWith("100,00 GPa", Rad(s, "Elastisitetsmodul armering"))
        Assert.EndsWith("1,50 ‰", Rad(s, "Töjning i förespänd armering"))
        Assert.EndsWith("  -50 mm", Rad(s, "Normalkraftens excentricitet"))
    End Sub

    <Fact>
    Public Sub SaveThenOpenRestoresTheInput()
        Dim path As String = IO.Path.GetTempFileName()
        Dim c = Start()
        c.AsTop.Jarn(0).num = 2 : c.AsBottom.Jarn(1).num = 3
        c.SnittKrafter.SMdBruks.num = 80 : c.Parametrar.FIeff.num = 1.5!
        c.Tvarsnitt.h.num = 0.5!
        c.Modifierad()
        Dim rapport As String = ReportText(c)
        ' The file name must be set before SaveInputfile, which reports success with True.
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())
        ' Start resets all state, so the values checked next can only come from the file.
        c = Start()
        ' The loaded input is recalculated by Modifierad before the report is compared.
        cyraDex.GetInputDataStd(path)
        c.Modifierad()
        ' The default 4 bars in bottom layer 1 also come back from the file.
        Assert.Equal({2, 4, 3}, {c.AsTop.Jarn(0).num, c.AsBottom.Jarn(0).num, c.AsBottom.Jarn(1).num})
        Assert.Equal({80.0!, 1.5!, 0.5!}, {c.SnittKrafter.SMdBruks.num, c.Parametrar.FIeff.num, c.Tvarsnitt.h.num})
        Assert.Equal(rapport, ReportText(c))
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub GuidenTakesTheFourStepsAndGoesBack()
        Start()
        ' The main form is created but never shown; only its guide menu item is used.
        Dim f As New frmMain
        Dim steg As New List(Of String)
        Dim t As New Timer With {.Interval = 150}
        ' Every 150 ms the first visible form other than f is recorded and one of its buttons is
        ' clicked; Exit For limits each tick to one click.
        AddHandler t.Tick, Sub()
                               For Each o As Form In Application.OpenForms
                                   If o IsNot f AndAlso o.Visible Then
                                       steg.Add(o.Name)
                                       ' Föregående once on the bar step, else Nästa.
                                       Dim knapp = If(o.Name = "dlgArmeringsmangd" And steg.Count = 3, "btnBacka", "OKButton")
                                       CType(o.Controls.Find(knapp, True)(0), Button).PerformClick()
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
        ' PerformClick returns only after the guide's modal dialogs have closed, so the timer
        ' drives every step.
        f.mnuIndata_Guiden.PerformClick()
        t.Dispose()
        Assert.Equal({"dlgBetong", "dlgSection", "dlgArmeringsmangd", "dlgSection", "dlgArmeringsmangd", "dlgSnittKrafter"}, steg)
        Assert.False(clsfrm.Guiden)
    End Sub
End Class
