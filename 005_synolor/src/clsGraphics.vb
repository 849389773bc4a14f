''' <summary>
''' Builds the draw-object list for the slab picture: the outline over all three lengths, the main
''' span, supports, dimension lines and one symbol per load. Set Diagram first, because Create picks
''' the layout from it. Create clears the list and calls PaintMain for the screen, or for printer
''' page 1. PaintMain reads sizes and boundary conditions from cyraDex.Construction.Skiva and loads
''' from clsForceFile_bas.List. It scales geometry and loads separately so both fit the window.
''' </summary>
Public Class clsGraphics
    Inherits clsGraphics_bas
    Dim xyscalegeom As Single
    Dim xstart As Single = 10
    Dim zstart As Single
    Dim m_diagram As enumGraphics


    ''' <summary>
    ''' Selects which branch Create takes, so it must be set before Create is called.
    ''' </summary>
    WriteOnly Property Diagram() As enumGraphics
        Set(value As enumGraphics)
            m_diagram = value
        End Set
    End Property
    ''' <summary>
    ''' Does nothing when Valid rejects the window size. Diagram values other than these two, and
    ''' printer pages after the first, leave drawObjects as they were.
    ''' </summary>
    Public Overrides Sub Create(xwindow As Integer, zwindow As Integer, drawObjects As List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)

        If Not Valid(xwindow, zwindow) Then
            Exit Sub
        End If

        xstart = xwindow * 0.03

        Select Case m_diagram
            Case enumGraphics.ePaintMain
                drawObjects.Clear()

                xstart = xwindow * 0.05
                zstart = zwindow * 0.45
                PaintMain(xwindow, zwindow, drawObjects)

            Case enumGraphics.ePrinter
                ' Only page 1 gets the slab picture, and it is placed lower on the page (85% of
                ' the height) than on screen.
                Select Case pageNumber
                    Case 1
                        drawObjects.Clear()

                        xstart = xwindow * 0.05
                        zstart = zwindow * 0.85
                        PaintMain(xwindow, zwindow, drawObjects)

                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Appends objects in a fixed order: full outline, main span, supports, dimension lines, then
    ''' loads. Every object shares one paper origin (5% of width, 30% of height) and is offset from
    ''' it by xstartgeom and zstartgeom in scaled units.
    ''' </summary>
    Sub PaintMain(ByVal xwindow As Integer,
                   ByVal zwindow As Integer,
                   ByVal drawObjects As List(Of clsDrawObject))

        Dim i As Integer
        Dim xyscx As Single
        Dim xyscz As Single
        Dim geometri(1, 4) As Single
        Dim ObjectData As clsDrawObject
        Dim Ystart As Single
        Dim startPosXpaperPaint As Single
        Dim xyscalegeom As Single

        ' The geometry scale is the smaller of 90% of the width over the total length and 50% of
        ' the height over hskiva. With 8 + 5 + 6 = 19 and height 4 in a 950 x 400 window, 45 beats
        ' 50, so the picture fills the width.
        xyscx = (0.9 * xwindow) / (cyraDex.Construction.Skiva.lengd.num + cyraDex.Construction.Skiva.LengdV.num + cyraDex.Construction.Skiva.LengdH.num)
        xyscz = (0.5 * zwindow) / cyraDex.Construction.Skiva.hskiva.num

        If xyscx > xyscz Then
            xyscalegeom = xyscz
        Else
            xyscalegeom = xyscx
        End If

        Ystart = 0.3 * zwindow
        startPosXpaperPaint = 0.05 * xwindow


        '=== Bjälklag ========================================================
        geometri(0, 0) = 0
        ' Row 0 holds x and row 1 holds z for the four corners, and this outline spans LengdV +
        ' lengd + LengdH.
        geometri(1, 0) = 0
        geometri(0, 1) = 0
        geometri(1, 1) = cyraDex.Construction.Skiva.hskiva.num
        geometri(0, 2) = cyraDex.Construction.Skiva.lengd.num + cyraDex.Construction.Skiva.LengdV.num + cyraDex.Construction.Skiva.LengdH.num
        geometri(1, 2) = cyraDex.Construction.Skiva.hskiva.num
        geometri(0, 3) = cyraDex.Construction.Skiva.lengd.num + cyraDex.Construction.Skiva.LengdV.num + cyraDex.Construction.Skiva.LengdH.num
        geometri(1, 3) = 0


        ObjectData = Nothing
        ObjectData = New clsDrawObject
        ObjectData.xstartpaper = startPosXpaperPaint
        ObjectData.zstartpaper = Ystart
        ObjectData.FillColour = enumFarg.eWhite
        ObjectData.Geometri(1, xyscalegeom, geometri, 4, False)
        drawObjects.Add(ObjectData)


        '=== Bjälklag ========================================================
        geometri(0, 0) = 0
        ' The array is reused, but all eight entries are rewritten, so nothing carries over from
        ' the outline. This rectangle covers only the main span and is moved right by LengdV.
        geometri(1, 0) = 0
        geometri(0, 1) = 0
        geometri(1, 1) = cyraDex.Construction.Skiva.hskiva.num
        geometri(0, 2) = cyraDex.Construction.Skiva.lengd.num
        geometri(1, 2) = cyraDex.Construction.Skiva.hskiva.num
        geometri(0, 3) = cyraDex.Construction.Skiva.lengd.num
        geometri(1, 3) = 0


        ObjectData = Nothing
        ObjectData = New clsDrawObject
        ObjectData.xstartpaper = startPosXpaperPaint
        ObjectData.zstartpaper = Ystart
        ObjectData.xstartgeom = cyraDex.Construction.Skiva.LengdV.num * xyscalegeom
        ObjectData.Geometri(1, xyscalegeom, geometri, 4, False)

        drawObjects.Add(ObjectData)

        ' There is always one support at each end of the main span. An outer end gets a support
        ' only when that side is continuous (list index 0). All supports sit at z = hskiva, the
        ' edge shared with the outline's second and third corners.
        If cyraDex.Construction.Skiva.RandvillkorVanster() = enumSkivaRandVillkor.eKontinuerlig Then
            ObjectData = Nothing
            ObjectData = New clsDrawObject
            ObjectData.xstartpaper = startPosXpaperPaint
            ObjectData.zstartpaper = Ystart
            ObjectData.zstartgeom = cyraDex.Construction.Skiva.hskiva.num * xyscalegeom
            ObjectData.Upplag(i, "S")

            drawObjects.Add(ObjectData)

        End If
        ObjectData = Nothing
        ObjectData = New clsDrawObject
        ObjectData.xstartpaper = startPosXpaperPaint
        ObjectData.zstartpaper = Ystart
        ObjectData.xstartgeom = cyraDex.Construction.Skiva.LengdV.num * xyscalegeom
        ObjectData.zstartgeom = cyraDex.Construction.Skiva.hskiva.num * xyscalegeom
        ObjectData.Upplag(i, "S")

        drawObjects.Add(ObjectData)

        ObjectData = Nothing
        ObjectData = New clsDrawObject
        ObjectData.xstartpaper = startPosXpaperPaint
        ObjectData.zstartpaper = Ystart
        ObjectData.xstartgeom = (cyraDex.Construction.Skiva.LengdV.num + cyraDex.Construction.Skiva.lengd.num) * xyscalegeom
        ObjectData.zstartgeom = cyraDex.Construction.Skiva.hskiva.num * xyscalegeom
        ObjectData.Upplag(i, "S")

        drawObjects.Add(ObjectData)


        If cyraDex.Construction.Skiva.RandvillkorHoger() = enumSkivaRandVillkor.eKontinuerlig Then
            ObjectData = Nothing
            ObjectData = New clsDrawObject
            ObjectData.xstartpaper = startPosXpaperPaint
            ObjectData.zstartpaper = Ystart
            ObjectData.xstartgeom = (cyraDex.Construction.Skiva.lengd.num + cyraDex.Construction.Skiva.LengdV.num + cyraDex.Construction.Skiva.LengdH.num) * xyscalegeom
            ObjectData.zstartgeom = cyraDex.Construction.Skiva.hskiva.num * xyscalegeom
            ObjectData.Upplag(i, "S")

            drawObjects.Add(ObjectData)

        End If


        '=== matt linje =================================================

        If cyraDex.Construction.Skiva.RandvillkorVanster() <> enumSkivaRandVillkor.eFriAnde Then
            ' The left and right extensions get dimension lines only when that side is not a free
            ' end. CheckIndata already sets those lengths to 0 for a free end. PixelPerPappersmm
            ' treats the window width as 300 paper millimetres.
            ObjectData = Nothing
            ObjectData = New clsDrawObject
            ObjectData.xstartpaper = startPosXpaperPaint
            ObjectData.zstartpaper = Ystart
            ObjectData.PixelPerPappersmm = xwindow / 300
            ObjectData.zstartgeom = cyraDex.Construction.Skiva.hskiva.num * xyscalegeom
            ObjectData.MattLinjexy(xyscalegeom, cyraDex.Construction.Skiva.LengdV.num, 0, 1, False)
            drawObjects.Add(ObjectData)
        End If

        ObjectData = Nothing
        ObjectData = New clsDrawObject
        ObjectData.xstartpaper = startPosXpaperPaint
        ObjectData.zstartpaper = Ystart
        ObjectData.PixelPerPappersmm = xwindow / 300
        ObjectData.xstartgeom = cyraDex.Construction.Skiva.LengdV.num * xyscalegeom
        ObjectData.zstartgeom = cyraDex.Construction.Skiva.hskiva.num * xyscalegeom
        ObjectData.MattLinjexy(xyscalegeom, cyraDex.Construction.Skiva.lengd.num, 0, 1, False)
        drawObjects.Add(ObjectData)


        If cyraDex.Construction.Skiva.RandvillkorHoger() <> enumSkivaRandVillkor.eFriAnde Then
            ObjectData = Nothing
            ObjectData = New clsDrawObject
            ObjectData.xstartpaper = startPosXpaperPaint
            ObjectData.zstartpaper = Ystart
            ObjectData.PixelPerPappersmm = xwindow / 300
            ObjectData.xstartgeom = (cyraDex.Construction.Skiva.LengdV.num + cyraDex.Construction.Skiva.lengd.num) * xyscalegeom
            ObjectData.zstartgeom = cyraDex.Construction.Skiva.hskiva.num * xyscalegeom
            ObjectData.MattLinjexy(xyscalegeom, cyraDex.Construction.Skiva.LengdH.num, 0, 1, False)
            drawObjects.Add(ObjectData)
        End If

        ' last
        Dim MaxForce As Single = 0
        ' MaxForce and ymax first hold the summed load sizes of the two groups: placement "O", and
        ' all others. Later they are reused as running z positions.
        Dim ymax As Single = 0
        Dim xyscaleforce As Single

        Dim textY As Single = 0.02 * zwindow
        Dim i2 As Integer
        Dim Force As clsForce
        For Each Force In clsForceFile_bas.List
            If Force.Placering.Value = "O" Then
                MaxForce = MaxForce + Force.MaxAvVansterOchHoger
            Else
                ymax = ymax + Force.MaxAvVansterOchHoger
            End If
        Next
        ' Each group's stack may take 20% of the height, and 9999 stands for an empty group so it
        ' never wins the minimum. For example, "O" loads of 10 and 5 in a 400-high window give
        ' 80/15 ≈ 5.33. An empty list falls to the cap of 10.
        xyscx = 9999
        xyscz = 9999
        If MaxForce > 0 Then
            xyscx = 0.2 * zwindow / MaxForce
        End If
        If ymax > 0 Then
            xyscz = 0.2 * zwindow / ymax
        End If
        If xyscx > xyscz Then
            xyscaleforce = xyscz
        Else
            xyscaleforce = xyscx
        End If
        If xyscaleforce > 10 Then xyscaleforce = 10

        ' "O" loads stack from Ystart, and the others from the opposite slab edge at Ystart +
        ' hskiva scaled.
        MaxForce = Ystart
        ymax = Ystart + cyraDex.Construction.Skiva.hskiva.num * xyscalegeom

        i2 = 0
        For Each Force In clsForceFile_bas.List
            ObjectData = Nothing
            ObjectData = New clsDrawObject
            ObjectData.xstartpaper = startPosXpaperPaint

            ' Each load is placed at its group's current z, which then drops by its scaled size
            ' plus textY (2% of height). For example, with Ystart 120, size 10, scale 5.33 and
            ' textY 8, the next load starts at about 58.7.
            If Force.Placering.Value = "O" Then

                ObjectData.zstartpaper = MaxForce
                MaxForce = MaxForce + (-Force.MaxAvVansterOchHoger * xyscaleforce) - textY

            Else
                ObjectData.zstartpaper = ymax
                ymax = ymax + (-Force.MaxAvVansterOchHoger * xyscaleforce) - textY
            End If

            ObjectData.xstartgeom = cyraDex.Construction.Skiva.LengdV.num * xyscalegeom

            ' Uniform loads are drawn over the whole main span, while other types use their own
            ' Utbredning from Start.
            If Force.Typ = clsForce.enumForceType.Jamtutbredd Then
                ObjectData.last(CShort(i2), xyscalegeom, xyscaleforce,
                                          Force, Force.Start.num, cyraDex.Construction.Skiva.lengd.num)
            Else
                ObjectData.last(CShort(i2), xyscalegeom, xyscaleforce,
                                          Force, Force.Start.num, Force.Utbredning.num)
            End If


            drawObjects.Add(ObjectData)
            i2 = i2 + 1
        Next
    End Sub

End Class
