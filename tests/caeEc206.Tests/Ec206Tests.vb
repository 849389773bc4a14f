Imports Xunit
Imports synolor

' The program keeps its state in cyraDex and in shared members, so its tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test rebuilds shared state with Start, adds load rows with Rad, calls Modifierad, and reads
''' the required top and bottom steel for each load combination and row through Area. Other tests
''' check the drawn object counts, the report text, save and reopen, and the grid of the forces
''' dialog. Rows are appended in order, and their index from 0 is the one passed to Area.
''' </summary>
Public Class Ec206Tests

    ' The program as Sub main starts it (without the main form and its licence check).
    Private Shared Function Start() As clsEc206
        ' A new app object drops every earlier row and input.
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        cyraDex.Construction.Modifierad()
        Return cyraDex.Construction
    End Function

    ' A force row: kN and kNm, h and en in m.
    Private Shared Sub Rad(c As clsEc206, nUls As Single, mUls As Single, nSls As Single, mSls As Single, Optional h As Single = 0.5!, Optional en As Single = 0)
        ' A row defaults to h = 0.5 m and en = 0; its index in c.Snittkrafter follows the order of
        ' the calls.
        Dim f As New clsInputSectionForces
        f.NEdULS.num = nUls : f.MEdULS.num = mUls : f.NEdSLS.num = nSls : f.MEdSLS.num = mSls : f.h.num = h : f.en.num = en
        c.Snittkrafter.Add(f)
    End Sub

    ' As top and bottom [mm2] of row i.
    Private Shared Function Area(c As clsEc206, e As enumLoadComb, i As Integer) As Single()
        Dim d, aOk, dUk, aUk As Single
        ' DataAccess fills the locals for that combination and row; the two depths are not used.
        c.AsResult.DataAccess(e, i, d, aOk, dUk, aUk, "LOAD")
        ' Areas come back in m² and are returned in mm² as {top, bottom}: 0.00081 m² becomes 810.
        Return {aOk * 1000000.0!, aUk * 1000000.0!}
    End Function

    <Fact>
    Public Sub StartDrawsSectionAndEnablesResultsOnlyWithARow()
        Dim c = Start()
        Dim objs As New List(Of clsDrawObject)
        c.Graphics.Diagram = enumGraphics.ePaintMain
        c.Graphics.Create(600, 400, objs)
        ' With no rows only 3 objects are drawn, and DisplayGraphics stays False.
        Assert.Equal(3, objs.Count)
        Assert.False(c.DisplayGraphics)
        Rad(c, 0, 150, 0, 100)
        c.Modifierad()
        Assert.True(c.DisplayGraphics)
        c.Graphics.Create(600, 400, objs)
        ' Once a row exists and is calculated, the drawing holds more than the 3 base objects.
        Assert.True(objs.Count > 3)
    End Sub

    <Fact>
    Public Sub UlsBendingGivesTensionSideSteel()
        ' 400 x 500, C40, d 445: As = 0.15 / (z fyd) about 810 mm2 in the bottom; a hogging
        ' moment puts it in the top.
        Dim c = Start()
        ' Row 0 has a sagging moment and row 1 the same hogging moment; the SLS forces are zero.
        Rad(c, 0, 150, 0, 0)
        Rad(c, 0, -150, 0, 0)
        c.Modifierad()
        Dim a0 = Area(c, enumLoadComb.ULS, 0), a1 = Area(c, enumLoadComb.ULS, 1)
        Assert.Equal(0, a0(0))
        ' Accepts 780 to 850 mm² around the estimated 810.
        Assert.InRange(a0(1), 780, 850)
        Assert.Equal(0, a1(1))
        Assert.InRange(a1(0), 780, 850)
    End Sub

    <Fact>
    Public Sub SlsSteelFollowsTheCrackWidthLimit()
        Dim c = Start()
        Rad(c, 0, 150, 0, 100)
        ' 5 kNm lies below the cracking moment, unlike the 100 kNm of row 0.
        Rad(c, 0, 150, 0, 5)
        c.Modifierad()
        Dim a02 = Area(c, enumLoadComb.SLS, 0)(1)
        ' The crack-width steel for row 0 exceeds its ULS steel.
        Assert.True(a02 > Area(c, enumLoadComb.ULS, 0)(1))
        ' Below the cracking moment no steel is needed for the crack width: stage I.
        Assert.Equal(0, Area(c, enumLoadComb.SLS, 1)(1))
        Dim s As String = Nothing
        ' Returns True and puts the stage of row 1 into s.
        Assert.True(c.AsResult.GetErrmsg_SLS(enumLoadComb.SLS, 1, s))
        Assert.Equal("I", s)
        ' A tighter limit needs more steel.
        c.Parametrar.wkmaxUk.num = 0.0001!
        c.Modifierad()
        ' The smaller limit must raise the SLS steel by more than 20 %.
        Assert.True(Area(c, enumLoadComb.SLS, 0)(1) > a02 * 1.2)
    End Sub

    <Fact>
    Public Sub SaveThenOpenGivesTheSameInputs()
        Dim path As String = IO.Path.GetTempFileName()
        Dim c = Start()
        Rad(c, -50, 120, -40, 80, 0.6!, 0.1!)
        Rad(c, 0, -60, 0, -40)
        c.Tvarsnitt.bw.num = 0.3!
        c.Parametrar.kt.num = 0.6!
        c.Modifierad()
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())
        c = Start()
        cyraDex.GetInputDataStd(path)
        c.Modifierad()
        ' Both rows come back from the file, in the order they were added.
        Assert.Equal(2, c.Snittkrafter.list.Count)
        With c.Snittkrafter.list(0)
            Assert.Equal({-50.0!, 120, -40, 80, 0.6!, 0.1!}, {.NEdULS.num, .MEdULS.num, .NEdSLS.num, .MEdSLS.num, .h.num, .en.num})
        End With
        Assert.Equal(-60.0!, c.Snittkrafter.list(1).MEdULS.num)
        Assert.Equal(0.3!, c.Tvarsnitt.bw.num)
        Assert.Equal(0.6!, c.Parametrar.kt.num)
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub ReportListsRowsAndStatus()
        Dim c = Start()
        Rad(c, 0, 150, 0, 100)
        ' 5000 kNm in row 2 is beyond the section's capacity.
        Rad(c, 0, 5000, 0, 100)
        c.Modifierad()
        cyraDex.Doc.Dispose()
        c.Report()
        Dim text As New Text.StringBuilder
        For p As Integer = 1 To cyraDex.Doc.AntalSidor
            For Each r In cyraDex.Doc.Sida(p)
                text.AppendLine(r.Text)
            Next
        Next
        Dim s As String = text.ToString()
        Assert.Contains("Armeringsbehov per snitt", s)
        ' Rows are numbered from 1 in the report, each with the combination that governs it.
        Assert.Contains("  1   ULS", s)
        Assert.Contains("  2   SLS", s)
        ' The section cannot carry 5000 kNm.
        Assert.Contains("Status: Tvärsnittets utformning felaktigt", s)
    End Sub

    <Fact>
    Public Sub RequirementDiagramAndPrintedPages()
        Dim c = Start()
        Rad(c, 0, 150, 0, 100)
        Rad(c, 0, -80, 0, -50)
        c.Modifierad()
        Dim objs As New List(Of clsDrawObject)
        c.Graphics.Diagram = enumGraphics.eArmeringsbehov
        c.Graphics.Create(600, 400, objs)
        ' Four curves, the axis, two row numbers, two As axes, the unit, ök, uk and two legend rows.
        Assert.Equal(14, objs.Count)
        Dim sida2 As New List(Of clsDrawObject)
        c.Graphics.Diagram = enumGraphics.ePrinter
        c.Graphics.pageNumber = 2
        ' Printed page 2 on 600 x 800 holds the same 14 objects as the screen diagram.
        c.Graphics.Create(600, 800, sida2)
        Assert.Equal(14, sida2.Count)
    End Sub

    <Fact>
    Public Sub SnittkrafterDialogFillsTheRows()
        Dim c = Start()
        ' One row already exists with h = 0.45, and the dialog adds a second one.
        Rad(c, 0, 150, 0, 100, 0.45!)
        Dim dlg As New dlgSnittkrafter
        AddHandler dlg.Shown, Sub()
                                  With dlg.GridEdit
                                      ' Grid row 1 maps to list(1); column 1 maps to MEdULS and
                                      ' column 4 to h, as the asserts below show.
                                      .CurrentRow = 1
                                      .CurrentCol = 1 : .Num = -70
                                      .CurrentCol = 4 : .Num = 0.55!
                                  End With
                                  dlg.OKButton.PerformClick()
                              End Sub
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        Assert.Equal(enumDialogStatus.eNext, dlg.Status)
        Assert.Equal(2, c.Snittkrafter.list.Count)
        ' Row 0 keeps its h, compared to 3 decimals.
        Assert.Equal(0.45!, c.Snittkrafter.list(0).h.num, 3)
        Assert.Equal(-70.0!, c.Snittkrafter.list(1).MEdULS.num)
        Assert.Equal(0.55!, c.Snittkrafter.list(1).h.num, 3)
        ' The dialog also writes the row count into the input parameters.
        Assert.Equal(2, cyraDex.InputParam.GetIndataParamInteger(enumInPar.eSnittkraft_antal))
    End Sub
End Class
