Imports Xunit
Imports synolor

' The program keeps its state in cyraDex, so its tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Ec209Tests

    ' The program as Sub main starts it: the defaults pushed out to the input parameters.
    Private Shared Function Start() As clsEc209
        cyraDex = New clscaeApp
        cyraDex.Construction.Modifierad()
        Return cyraDex.Construction
    End Function

    Private Shared Function Ritning(c As clsEc209, diagram As enumGraphics, x As Integer, z As Integer, Optional sida As Integer = 1) As List(Of clsDrawObject)
        Dim objs As New List(Of clsDrawObject)
        c.Graphics.Diagram = diagram
        c.Graphics.pageNumber = sida
        c.Graphics.Create(x, z, objs)
        Return objs
    End Function

    ' Whether the geometry point (x, z) in m lies in the object drawn at scale s.
    Private Shared Function Inne(o As clsDrawObject, s As Single, x As Single, z As Single) As Boolean
        Return o.Klickad(x * s, z * s)
    End Function

    ' Saves the model to a file and reads it back into a new program, as Spara and Öppna do.
    Private Shared Function SparaOchOppna(c As clsEc209) As clsEc209
        Dim path As String = IO.Path.GetTempFileName()
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())
        cyraDex = New clscaeApp
        cyraDex.GetInputDataStd(path)
        IO.File.Delete(path)
        Return cyraDex.Construction
    End Function

    <Fact>
    Public Sub StartDrawsTheDefaultColumnTopOfTypeD()
        Dim c = Start()
        Dim objs = Ritning(c, enumGraphics.ePaintMain, 800, 600)
        ' Scale: min(0.7 * 800 / 0.6, 0.5 * 600 / 0.53) = 566 px/m; the top edge at z = 0.15 * 600.
        Dim s As Single = 0.5! * 600 / 0.53!
        ' Outline, two plates, two bars, two centre lines, three width rows and the height.
        Assert.Equal(11, objs.Count)
        Dim outline = objs(0)
        Assert.Equal(400.0!, outline.xstartpaper)
        Assert.Equal(90.0!, outline.zstartpaper)
        ' 600 wide over the top 230 mm, 500 wide from 330 mm down to 530 mm.
        Assert.True(Inne(outline, s, -0.29!, 0.2!))
        Assert.True(Inne(outline, s, 0.29!, 0.2!))
        Assert.False(Inne(outline, s, 0.26!, 0.4!))
        Assert.True(Inne(outline, s, -0.24!, 0.52!))
        Assert.False(Inne(outline, s, 0, 0.54!))
        ' Plates 100 x 20 mm above the top, 150 mm each side of the axis.
        For Each i In {1, 2}
            Assert.Equal(400 + If(i = 1, -1, 1) * 0.15! * s, objs(i).xstartpaper, 2)
            Assert.Equal(90 - 0.02! * s, objs(i).zstartpaper, 2)
            Assert.True(Inne(objs(i), s, 0.045!, 0.01!))
            Assert.False(Inne(objs(i), s, 0.055!, 0.01!))
        Next
        ' The bar, 40 mm narrower than the top and one diameter high, at the cover and at d2.
        Dim diam As Single = c.BetongMaterial.ArmeringOk.diam.num
        Assert.Equal(90 + c.BetongMaterial.CmOk.num * s, objs(3).zstartpaper, 2)
        Assert.Equal(90 + 0.13! * s, objs(4).zstartpaper, 2)
        Assert.True(Inne(objs(4), s, 0.275!, diam / 2))
        Assert.False(Inne(objs(4), s, 0.285!, diam / 2))
        Assert.False(Inne(objs(4), s, 0, diam * 1.1!))
        ' Centre lines at the plates, then the rows 300, 500 and 600 below, starting at their
        ' left ends, and the height along the axis.
        Assert.Equal(400 - 0.15! * s, objs(5).xstartpaper, 2)
        Assert.Equal(400 + 0.15! * s, objs(6).xstartpaper, 2)
        Assert.Equal(400 - 0.15! * s, objs(7).xstartpaper, 2)
        Assert.Equal(400 - 0.25! * s, objs(8).xstartpaper, 2)
        Assert.Equal(400 - 0.3! * s, objs(9).xstartpaper, 2)
        For i = 7 To 9
            Assert.Equal(90 + 0.53! * s, objs(i).zstartpaper, 2)
        Next
        Assert.Equal(400.0!, objs(10).xstartpaper)
    End Sub

    <Fact>
    Public Sub TypeEHasOnePlateAndRowsForTheStepAndTheWidth()
        Dim c = Start()
        c.PelarTopp.typ.Value = "E"
        Dim objs = Ritning(SparaOchOppna(c), enumGraphics.ePaintMain, 800, 600)
        ' Width 2a = 300: scale 0.7 * 800 / 0.3 is larger than 0.5 * 600 / 0.53.
        Dim s As Single = 0.5! * 600 / 0.53!
        Assert.Equal(7, objs.Count)
        Assert.Equal(400.0!, objs(1).xstartpaper)
        Assert.True(Inne(objs(0), s, -0.14!, 0.2!))
        Assert.False(Inne(objs(0), s, -0.14!, 0.4!))
        Assert.Equal(400 - 0.1! * s, objs(4).xstartpaper, 2)
        Assert.Equal(400 - 0.15! * s, objs(5).xstartpaper, 2)
    End Sub

    <Fact>
    Public Sub TypeOHasNoStep()
        Dim c = Start()
        c.PelarTopp.typ.Value = "O"
        Assert.Equal(c.PelarTopp.a.num, c.PelarTopp.aprim)
        Dim objs = Ritning(c, enumGraphics.ePaintMain, 800, 600)
        Dim s As Single = 0.5! * 600 / (0.23! + 0.15! + 0.2!)
        ' Outline, plate, two bars, the width row and the height.
        Assert.Equal(6, objs.Count)
        Assert.True(Inne(objs(0), s, 0.14!, 0.55!))
    End Sub

    <Fact>
    Public Sub TypeUKeepsTheFullWidthOnBothSides()
        Dim c = Start()
        c.PelarTopp.typ.Value = "U"
        Dim objs = Ritning(c, enumGraphics.ePaintMain, 800, 600)
        Dim s As Single = 0.5! * 600 / 0.53!
        Assert.Equal(6, objs.Count)
        Assert.True(Inne(objs(0), s, -0.14!, 0.45!))
        Assert.True(Inne(objs(0), s, 0.14!, 0.45!))
        Assert.True(Inne(objs(0), s, 0.09!, 0.45!))
    End Sub

    <Fact>
    Public Sub DrawingFollowsTheWindowAndKeepsItBelow101Pixels()
        Dim c = Start()
        ' A narrow window: the width decides, 0.7 * 400 / 0.6.
        Dim objs = Ritning(c, enumGraphics.ePaintMain, 400, 1000)
        Assert.Equal(200 - 0.15! * (0.7! * 400 / 0.6!), objs(1).xstartpaper, 2)
        Dim forra = objs(0)
        c.Graphics.Create(100, 1000, objs)
        Assert.Equal(11, objs.Count)
        Assert.Same(forra, objs(0))
    End Sub

    <Fact>
    Public Sub RapportPageOneCarriesTheDrawing()
        Dim c = Start()
        Dim objs = Ritning(c, enumGraphics.ePrinter, 667, 1029)
        Assert.Equal(11, objs.Count)
        Assert.Equal(0.15! * 1029, objs(0).zstartpaper, 2)
        Dim forra = objs(0)
        c.Graphics.pageNumber = 2
        c.Graphics.Create(667, 1029, objs)
        Assert.Same(forra, objs(0))
    End Sub

    <Fact>
    Public Sub SparaWritesTheKeysAndOppnaRedrawsEditedValues()
        Dim c = Start()
        Assert.False(c.PelarTopp.Modifierad)
        With c.PelarTopp
            .l.num = 0.5 : .a.num = 0.2 : .apr.num = 0.12 : .a1.num = 0.15 : .h1.num = 0.03 : .d2.num = 0.2
            .MaxSt.num = 6 : .VEd.num = 800 : .HEd.num = 120 : .b.num = 0.3 : .b1.num = 0.25
        End With
        c.BetongMaterial.ArmeringOk.diam.num = 0.02
        c.BetongMaterial.CmOk.num = 0.05
        Dim path As String = IO.Path.GetTempFileName()
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())
        Dim xml As String = IO.File.ReadAllText(path)
        Assert.Contains("<typ>D</typ>", xml)
        Assert.Contains("<D>" & vbLf & "<Ok>0,2</Ok>", xml.Replace(vbCr, ""))
        Assert.Contains("<Lager>6</Lager>", xml)
        Assert.Contains("<Svd>800</Svd>", xml)
        Assert.Contains("<Shd>120</Shd>", xml)
        Assert.Contains("<CmOk>0,05</CmOk>", xml)

        cyraDex = New clscaeApp
        cyraDex.GetInputDataStd(path)
        c = cyraDex.Construction
        Assert.Equal(0.3!, c.PelarTopp.b.num)
        Assert.Equal(0.25!, c.PelarTopp.b1.num)
        Assert.Equal(6, c.PelarTopp.MaxSt.num)
        Assert.Equal(800.0!, c.PelarTopp.VEd.num)
        Dim objs = Ritning(c, enumGraphics.ePaintMain, 800, 600)
        ' Width 0.5 + 0.4 = 0.9, height 0.2 + 0.1 + 0.12 + 0.2 = 0.62.
        Dim s As Single = Math.Min(0.7! * 800 / 0.9!, 0.5! * 600 / 0.62!)
        Assert.Equal(400 - 0.25! * s, objs(1).xstartpaper, 2)
        Assert.Equal(90 - 0.03! * s, objs(1).zstartpaper, 2)
        Assert.True(Inne(objs(1), s, 0.07!, 0.01!))
        Assert.Equal(90 + 0.05! * s, objs(3).zstartpaper, 2)
        Assert.Equal(90 + 0.2! * s, objs(4).zstartpaper, 2)
        Assert.True(Inne(objs(4), s, 0, 0.019!))
        Assert.True(Inne(objs(0), s, 0.44!, 0.29!))
        Assert.False(Inne(objs(0), s, 0.4!, 0.5!))
        IO.File.Delete(path)
    End Sub
End Class
