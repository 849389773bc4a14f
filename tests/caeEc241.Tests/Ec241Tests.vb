Imports Xunit
Imports synolor
Imports System.Windows.Forms

' The program keeps its state in cyraDex and in shared members, so its tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Every test begins with Start, which replaces the shared cyraDex, so each test works on a fresh
''' application; the helpers below all act on that one shared instance.
''' </summary>
Public Class Ec241Tests

    ' The program as Sub main starts it: the defaults and a first calculation.
    Private Shared Function Start() As clsEc241
        ' A new clscaeApp drops whatever the previous test left in cyraDex, and Initiera must
        ' follow before Construction is read so that it holds the defaults and a first result.
        cyraDex = New clscaeApp
        cyraDex.Construction.Initiera()
        Return cyraDex.Construction
    End Function

    Private Shared Function Rapport(c As clsEc241) As String
        ' The shared document is disposed before Report writes into it, so that the pages read
        ' back below are this report's rows and two Rapport calls in one test can be compared.
        cyraDex.Doc.Dispose()
        c.Report()
        Dim text As New Text.StringBuilder
        ' Pages are numbered from 1 to AntalSidor inclusive; each row becomes one line, so the
        ' asserts match substrings anywhere in the whole report.
        For p As Integer = 1 To cyraDex.Doc.AntalSidor
            For Each r In cyraDex.Doc.Sida(p)
                text.AppendLine(r.Text)
            Next
        Next
        Return text.ToString()
    End Function

    Private Shared Function Med(c As clsEc241, typ As clsPlinttyp.enumTyp) As String
        ' Modifierad comes after the pile type is set and before the report, the same order every
        ' test keeps when it changes input.
        c.Plinttyp.Index = typ
        c.Modifierad()
        Return Rapport(c)
    End Function

    Private Shared Function Ritning(c As clsEc241, diagram As enumGraphics, Optional sida As Integer = 1) As List(Of clsDrawObject)
        Dim objs As New List(Of clsDrawObject)
        c.Graphics.Diagram = diagram
        ' pageNumber only matters for the printer diagram: page 2 of ePrinter yields no objects in
        ' the drawing test.
        c.Graphics.pageNumber = sida
        ' Create appends to the list it is given, so a fresh list per call keeps the counts apart.
        c.Graphics.Create(800, 600, objs)
        Return objs
    End Function

    <Fact>
    Public Sub StartDesignsTheDefaultCapAndReportsIt()
        Dim s = Rapport(Start())
        Assert.Contains("Antal pålar.........................................     4 st", s)
        ' P = (3200 + 1.2 * 1.5 * 1.2 * 0.85 * 25) / 4 = 811 kN; C = P / sin θ; T = C cos θ cos α.
        Assert.Contains("  45,8°", s)
        ' 811 / sin 45,8° ≈ 1131, which matches the 1132 kN row to within the rounding of the
        ' printed angle.
        Assert.Contains("Cxy.................................................  1132 kN", s)
        Assert.Contains("Tx ULS..............................................   635 kN", s)
        Assert.Contains("Ty SLS..............................................   280 kN", s)
        ' As = T / fyd; lb = fi/4 * fyd / (2.25 fctd), C40: fctd = 1.64 MPa.
        Assert.Contains("Armeringsmängd x-riktning...........................  1460 mm2/dragband", s)
        Assert.Contains("Armeringsmängd y-riktning...........................  1079 mm2/dragband", s)
        ' For a 16 mm bar and fyd = 435 MPa, 4 × 435 / (2.25 × 1.64) ≈ 471.5, printed as 472 mm.
        Assert.Contains("Förankringslängd....................................   472 mm", s)
        ' Column node against k4 ν' fcd, pile node against ν' fcd (ν' = 0.84, fcd = 26.7), shown
        ' to a tenth of a MPa.
        Assert.Contains("σc0.................................................  25,9 <  67,2 MPa", s)
        ' 0.84 × 26.7 ≈ 22.4, and 67.2 is three times that, which puts k4 at 3 in the column-node
        ' limit.
        Assert.Contains("σc3.................................................  13,0 <  22,4 MPa", s)
        ' Splitting: min(fcd ac0 sqrt(ac1/ac0), 3 fcd ac0).
        Assert.Contains("ac1................................................. 0,618 m2", s)
        Assert.Contains("FRdu................................................  6286 kN", s)
        ' SLS: As so that wk = wk,max in each direction; bar counts over 2 tie bands.
        Assert.Contains("Armeringsmängd......................................  1432 mm2/dragband", s)
        Assert.Contains("Sprickbredd.......................................wk  0,30 mm", s)
        Assert.Contains("Armeringsmängd y-riktning...........................  2268 mm2   12 st", s)
    End Sub

    <Fact>
    Public Sub PileCountSetsTiesAndReportRows()
        Dim c = Start()
        ' Two piles: x tie only, steeper strut, no y rows anywhere.
        Dim s = Med(c, clsPlinttyp.enumTyp.e2palar)
        Assert.Contains("  54,0°", s)
        Assert.Contains("Cxy.................................................  2007 kN", s)
        Assert.DoesNotContain("Ty ULS", s)
        Assert.DoesNotContain("y-riktning", s)
        ' Three piles: half the self-weight and half ac1, y steel in ULS but no Ty or SLS y block.
        s = Med(c, clsPlinttyp.enumTyp.e3palar)
        Assert.Contains("ac1................................................. 0,309 m2", s)
        Assert.Contains("Armeringsmängd y-riktning...........................  3611 mm2   18 st", s)
        Assert.DoesNotContain("Ty ULS", s)
        Assert.DoesNotContain("bruksstadiet y-riktning", s)
        ' Six piles: the 4-pile angle, loads over 6, three tie bands in y.
        s = Med(c, clsPlinttyp.enumTyp.e6palar)
        ' With the 4-pile angle kept, 1132 × 4 / 6 ≈ 755 kN.
        Assert.Contains("Cxy.................................................   755 kN", s)
        Assert.Contains("Ty ULS..............................................   313 kN", s)
        Assert.Contains("Armeringsmängd y-riktning...........................  2158 mm2   12 st", s)
    End Sub

    <Fact>
    Public Sub StrutAngleByCapThickness()
        Dim c = Start()
        c.Plattah.num = 0.6!
        c.Modifierad()
        ' TetaStrut returns formatted text, so this check, like the report rows above, depends on
        ' the decimal comma of the current culture.
        Assert.Equal("25,7>45°", c.TetaStrut())
        ' A 400 mm cap: the iteration does not converge (calc then shows "öka höjden").
        c.Plattah.num = 0.4!
        Dim teta As Single
        ' FindTeta reports success as its result and writes the angle through teta; only the False
        ' result is asserted, not teta's value after a failure.
        Assert.False(c.FindTeta(1.626!, 0.075!, 0.102!, teta))
    End Sub

    <Fact>
    Public Sub AnchorageLengthByBondConditions()
        Dim r As New clsRebar With {.fi = 0.016!, .fctd = 1.64!}
        ' lb works in metres: 0.004 × 435 / 3.69 ≈ 0.4715 m, compared to four decimals.
        Assert.Equal(0.016! / 4 * 435 / (2.25! * 1.64!), r.lb(435), 4)
        ' Bars over 32 mm: η2 = (132 - fi) / 100; top bars of a deep section: η1 = 0.7.
        r.InitSlab(enumSectionSide.eTop, 0.8!, 0.04!, 0.035!, 0, 0.032!)
        ' With fi = 40 mm, η2 = (132 − 40) / 100 = 0.92, so 0.01 × 435 / (2.25 × 0.7 × 0.92 ×
        ' 1.64) ≈ 1.830 m.
        Assert.Equal(0.04! / 4 * 435 / (2.25! * 0.7! * 0.92! * 1.64!), r.lb(435), 4)
    End Sub

    <Fact>
    Public Sub MaterialFromDlgBetongFeedsTheDesign()
        Dim c = Start()
        c.Betongmaterial.ArmeringUk.diam.num = 0.02!
        ' fctd is read back from the chosen grade rather than written in, so the assert below
        ' holds for whichever grade sits at index 0.
        c.Betongmaterial.Betong.Index = 0
        c.Modifierad()
        Dim s = Rapport(c)
        Assert.Contains(c.Betongmaterial.Betong.Desc.Split("/"c)(0), s)
        Dim fctd = c.Betongmaterial.Betong.fctd
        ' 0.005 is the 20 mm bar over 4 and 434.8 its fyd; the metres are turned into whole
        ' millimetres as the report prints them.
        Assert.Contains((0.005! * 434.8! / (2.25! * fctd) * 1000).ToString("0") & " mm", s)
        ' ChrW(934) is the diameter sign, followed by the 20 mm chosen above.
        Assert.StartsWith(c.Res_x.AntalJarn().ToString() & " " & ChrW(934) & "20", c.Res_x.Reinforcement())
    End Sub

    <Fact>
    Public Sub DialogRefusesOutOfRangeAndStoresInput()
        Dim c = Start()
        ' bWindowsform is restored after the dialog closes so that later tests see the usual
        ' value.
        clsfrm.bWindowsform = False
        Dim dlg As New dlgPalFundament
        Dim ok As New List(Of Boolean)
        Dim kvar As String = Nothing
        AddHandler dlg.Shown, Sub()
                                  dlg.edtKantavstand_x.Text = "600"
                                  ok.Add(dlg.ValidateChildren())
                                  ' The text is read back after the failed validation to show that
                                  ' the dialog keeps the refused entry.
                                  kvar = dlg.edtKantavstand_x.Text
                                  dlg.edtKantavstand_x.Text = "300"
                                  dlg.edtPlattah.Text = "900"
                                  ' Index 0 is the 2-pile choice, which is what the stored
                                  ' ePale_antal is checked against.
                                  dlg.cmbPalAntal.SelectedIndex = 0
                                  ok.Add(dlg.ValidateChildren())
                                  dlg.OKButton.PerformClick()
                              End Sub
        ' ShowDlgModal returns only after OK closes the dialog, so ok and kvar are filled by the
        ' Shown handler before the asserts run.
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        clsfrm.bWindowsform = True
        Assert.Equal({False, True}, ok.ToArray())
        Assert.Equal("600", kvar)
        Assert.Equal(enumDialogStatus.eNext, dlg.Status)
        Assert.Equal(2, cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePale_antal))
        Assert.Equal(0.9!, cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_h), 4)
        ' The 300 entered in millimetres is stored as 0.3 m.
        Assert.Equal(0.3!, c.Plattakx.num, 4)
    End Sub

    <Fact>
    Public Sub GuideGoesBackAndForthThroughBothDialogs()
        Start()
        Dim visade As New List(Of String)
        ' The guide's PerformClick blocks while its modal dialogs run, so a timer that ticks
        ' inside their message loops does the clicking.
        Dim timer As New Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each f As Form In Application.OpenForms
                                       If f.Visible AndAlso f.Modal Then
                                           visade.Add(f.Name)
                                           ' dlgBetong: Nästa; dlgPalFundament: Föregående the first time, then Nästa.
                                           If TypeOf f Is dlgBetong Then
                                               CType(f, dlgBetong).OKButton.PerformClick()
                                           ElseIf visade.Count = 2 Then
                                               CType(f, dlgPalFundament).btnBacka.PerformClick()
                                           Else
                                               CType(f, dlgPalFundament).OKButton.PerformClick()
                                           End If
                                           ' Only one dialog is handled per tick, so the next one
                                           ' is found on a later tick once it is shown.
                                           Exit For
                                       End If
                                   Next
                               End Sub
        Dim frm As New frmMain
        frm.Show()
        timer.Start()
        frm.buttonGuiden.PerformClick()
        timer.Dispose()
        frm.Close()
        Assert.Equal({"dlgBetong", "dlgPalFundament", "dlgBetong", "dlgPalFundament"}, visade.ToArray())
        Assert.False(cyraDex.frm.Guiden)
    End Sub

    <Fact>
    Public Sub DrawingOnScreenAndOnThePrintedPage()
        Dim c = Start()
        ' Cap, 2 piles, strut-and-tie, θ, x bar and its label, 4 dimension lines, 2 x 6 y bars.
        Assert.Equal(23, Ritning(c, enumGraphics.ePaintMain).Count)
        c.Plinttyp.Index = clsPlinttyp.enumTyp.e6palar
        c.Modifierad()
        ' A middle pile; y bars 2 x 5.
        Assert.Equal(22, Ritning(c, enumGraphics.ePaintMain).Count)
        Assert.Equal(22, Ritning(c, enumGraphics.ePrinter, 1).Count)
        ' The six-pile drawing fits on one printed page, so page 2 draws nothing.
        Assert.Empty(Ritning(c, enumGraphics.ePrinter, 2))
    End Sub

    <Fact>
    Public Sub SaveThenOpenRestoresInputAndResults()
        ' GetTempFileName creates an empty file, which SaveInputfile then overwrites.
        Dim path As String = IO.Path.GetTempFileName()
        Dim c = Start()
        c.Plinttyp.Index = clsPlinttyp.enumTyp.e6palar
        c.Qbrott.num = 2800
        c.Plattah.num = 0.9!
        c.PalTolerans.num = 0.05!
        c.Parametrar.wkmaxUk.num = 0.0002!
        c.Betongmaterial.CmUk.num = 0.04!
        c.Modifierad()
        Dim s = Rapport(c)
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())
        ' Start resets every value to its default, so the values checked below can only have come
        ' from the file.
        c = Start()
        cyraDex.GetInputDataStd(path)
        IO.File.Delete(path)
        ' The array literal is inferred as Single, so the pile count and load are compared as
        ' Single values.
        Assert.Equal({6, 2800, 0.9!, 0.05!, 0.0002!, 0.04!}, {c.Plinttyp.Npalar, c.Qbrott.num, c.Plattah.num, c.PalTolerans.num, c.Parametrar.wkmaxUk.num, c.Betongmaterial.CmUk.num})
        Assert.Equal(s, Rapport(c))
        ' A wkmax of 0.0002 m prints as 0,20 mm, which shows that the saved limit was used in the
        ' check.
        Assert.Contains("Sprickbredd.......................................wk  0,20 mm", s)
    End Sub

    <Fact>
    Public Sub AboutTextHasThirteenRows()
        Dim app As New clscaeApp
        Dim rad As String = Nothing, rubrik As Boolean
        Dim n As Integer = 0
        ' GetAboutText returns False once the index is past the last row, so n ends as the number
        ' of rows, counted from index 0.
        Do While app.GetAboutText(n, rad, rubrik)
            n += 1
        Loop
        Assert.Equal(13, n)
    End Sub
End Class
