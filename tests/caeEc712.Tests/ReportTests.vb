Imports Xunit
Imports synolor

Public Class ReportTests

    ''' <summary>
    ''' Builds the report from the app's starting data and gathers every line of every page, from
    ''' page 1 to AntalSidor, so each check finds its line wherever the paging put it.
    ''' </summary>
    <Fact>
    Public Sub ReportWritesFieldsOverThePlaceholdersOfItsLines()
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        cyraDex.Doc.Dispose()
        cyraDex.Construction.report()
        Dim rader As New List(Of String)
        For i As Integer = 1 To cyraDex.Doc.AntalSidor
            rader.AddRange(cyraDex.Doc.Sida(i).Select(Function(r) r.Text))
        Next
        ' "A", "T54", "F5.2": the number replaces "--.--" from column 54, the unit stays.
        Assert.Contains("Bredd grundplatta................................lx  " & (2.4).ToString("F2").PadLeft(5) & " m  ", rader)
        ' "I2", "2X", "A", "T23", "F9.1" ...: a load row.
        Assert.Contains(rader, Function(r) r.StartsWith(" 1  Brottstadie" & Space(7) & (10.0).ToString("F1").PadLeft(9)))
        ' The "@" that closes a heading stays in the line's text.
        Assert.Contains("Jord under grundplattan.......................................@", rader)
    End Sub

    <Fact>
    Public Sub TableStartsOnNewPageWhenItDoesNotFitAndRepeatsItsHeading()
        Dim doc As New clscaeDocument
        For i As Integer = 1 To clscaeDocument.RaderPerSida - 3
            doc.AddText("x")
        Next
        doc.BeginTable(5)
        ' Three rows remain and the table needs five, so PrintHeading reports True and the heading
        ' lands on page 2.
        Assert.True(doc.PrintHeading(1))
        doc.AddText("Rubrik@")
        Assert.Equal(2, doc.AntalSidor)
        Assert.False(doc.PrintHeading(1))
        doc.AddWrite({"I2", "2X", "A", "T14", "F6.1"}, 3, "Sättning", 60.04)
        ' I2 gives " 3", 2X two blanks, A puts "Sättning" in columns 5 to 12, T14 jumps to column
        ' 14 and leaves a blank at 13, and F6.1 rounds 60.04 to "  60.0"; the row sits at index 1,
        ' right after the heading.
        Assert.Equal(" 3  Sättning " & (60.0).ToString("F1").PadLeft(6), doc.Sida(2)(1).Text)
        ' The heading, the row and these RaderPerSida - 2 rows fill page 2 exactly, so
        ' PrintHeading turns True only after the loop.
        For i As Integer = 3 To clscaeDocument.RaderPerSida
            Assert.False(doc.PrintHeading(1))
            doc.AddText("rad")
        Next
        Assert.True(doc.PrintHeading(1))
        doc.EndTable()
        doc.AddRows(2)
        Assert.Equal(2, doc.AntalSidor)
        Assert.False(doc.NewPage(10))
    End Sub

    <Fact>
    Public Sub KlickadHitsAreasAndDiagramsRelativeToTheOrigin()
        Dim yta As New clsDrawObject(100, 50)
        yta.xstartgeom = 10
        yta.Geometri(2, 10, New Single(,) {{0, 2, 2, 0}, {0, 0, 1, 1}}, 4)
        Assert.Equal(110, yta.lxstart)
        Assert.True(yta.Klickad(5, 5))
        Assert.False(yta.Klickad(25, 5))
        Dim matt As New clsDrawObject
        matt.Mattlinje(10, 2)
        Assert.False(matt.Klickad(10, 0))
        Dim diagram As New clsDrawObject
        diagram.Diagram(enumDiagramTyp.emoment, 10, 2, New List(Of Single) From {0, 1, 2}, New List(Of Single) From {0, 10, 0})
        Assert.True(diagram.Klickad(5, 6))
        Assert.Equal(5.0!, diagram.zvalue(True))
        Assert.Equal(10.0!, diagram.zvalue(False))
        Assert.False(diagram.Klickad(5, 20))
    End Sub
End Class
