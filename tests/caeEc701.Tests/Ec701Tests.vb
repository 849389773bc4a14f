Imports Xunit
Imports synolor

' The model keeps its piles, types and loads in shared lists and the framework its state in
' cyraDex, so the tests of this program run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test calls Start first, so it begins from the calculated Testdata example and not from what
''' an earlier test left in cyraDex.
''' </summary>
Public Class Ec701Tests
    ''' <summary>As Sub main: the example of Testdata, calculated.</summary>
    Private Shared Sub Start()
        ' The order matters: a new clscaeApp, then Testdata fills the example, then Calc(True)
        ' calculates it, and the expected forces below are those of that calculation.
        cyraDex = New clscaeApp
        cyraDex.Construction.Testdata()
        cyraDex.Construction.Calc(True)
    End Sub

    Private Shared Function Rapport(typ As enumReportType) As List(Of String)
        ' The document is disposed before the report type is set and Report runs, so the pages
        ' read back are the ones this report wrote.
        cyraDex.Doc.Dispose()
        cyraDex.Construction.ReportType = typ
        cyraDex.Construction.Report()
        Dim rader As New List(Of String)
        ' Pages count from 1 to AntalSidor, and each page's rows are flattened to their Text so
        ' that asserts can match whole lines.
        For i As Integer = 1 To cyraDex.Doc.AntalSidor
            rader.AddRange(cyraDex.Doc.Sida(i).Select(Function(r) r.Text))
        Next
        Return rader
    End Function

    Private Shared Function Palkraft(iPale As Integer) As Integer
        Dim f As Single
        ' PalKraft writes the force into f: load 1, pile iPale, with piles numbered 1 to 10 as the
        ' tests use them.
        cyraDex.Construction.PalKraft(1, iPale, f)
        Return CInt(Math.Round(f))
    End Function

    <Fact>
    Public Sub CalcGivesTheAxialForcesAndMaxMinOfTheExample()
        Start()
        ' These are the ten pile forces under load 1, rounded to whole kN.
        Assert.Equal({-24, 72, 260, 275, 77, 306, 188, 91, 370, 369}, Enumerable.Range(1, 10).Select(Function(i) Palkraft(i)))
        With cyraDex.Construction
            ' The example has a single load, so each pile's max equals its min: both the maxima
            ' and the minima range from -24 (pile 1) to 370 (pile 9).
            Assert.Equal(370, CInt(.MaxMaxKraft))
            Assert.Equal(-24, CInt(.MinMaxKraft))
            Assert.Equal(370, CInt(.MaxMinKraft))
            Assert.Equal(-24, CInt(.MinMinKraft))
            ' Index 8 is pile 9, and its max and min agree because there is only one load.
            Assert.Equal(.MaxKraft(8), .MinKraft(8))
        End With
    End Sub

    <Fact>
    Public Sub MaxMinListHasARowForEveryPile()
        Start()
        Using dlg As New dlgMaxMinPalkrafter
            dlg.SkrivTab()
            ' gridResultat.Item takes the column first and then the row; -24 is pile 1's force and
            ' 369 is pile 10's, both from the list in the first test.
            Assert.Equal(12, dlg.gridResultat.RowCount)
            Assert.Equal("-24", dlg.gridResultat.Item(1, 1).Value)
            Assert.Equal("369", dlg.gridResultat.Item(0, 11).Value)
        End Using
    End Sub

    <Fact>
    Public Sub RapportHoldsPileCentreDeformationsAndForces()
        Start()
        Dim rader = Rapport(enumReportType.eRapport)
        Assert.Contains("     X                      -0,10       -4,59", rader)
        Assert.Contains("  1        0,79      -5,03       1,01       0,85       0,43      -0,31", rader)
        Assert.Contains("   1     9    1      0    -2     2    370       0     0     0     2   3,2      0", rader)
        ' The deformation lines of the full report must equal those of the deformations-only
        ' report, so the part report writes the same lines.
        Assert.Equal(rader.Where(Function(r) r.Contains("deformationer")), Rapport(enumReportType.eDeformationer).Where(Function(r) r.Contains("deformationer")))
        Assert.DoesNotContain(Rapport(enumReportType.ePalcentrum), Function(r) r.StartsWith("Utskrift"))
        ' Pile 9's max row carries 370, as in the full report's row.
        Assert.Contains("   9   max            0    -2     2    370       0     0     0     2   3,2      0", Rapport(enumReportType.ePalkrafter_2))
    End Sub

    <Fact>
    Public Sub LoadCombinationsAreNumberedAndHaveTheirOwnMinMax()
        Start()
        ' Before any combination is added, the combinations report writes no lines.
        Assert.Empty(Rapport(enumReportType.eLastkombinationer))
        ' The combination list is shared, so it is cleared before the two combinations are added.
        clsLoadCombFile.Clear()
        clsLoadCombFile.list.Add(New clsLoadComb(clsLoadComb.enumType.SLS, "SLS-K"))
        clsLoadCombFile.list.Add(New clsLoadComb(clsLoadComb.enumType.ULS, "ULS-A1"))
        ' Add(0, factor) puts load index 0 into each combination, with factor 1.0 and 1.35.
        clsLoadCombFile.list(0).Add(0, 1.0)
        clsLoadCombFile.list(1).Add(0, 1.35)
        Dim rader = Rapport(enumReportType.eLastkombinationer)
        ' Combination 1 uses factor 1.0, so pile 9 keeps 370.
        Assert.Contains("   1     9       0    -2     2    370       0     0     0     2   3,2      0", rader)
        ' The second combination (one load) is its own: number 2, min -24 * 1.35.
        Assert.Contains("   2   min      -3    -3     3    -32       0     0     0     3   3,2      0", rader)
    End Sub

    <Fact>
    Public Sub EmptyCapEdgesAreTheOuterPilesPlusTheEdgeDistance()
        Start()
        ' InitMattPlatta sets the cap edges from the calculated piles; Assert.Equal with precision
        ' 3 compares the Singles to three decimals.
        cyraDex.Construction.InitMattPlatta()
        With cyraDex.Construction
            Assert.Equal(1.82!, .x_vanster.num, 3)
            Assert.Equal(1.85!, .x_hoger.num, 3)
            Assert.Equal(1.6!, .y_uppe.num, 3)
            Assert.Equal(1.2!, .y_nere.num, 3)
        End With
    End Sub

    <Fact>
    Public Sub DifferentStiffnesGivesTensionPilesTheirTensionType()
        Start()
        ' This second pile data entry becomes index 1 in PalTypDataFile, next to the example's
        ' type 0.
        Dim Drag As New clsPalData
        Drag.Em.num = 3.0F : Drag.Gm.num = 1.2F : Drag.lengd.num = 10.0F : Drag.BX.num = 0.27F : Drag.BY.num = 0.27F
        cyraDex.Construction.Paldatafile.Add(Drag)
        For Each Pale As clsPale In clsPalFile.List
            ' KeyTension 1 on every pile lets a pile in tension take the tension type once
            ' DifferentStiffnes is on.
            Pale.KeyTension.num = 1
        Next
        cyraDex.Construction.DifferentStiffnes.Value = True
        cyraDex.Construction.Calc(True)
        ' Pile 1 stays in tension after the recalculation, so GetPalTypData gives it type 1, while
        ' pile 9 in compression keeps type 0; Assert.Same checks that the objects are identical.
        Assert.True(Palkraft(1) < 0)
        Assert.Same(cyraDex.Construction.PalTypDataFile(1), cyraDex.Construction.GetPalTypData(1, 1))
        Assert.Same(cyraDex.Construction.PalTypDataFile(0), cyraDex.Construction.GetPalTypData(9, 1))
    End Sub

    <Fact>
    Public Sub PlanLoadsHoldOnlyPEdz()
        Start()
        cyraDex.Construction.Plan.Value = True
        Using dlg As New dlgLaster
            dlg.Show()
            ' With Plan set, the load grid has one column, and that column is written to NEdz.
            Assert.Equal(1, dlg.GridEdit.NumberOfCols)
            dlg.GridEdit.CurrentRow = 0
            dlg.GridEdit.CurrentCol = 0
            dlg.GridEdit.Num = 500
            dlg.OKButton.PerformClick()
        End Using
        ' The 500 typed into row 0 reaches NEdz only; NEdx stays 0 and no load is added.
        Assert.Equal(500.0!, clsLasterFile.List(0).NEdz.num)
        Assert.Equal(0.0!, clsLasterFile.List(0).NEdx.num)
        Assert.Equal(1, clsLasterFile.List.Count)
    End Sub

    <Fact>
    Public Sub TooltipNamesThePileUnderThePointer()
        Start()
        Dim d As New List(Of clsDrawObject)
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePaintMain
        cyraDex.Construction.Graphics.Create(800, 600, 0, 0, d, False)
        ' Pointing at d(0)'s start point gives pile 1's tooltip text, while point (1, 1) hits no
        ' object and gives Nothing.
        Assert.Equal("Påle=1 Alpha=0,0 Insp=N Bx=270 By=270 L=10,00 Lf=0,00", cyraDex.Construction.MouseMove(d(0).lxstart, d(0).lzstart, d))
        Assert.Null(cyraDex.Construction.MouseMove(1, 1, d))
    End Sub

    ''' <summary>Max/Min view: the copy the max view shows (Id) takes MaxKraftFarg, the min view's (Id + 300) MinKraftFarg; pile 1 (-24 kN) is the least in max and the most in min.</summary>
    <Fact>
    Public Sub MaxMinViewColoursEachCopyByItsOwnForce()
        Start()
        Dim d As New List(Of clsDrawObject)
        cyraDex.Construction.Graphics.Diagram = enumGraphics.eDiagram
        cyraDex.Construction.Graphics.Create(800, 600, 0, 0, d, False)
        ' Id Mod 300 = 0 keeps only pile 1's two copies, Id 0 and Id 300, in drawing order.
        Assert.Equal({"e10", "e100"}, d.Where(Function(o) o.bGeometri AndAlso o.Id Mod 300 = 0).Select(Function(o) o.FillColour.ToString()))
    End Sub

    <Fact>
    Public Sub SkvCsvAndDxfAreWritten()
        Start()
        ' One temp file receives three writers in turn, and each one overwrites the last.
        Dim sFil As String = IO.Path.GetTempFileName()
        cyraDex.Construction.WritePalkrafter2Skv(sFil)
        Dim rader = IO.File.ReadAllLines(sFil)
        Assert.Equal({"Pålgeometri;xKrd;yKrd", "1;1,31;-0,81"}, rader.Take(2))
        Assert.Equal({"Påle/Last nr;1;", "1;-24;"}, rader.Skip(11).Take(2))
        cyraDex.Construction.Export2csv(sFil, 10)
        rader = IO.File.ReadAllLines(sFil)
        ' Eleven lines are one header and one row for each of the ten piles.
        Assert.Equal(11, rader.Length)
        ' TrimStart removes a leading U+FEFF if one is left at the start of the first line.
        Assert.StartsWith("Pale;Alpha;x;y;z;", rader(0).TrimStart(ChrW(&HFEFF)))
        cyraDex.Construction.PalPlanSkiss.FilePath = sFil
        cyraDex.Construction.PalPlanSkiss.Draw()
        cyraDex.Construction.PalPlanSkiss.writefile()
        rader = IO.File.ReadAllLines(sFil)
        Assert.Equal("EOF", rader.Last())
        Assert.True(rader.Count(Function(r) r = "TEXT") >= 10)
        ' DXF numbers take a decimal point whatever the culture.
        Assert.DoesNotContain(rader, Function(r) r.Contains(","))
        IO.File.Delete(sFil)
    End Sub

    <Fact>
    Public Sub SavedFileReopensWithTheChangedPileCalculated()
        Start()
        Dim sFil As String = IO.Path.GetTempFileName()
        ' The temp file becomes the input file, so SaveInputfile and GetInputDataStd use it.
        cyraDex.InputParam.SetIndataFileName(sFil)
        clsPalFile.List(0).xcrd.num = 1.0F
        cyraDex.Construction.IndataModifierad = enumPalGruppData.ePalar
        Assert.True(cyraDex.SaveInputfile())
        cyraDex.Construction.Calc(True)
        Dim N1 As Integer = Palkraft(1)
        clsPalFile.List(0).xcrd.num = 2.0F
        ' The in-memory x of 2.0 is replaced by the saved 1.0 on reopening, and the force read
        ' back must match the one calculated before.
        cyraDex.GetInputDataStd(sFil)
        Assert.Equal(1.0!, clsPalFile.List(0).xcrd.num)
        Assert.Equal(10, clsPalFile.List.Count)
        Assert.Equal(N1, Palkraft(1))
        ' N1 differs from the example's -24, which shows the moved pile was saved and calculated.
        Assert.NotEqual(-24, N1)
        IO.File.Delete(sFil)
    End Sub
End Class
