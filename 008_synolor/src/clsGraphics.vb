' Turns the pile list and the construction settings into a list of clsDrawObject items for one of
' several diagrams: a pile layout with axes, a force-coloured diagram, a labelled pile plan, and a
' two-panel view of GetPalCentrum points and load eccentricities. Create clears the caller's list
' and picks a generator from Diagram, or for printing from the inherited pageNumber or from
' DiagramId. Each generator calls GetSkala to fit the construction extents into the window. The
' per-pile generators look each pile up in clsPalDataFile.List by key and build its outline with
' CreateGeom. Every object is then placed at a shared paper origin plus the pile's scaled model
' coordinates.
Imports cae.enumFarg
Imports cae.enumGraphics

Public Class clsGraphics
    Inherits clsGraphics_bas

    Private xstart As Single = 10
    Private zstart As Single

    ''' <summary>
    ''' Offset added to pale.Id for the second outline each pile gets in GenDiagram, so the two
    ''' objects for one pile carry ids 300 apart.
    ''' </summary>
    Private Const IdDiff As Short = 300

    ''' <summary>
    ''' Chooses which branch of Create runs; it is only written through Diagram.
    ''' </summary>
    Private m_diagram As enumGraphics
    ''' <summary>
    ''' Read only when m_diagram is ePrinterDiagram, to pick between the force diagram and the pile
    ''' plan.
    ''' </summary>
    Private m_diagramId As enumGraphics
    Private palPlanZTextAdjustment As Integer = 3 ' Addera detta tills text behöver bytas ut.
    ''' <summary>
    ''' Font size for the pile plan's coordinate and slope texts, and the basis for the gap between
    ''' those two lines.
    ''' </summary>
    Private palPlanTextSize As Integer = 6
    ''' <summary>
    ''' Font size for the pile plan's '#' number; half of it is subtracted to place the number
    ''' vertically.
    ''' </summary>
    Private palPlanPalNumberTextSize As Integer = 8

    ''' <summary>
    ''' Create draws by whatever value was last set here.
    ''' </summary>
    Public WriteOnly Property Diagram() As enumGraphics
        Set(ByVal Value As enumGraphics)
            m_diagram = Value
        End Set
    End Property

    Public WriteOnly Property DiagramId() As enumGraphics
        Set(ByVal Value As enumGraphics)
            m_diagramId = Value
            ' Choosing a printed diagram resets the inherited PageNumbers to a single page, page
            ' 1.
            PageNumbers = New List(Of Integer) From {1}
        End Set
    End Property

    ''' <summary>
    ''' Draws with no offset by forwarding to the overload with xstart and zstart set to 0.
    ''' </summary>
    Public Overrides Sub Create(xwindow As Integer, zwindow As Integer, DrawObjects As List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)
        Create(xwindow, zwindow, 0, 0, DrawObjects, clipboard)
    End Sub
    ''' <summary>
    ''' Rebuilds DrawObjects for the current Diagram; xstart and zstart reach the generators only in
    ''' the ePaintMain, ePalPlanDiagram and eDiagram branches.
    ''' </summary>
    Public Overloads Sub Create(xwindow As Integer, zwindow As Integer, xstart As Integer, zstart As Integer, DrawObjects As List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)
        ' When the inherited Valid check fails, DrawObjects is left as it was, so the caller keeps
        ' its previous drawing.
        If Not Valid(xwindow, zwindow) Then
            Return
        End If

        ' Because the list is cleared first, a page number or DiagramId that matches no case
        ' leaves the caller with an empty list.
        DrawObjects.Clear()
        Select Case m_diagram
            Case enumGraphics.ePaintMain
                PaintMain(xwindow, zwindow, xstart, zstart, DrawObjects)
            Case enumGraphics.ePalPlanDiagram
                GenPalPlanDiagram(xwindow, zwindow, xstart, zstart, DrawObjects)
            Case enumGraphics.eDiagram
                GenDiagram(xwindow, zwindow, xstart, zstart, DrawObjects)
            Case enumGraphics.ePalcentrumDiagram
                xstart = xwindow * 0.05
                zstart = zwindow * 0.45
                GenPalcentrumDiagram(xwindow, zwindow, DrawObjects)
            Case enumGraphics.ePrinter
                xstart = xwindow * 0.05
                zstart = zwindow * 0.85
                ' The inherited pageNumber picks one diagram per printed page: 1 the layout, 2 the
                ' pile plan, 3 the force diagram, 4 the GetPalCentrum diagram, all drawn with no
                ' offset.
                Select Case pageNumber
                    Case 1
                        PaintMain(xwindow, zwindow, DrawObjects)
                    Case 2
                        GenPalPlanDiagram(xwindow, zwindow, DrawObjects)
                    Case 3
                        GenDiagram(xwindow, zwindow, DrawObjects)
                    Case 4
                        GenPalcentrumDiagram(xwindow, zwindow, DrawObjects)
                End Select
            Case enumGraphics.ePrinterDiagram
                xstart = xwindow * 0.05
                zstart = zwindow * 0.85
                Select Case m_diagramId
                    Case enumGraphics.eDiagram
                        GenDiagram(xwindow, zwindow, DrawObjects)
                    Case enumGraphics.ePalPlanDiagram
                        GenPalPlanDiagram(xwindow, zwindow, DrawObjects)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Fits the construction extents into the window with one scale for both axes and returns it,
    ''' along with the paper position of the model origin; InitMattPlatta runs before xmin, xmax,
    ''' ymin and ymax are read.
    ''' </summary>
    Public Sub GetSkala(xwindow As Single, zwindow As Single, ByRef scalexy As Single, ByRef xorigopaper As Single, ByRef yorigopaper As Single)
        cyraDex.Construction.InitMattPlatta()

        ' Each axis gets 90 percent of the window divided by its extent plus one unit, which
        ' leaves a 5 percent margin on each side and half a unit of padding around the extents.
        Dim scalex As Single = 0.9 * xwindow / (cyraDex.Construction.xmax - cyraDex.Construction.xmin + 1)
        Dim scaley As Single = 0.9 * zwindow / (cyraDex.Construction.ymax - cyraDex.Construction.ymin + 1)
        ' The smaller scale wins so that both directions fit. Example: xwindow 1000 with x from -5
        ' to 15 gives 900/21 ≈ 42.9, and zwindow 500 with y from 0 to 10 gives 450/11 ≈ 40.9, so
        ' scalexy ≈ 40.9.
        If scalex > scaley Then
            scalexy = scaley
        Else
            scalexy = scalex
        End If
        ' A non-positive xmin or ymin lands half a unit inside the 5 percent margin. Continuing
        ' the example, xorigopaper = 50 + 5.5 × 40.9 ≈ 275 and yorigopaper = 25 + 0.5 × 40.9 ≈
        ' 45.5.
        xorigopaper = (0.05 * xwindow) + (Math.Abs(cyraDex.Construction.xmin) + 0.5) * scalexy
        yorigopaper = (0.05 * zwindow) + (Math.Abs(cyraDex.Construction.ymin) + 0.5) * scalexy

    End Sub

    ''' <summary>
    ''' Layout with no offset, used for printed page 1.
    ''' </summary>
    Private Sub PaintMain(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject))
        PaintMain(xwindow, zwindow, 0, 0, drawObjects)
    End Sub

    ''' <summary>
    ''' Draws the pile layout. Each pile gets an outline, an optional spacing circle and a running
    ''' number; after the piles come the X and Y axes, their letters and a frame around the extents.
    ''' xstart and zstart are added to each object's geometry start, not to the paper origin.
    ''' </summary>
    Private Sub PaintMain(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal xstart As Integer, ByVal zstart As Integer,
                          ByVal drawObjects As List(Of clsDrawObject))

        Dim yorigopaper As Single
        Dim xorigopaper As Single
        Dim ritobjekt As clsDrawObject
        Dim iAntalKoordinater As Short

        Dim gm(1, 6) As Single

        Dim scalexy As Single
        GetSkala(xwindow, zwindow, scalexy, xorigopaper, yorigopaper)

        Dim dx As Single, dy As Single
        Dim indx As Integer = 0

        ' indx counts only piles whose PalData was found, so the labels and colour bands follow
        ' draw order and skip piles without data.
        For Each pale As clsPale In clsPalFile.List

            ' Retrieving PalData to pale id from dictinoary.
            Dim palData As clsPalData
            Try
                ' Any exception from the lookup, such as a key with no entry, skips the pile
                ' entirely: it gets no outline, circle or number.
                palData = clsPalDataFile.List(pale.Key.num)
            Catch ex As Exception
                Continue For
            End Try

            ritobjekt = Nothing
            ritobjekt = New clsDrawObject

            ' CreateGeom writes the half-sizes into dx and dy and the point count into
            ' iAntalKoordinater; for a type other than R, C or G, dx and dy keep the previous
            ' pile's values.
            gm = CreateGeom(pale, palData, dx, dy, iAntalKoordinater)

            ritobjekt.xstartpaper = xorigopaper
            ritobjekt.zstartpaper = yorigopaper

            ' The pile position in model units times the scale, measured from the paper origin set
            ' above.
            ritobjekt.xstartgeom = xstart + pale.xcrd.num * scalexy
            ritobjekt.zstartgeom = zstart + pale.ycrd.num * scalexy

            ritobjekt.Geometri(pale.Id, scalexy, gm, iAntalKoordinater)

            ' Colour bands from MinKraftFarg are used only once MaxMinCalculated is set; before
            ' that every pile is drawn grey.
            If cyraDex.Construction.MaxMinCalculated Then
                SetDrawObjectColour(indx, ritobjekt)
            Else
                ritobjekt.FillColour = enumFarg.eGrey
            End If
            drawObjects.Add(ritobjekt)

            ' The VisaPalavstand flag adds a circle at the pile position, sized from PalAvstand at
            ' the same scale.
            If cyraDex.Construction.VisaPalavstand.Value Then
                ritobjekt = New clsDrawObject
                ritobjekt.xstartpaper = xorigopaper
                ritobjekt.zstartpaper = yorigopaper

                ritobjekt.xstartgeom = xstart + pale.xcrd.num * scalexy
                ritobjekt.zstartgeom = zstart + pale.ycrd.num * scalexy

                ritobjekt.Cirkel(scalexy, cyraDex.Construction.PalAvstand.num)
                drawObjects.Add(ritobjekt)
            End If
            ritobjekt = Nothing
            ritobjekt = New clsDrawObject
            ritobjekt.xstartpaper = xorigopaper
            ritobjekt.zstartpaper = yorigopaper
            ritobjekt.xstartgeom = xstart + pale.xcrd.num * scalexy
            ritobjekt.zstartgeom = zstart + pale.ycrd.num * scalexy
            ' The label is the 1-based draw-order number, not pale.Id, so a pile that follows a
            ' skipped one takes the skipped pile's number.
            ritobjekt.text = (indx + 1).ToString
            ritobjekt.TextSize = 8
            drawObjects.Add(ritobjekt)

            indx += 1
        Next

        ' dx and dy are reused here as a 1.5-unit axis overhang, overwriting the last pile's
        ' half-sizes.
        dx = 1.5
        dy = 1.5
        ritobjekt = Nothing
        ritobjekt = New clsDrawObject
        ritobjekt.xstartpaper = xorigopaper
        ritobjekt.zstartpaper = yorigopaper
        ' The X axis runs along y = 0 from xmin - 1.5 to xmax + 1.5. Its length is passed in model
        ' units and Xaxel receives the scale separately; x from -5 to 15 gives a start at -6.5 and
        ' a length of 23.
        ritobjekt.xstartgeom = xstart + (cyraDex.Construction.xmin - dx) * scalexy
        ritobjekt.zstartgeom = zstart
        ritobjekt.Xaxel(scalexy, cyraDex.Construction.xmax - cyraDex.Construction.xmin + 2 * dx)
        drawObjects.Add(ritobjekt)
        ritobjekt = Nothing
        ritobjekt = New clsDrawObject
        ritobjekt.xstartpaper = xorigopaper
        ritobjekt.zstartpaper = yorigopaper
        ritobjekt.xstartgeom = xstart
        ' The Y axis runs along x = 0, from ymin - 1.5 over the y extent plus 3 units.
        ritobjekt.zstartgeom = zstart + (cyraDex.Construction.ymin - dy) * scalexy
        ritobjekt.Yaxel(scalexy, cyraDex.Construction.ymax - cyraDex.Construction.ymin + 2 * dy)
        drawObjects.Add(ritobjekt)
        ritobjekt = Nothing
        ritobjekt = New clsDrawObject
        ritobjekt.xstartpaper = xorigopaper
        ritobjekt.zstartpaper = yorigopaper
        ' The letters sit just past the axis ends: Y at x = 0.3, y = ymax + 1.2, and X at x = xmax
        ' + 1.2, y = 0.
        ritobjekt.xstartgeom = xstart + 0.2 * dx * scalexy
        ritobjekt.zstartgeom = zstart + (cyraDex.Construction.ymax + 0.8 * dy) * scalexy
        ritobjekt.text = "Y"
        ritobjekt.TextSize = 14
        drawObjects.Add(ritobjekt)
        ritobjekt = Nothing
        ritobjekt = New clsDrawObject
        ritobjekt.xstartpaper = xorigopaper
        ritobjekt.zstartpaper = yorigopaper
        ritobjekt.xstartgeom = xstart + (cyraDex.Construction.xmax + 0.8 * dx) * scalexy
        ritobjekt.zstartgeom = zstart
        ritobjekt.text = "X"
        ritobjekt.TextSize = 14
        drawObjects.Add(ritobjekt)

        ritobjekt = Nothing
        ritobjekt = New clsDrawObject
        ritobjekt.xstartpaper = xorigopaper
        ritobjekt.zstartpaper = yorigopaper
        ritobjekt.xstartgeom = xstart + cyraDex.Construction.xmin * scalexy
        ritobjekt.zstartgeom = zstart + cyraDex.Construction.ymin * scalexy
        ' Unlike Xaxel and Yaxel, Ram takes a width and height already multiplied by scalexy; the
        ' frame spans exactly xmin to xmax and ymin to ymax.
        ritobjekt.Ram((cyraDex.Construction.xmax - cyraDex.Construction.xmin) * scalexy,
                        (cyraDex.Construction.ymax - cyraDex.Construction.ymin) * scalexy)
        drawObjects.Add(ritobjekt)

    End Sub

    ''' <summary>
    ''' Force diagram with no offset, used for printed page 3 and for the printed eDiagram.
    ''' </summary>
    Private Sub GenDiagram(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject))
        GenDiagram(xwindow, zwindow, 0, 0, drawObjects)
    End Sub
    ''' <summary>
    ''' Draws the force diagram. Each pile gets two outlines at the same spot, a cross when it is
    ''' flagged, and a running number; a frame widened by KantAvstand closes the drawing. Every
    ''' object also gets Pixelmm and the window width.
    ''' </summary>
    Private Sub GenDiagram(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal xstart As Integer, ByVal zstart As Integer,
                           ByVal drawObjects As List(Of clsDrawObject))

        Dim ritobjekt As clsDrawObject
        Dim yorigopaper As Single
        Dim xorigopaper As Single
        Dim iAntalKoordinater As Short

        Dim gm(1, 6) As Single
        ' dx and dy start at 0, so a first pile whose type is not R, C or G gets a zero-size
        ' outline.
        Dim dx As Single = 0
        Dim dy As Single = 0

        Dim scalexy As Single
        GetSkala(xwindow, zwindow, scalexy, xorigopaper, yorigopaper)

        Dim index As Integer = 0

        For Each pale As clsPale In clsPalFile.List

            ' Retrieving PalData to pale id from dictinoary.
            Dim palData As clsPalData
            Try
                ' Same lookup as in PaintMain: a pile without PalData is skipped and index is not
                ' advanced, so Dragen, the colour bands and the label all use draw order.
                palData = clsPalDataFile.List(pale.Key.num)
            Catch ex As Exception
                Continue For
            End Try

            gm = CreateGeom(pale, palData, dx, dy, iAntalKoordinater)

            ' ****************************************************
            ' Rita gemometri med namn enligt pale.id
            ' ****************************************************
            ritobjekt = Nothing
            ritobjekt = New clsDrawObject
            ritobjekt.PixelPerPappersmm = Pixelmm
            ritobjekt.xwindow = xwindow
            ritobjekt.xstartpaper = xorigopaper
            ritobjekt.zstartpaper = yorigopaper
            ritobjekt.xstartgeom = xstart + pale.xcrd.num * scalexy
            ritobjekt.zstartgeom = zstart + pale.ycrd.num * scalexy
            ' The first outline keeps pale.Id and is coloured from MaxKraftFarg(index).
            ritobjekt.Geometri(pale.Id, scalexy, gm, iAntalKoordinater)
            SetDrawObjectColour(index, ritobjekt, True)
            drawObjects.Add(ritobjekt)

            ' ****************************************************
            ' Rita gemometri med namn enligt pale.id + IdDiff
            ' ****************************************************
            ritobjekt = Nothing
            ritobjekt = New clsDrawObject
            ritobjekt.PixelPerPappersmm = Pixelmm
            ritobjekt.xwindow = xwindow
            ritobjekt.xstartpaper = xorigopaper
            ritobjekt.zstartpaper = yorigopaper
            ritobjekt.xstartgeom = xstart + pale.xcrd.num * scalexy
            ritobjekt.zstartgeom = zstart + pale.ycrd.num * scalexy
            ' The second outline reuses gm at the same position, but with the offset id and the
            ' MinKraftFarg(index) band, so both bands are drawn for each pile.
            ritobjekt.Geometri(pale.Id + IdDiff, scalexy, gm, iAntalKoordinater)
            SetDrawObjectColour(index, ritobjekt)
            drawObjects.Add(ritobjekt)

            ' ****************************************************
            ' Rita kryss
            ' ****************************************************
            If cyraDex.Construction.Dragen(index) Then
                ' Dragen is read by the same draw-order index as the colour bands.
                ritobjekt = Nothing
                ritobjekt = New clsDrawObject
                ritobjekt.PixelPerPappersmm = Pixelmm
                ritobjekt.xwindow = xwindow
                ritobjekt.xstartpaper = xorigopaper
                ritobjekt.zstartpaper = yorigopaper
                ritobjekt.xstartgeom = xstart + pale.xcrd.num * scalexy
                ritobjekt.zstartgeom = zstart + pale.ycrd.num * scalexy
                ritobjekt.Kryss()
                drawObjects.Add(ritobjekt)
            End If

            ' ****************************************************
            ' Rita number
            ' ****************************************************
            ritobjekt = Nothing
            ritobjekt = New clsDrawObject
            ritobjekt.PixelPerPappersmm = Pixelmm
            ritobjekt.xwindow = xwindow
            ritobjekt.xstartpaper = xorigopaper
            ritobjekt.zstartpaper = yorigopaper
            ritobjekt.xstartgeom = xstart + pale.xcrd.num * scalexy
            ritobjekt.zstartgeom = zstart + pale.ycrd.num * scalexy
            ritobjekt.text = (index + 1).ToString
            ritobjekt.TextSize = 8
            drawObjects.Add(ritobjekt)

            index += 1

        Next

        ritobjekt = Nothing
        ritobjekt = New clsDrawObject
        ritobjekt.PixelPerPappersmm = Pixelmm
        ritobjekt.xwindow = xwindow
        ritobjekt.xstartpaper = xorigopaper
        ritobjekt.zstartpaper = yorigopaper
        ' The frame grows by KantAvstand on every side; x from 0 to 10 with KantAvstand 0.5 gives
        ' a frame that starts at -0.5 and is 11 units wide, times scalexy.
        ritobjekt.xstartgeom = xstart + (cyraDex.Construction.xmin - cyraDex.Construction.KantAvstand.num) * scalexy
        ritobjekt.zstartgeom = zstart + (cyraDex.Construction.ymin - cyraDex.Construction.KantAvstand.num) * scalexy
        ritobjekt.Ram((cyraDex.Construction.xmax - cyraDex.Construction.xmin + 2 * cyraDex.Construction.KantAvstand.num) * scalexy,
                        (cyraDex.Construction.ymax - cyraDex.Construction.ymin + 2 * cyraDex.Construction.KantAvstand.num) * scalexy)
        drawObjects.Add(ritobjekt)

    End Sub

    ''' <summary>
    ''' Draws two side-by-side panels over the same construction extents. The left panel shows the
    ''' GetPalCentrum(3, ...) point and a point per load from the Z eccentricity; the right panel
    ''' shows the GetPalCentrum(1, ...) point and a point per load from the X eccentricity. Black
    ''' 0.4 markers mark the GetPalCentrum points and grey 0.2 markers mark the loads.
    ''' </summary>
    Private Sub GenPalcentrumDiagram(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject))
        Dim ritobjekt As clsDrawObject
        Dim gm(1, 6) As Single

        Dim yorigopaper As Single
        Dim xorigopaper As Single

        Dim scalexy As Single
        Dim ctl As New clsTrnKrd
        ' Scaling against half the window keeps each panel within its half; the right panel reuses
        ' the same scale and origin, shifted right by xwindow / 2.
        GetSkala(xwindow * 0.5, zwindow, scalexy, xorigopaper, yorigopaper)

        Dim dx As Single = 1.5
        Dim dy As Single = 1.5

        ritobjekt = Nothing
        ritobjekt = New clsDrawObject
        ritobjekt.xwindow = xwindow
        ritobjekt.xstartpaper = xorigopaper
        ritobjekt.zstartpaper = yorigopaper
        ' Left panel: the axes overhang the extents by 1.5 units and the frame by 1.0, so the axes
        ' reach half a unit past the frame.
        ritobjekt.xstartgeom = (cyraDex.Construction.xmin - dx) * scalexy
        ritobjekt.Xaxel(scalexy, cyraDex.Construction.xmax - cyraDex.Construction.xmin + 2 * dx)
        drawObjects.Add(ritobjekt)
        ritobjekt = Nothing
        ritobjekt = New clsDrawObject
        ritobjekt.xwindow = xwindow
        ritobjekt.xstartpaper = xorigopaper
        ritobjekt.zstartpaper = yorigopaper
        ritobjekt.zstartgeom = (cyraDex.Construction.ymin - dy) * scalexy
        ritobjekt.Yaxel(scalexy, cyraDex.Construction.ymax - cyraDex.Construction.ymin + 2 * dy)
        drawObjects.Add(ritobjekt)

        dx = 1.0
        dy = 1.0
        ritobjekt = Nothing
        ritobjekt = New clsDrawObject
        ritobjekt.xwindow = xwindow
        ritobjekt.xstartpaper = xorigopaper
        ritobjekt.zstartpaper = yorigopaper
        ritobjekt.xstartgeom = (cyraDex.Construction.xmin - dx) * scalexy
        ritobjekt.zstartgeom = (cyraDex.Construction.ymin - dy) * scalexy
        ritobjekt.Ram((cyraDex.Construction.xmax - cyraDex.Construction.xmin + 2 * dx) * scalexy,
                        (cyraDex.Construction.ymax - cyraDex.Construction.ymin + 2 * dy) * scalexy)
        drawObjects.Add(ritobjekt)

        dx = 0.5
        dy = 0.5

        Dim palcentrumx As Single, palcentrumz As Single, zero As Single

        ' The outputs come z first, then x; the two locals then become the black marker's
        ' position.
        Call basPALCEN.GetPalCentrum(3, palcentrumz, palcentrumx)
        ritobjekt = Nothing
        ritobjekt = New clsDrawObject
        ritobjekt.xwindow = xwindow
        ritobjekt.xstartpaper = xorigopaper
        ritobjekt.zstartpaper = yorigopaper
        ritobjekt.xstartgeom = palcentrumx * scalexy
        ritobjekt.zstartgeom = palcentrumz * scalexy
        ritobjekt.FillColour = enumFarg.eBlack
        ritobjekt.Jarn(scalexy, 0.4)
        drawObjects.Add(ritobjekt)

        For Each laster As clsLast In clsLasterFile.List
            ' Each load's grey marker is placed at what palcentrumx and palcentrumz hold after its
            ' GetExcetricitet("Z", ...) call; the black marker above has already been added.
            laster.GetExcetricitet("Z", palcentrumx, palcentrumz)
            ritobjekt = Nothing
            ritobjekt = New clsDrawObject
            ritobjekt.xwindow = xwindow
            ritobjekt.xstartpaper = xorigopaper
            ritobjekt.zstartpaper = yorigopaper
            ritobjekt.xstartgeom = palcentrumx * scalexy
            ritobjekt.zstartgeom = palcentrumz * scalexy
            ritobjekt.FillColour = enumFarg.eGrey
            ritobjekt.Jarn(scalexy, 0.2)
            drawObjects.Add(ritobjekt)
        Next

        dx = 0.5
        dy = 0.5
        ' For the right panel the first output goes into zero and is drawn as the vertical
        ' position, and the X eccentricity loop below reads the same two locals.
        Call basPALCEN.GetPalCentrum(1, zero, palcentrumx)
        ritobjekt = Nothing
        ritobjekt = New clsDrawObject
        ritobjekt.xwindow = xwindow
        ' Right-panel objects shift the paper origin by half the window width and leave the
        ' geometry offsets unchanged.
        ritobjekt.xstartpaper = xwindow * 0.5 + xorigopaper
        ritobjekt.zstartpaper = yorigopaper
        ritobjekt.xstartgeom = palcentrumx * scalexy
        ritobjekt.zstartgeom = zero * scalexy
        ritobjekt.FillColour = enumFarg.eBlack
        ritobjekt.Jarn(scalexy, 0.4)
        drawObjects.Add(ritobjekt)

        For Each laster As clsLast In clsLasterFile.List
            laster.GetExcetricitet("X", zero, palcentrumx)
            ritobjekt = Nothing
            ritobjekt = New clsDrawObject
            ritobjekt.xwindow = xwindow
            ritobjekt.xstartpaper = xwindow * 0.5 + xorigopaper
            ritobjekt.zstartpaper = yorigopaper
            ritobjekt.xstartgeom = palcentrumx * scalexy
            ritobjekt.zstartgeom = zero * scalexy
            ritobjekt.FillColour = enumFarg.eGrey
            ritobjekt.Jarn(scalexy, 0.2)
            drawObjects.Add(ritobjekt)
        Next

        ' The right panel gets only axes, with the same 1.5-unit overhang, and no frame.
        dx = 1.5
        dy = 1.5
        ritobjekt = Nothing
        ritobjekt = New clsDrawObject
        ritobjekt.xwindow = xwindow
        ritobjekt.xstartpaper = xwindow * 0.5 + xorigopaper
        ritobjekt.zstartpaper = yorigopaper
        ritobjekt.xstartgeom = (cyraDex.Construction.xmin - dx) * scalexy
        ritobjekt.Xaxel(scalexy, cyraDex.Construction.xmax - cyraDex.Construction.xmin + 2 * dx)
        drawObjects.Add(ritobjekt)
        ritobjekt = Nothing
        ritobjekt = New clsDrawObject
        ritobjekt.xwindow = xwindow
        ritobjekt.xstartpaper = xwindow * 0.5 + xorigopaper
        ritobjekt.zstartpaper = yorigopaper
        ritobjekt.zstartgeom = (cyraDex.Construction.ymin - dy) * scalexy
        ritobjekt.Yaxel(scalexy, cyraDex.Construction.ymax - cyraDex.Construction.ymin + 2 * dy)
        drawObjects.Add(ritobjekt)
    End Sub

    ''' <summary>
    ''' Pile plan with no offset, used for printed page 2 and for the printed ePalPlanDiagram.
    ''' </summary>
    Private Sub GenPalPlanDiagram(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject))
        GenPalPlanDiagram(xwindow, zwindow, 0, 0, drawObjects)
    End Sub

    ''' <param name="xstart">Start point of the diagram on x-axis.</param>
    ''' <param name="zstart">Start point of the diagram on z-axis.</param>
    Private Sub GenPalPlanDiagram(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal xstart As Integer, ByVal zstart As Integer, ByVal drawObjects As List(Of clsDrawObject))

        ' Draws the pile plan. Each pile gets a grey outline, an optional two-line text block with
        ' its coordinates and slope, and a '#' number; axes and a frame follow. Here xstart and
        ' zstart move the paper origin itself, and the text offsets are in paper units built from
        ' Pixelmm and the font sizes.
        Dim ritobjekt As clsDrawObject

        Dim yorigopaper As Single
        Dim xorigopaper As Single
        Dim scalexy As Single
        ' delta is the distance the axes overhang the extents, in model units.
        Dim delta As Single = 1.5
        Dim iAntalKoordinater As Short

        Dim gm(1, 6) As Single

        GetSkala(xwindow, zwindow, scalexy, xorigopaper, yorigopaper)
        xorigopaper += xstart
        yorigopaper += zstart

        Dim dx As Single, dy As Single
        ' This loop keeps no running index; the pile number comes from pale.Id.
        For Each pale As clsPale In clsPalFile.List

            ' Retrieving PalData to pale id from dictinoary.
            Dim palData As clsPalData
            Try
                palData = clsPalDataFile.List(pale.Key.num)
            Catch ex As Exception
                Continue For
            End Try

            gm = CreateGeom(pale, palData, dx, dy, iAntalKoordinater)

            ' *********************************************************************
            ' Rita pål geom första gången
            ' *********************************************************************
            ritobjekt = Nothing
            ritobjekt = New clsDrawObject
            ritobjekt.PixelPerPappersmm = Pixelmm
            ritobjekt.xwindow = xwindow
            ritobjekt.xstartpaper = xorigopaper
            ritobjekt.zstartpaper = yorigopaper
            ritobjekt.xstartgeom = pale.xcrd.num * scalexy
            ritobjekt.zstartgeom = pale.ycrd.num * scalexy
            ritobjekt.Geometri(pale.Id, scalexy, gm, iAntalKoordinater)
            ritobjekt.FillColour = enumFarg.eGrey
            drawObjects.Add(ritobjekt)

            ' maxY is the highest outline point above the pile centre, in paper units, and the
            ' text positions build on it. An unsloped R pile with BY 0.4 has dy 0.2, so at scalexy
            ' 40 maxY is 8.
            Dim maxY As Single = GetMaxYFromGeom(gm, iAntalKoordinater, scalexy)

            ' *********************************************************************
            ' Rita pål x och y kordinat
            ' *********************************************************************
            If cyraDex.Construction.omxykrd.Value Then
                ritobjekt = Nothing
                ritobjekt = New clsDrawObject
                ritobjekt.PixelPerPappersmm = Pixelmm
                ritobjekt.xwindow = xwindow
                ' The coordinate line starts 5 Pixelmm to the left and 1.5 Pixelmm past the
                ' outline's top point.
                ritobjekt.xstartpaper = xorigopaper - Pixelmm * 5
                ritobjekt.zstartpaper = yorigopaper + maxY + Pixelmm * 1.5
                ritobjekt.xstartgeom = pale.xcrd.num * scalexy
                ritobjekt.zstartgeom = pale.ycrd.num * scalexy
                ritobjekt.text = "x=" & pale.xcrd.txt & "/y=" & pale.ycrd.txt
                ritobjekt.TextSize = palPlanTextSize
                drawObjects.Add(ritobjekt)

                ritobjekt = Nothing
                ritobjekt = New clsDrawObject
                ritobjekt.PixelPerPappersmm = Pixelmm
                ritobjekt.xwindow = xwindow
                ritobjekt.xstartpaper = xorigopaper - Pixelmm * 5
                ' The slope line sits palPlanTextSize + 2 further on, which is 8 with the default
                ' size of 6.
                ritobjekt.zstartpaper = palPlanTextSize + 2 + yorigopaper + maxY + Pixelmm * 1.5
                ritobjekt.xstartgeom = pale.xcrd.num * scalexy
                ritobjekt.zstartgeom = pale.ycrd.num * scalexy
                ritobjekt.text = pale.Lutning.txt & ":1/" & pale.Alpha.txt
                ritobjekt.TextSize = palPlanTextSize
                drawObjects.Add(ritobjekt)
            End If

            ' *********************************************************************
            ' Rita pal nummer
            ' *********************************************************************
            ritobjekt = Nothing
            ritobjekt = New clsDrawObject
            ritobjekt.PixelPerPappersmm = Pixelmm
            ritobjekt.xwindow = xwindow
            ritobjekt.xstartpaper = xorigopaper - Pixelmm * 2
            ' The number sits at half of maxY minus half of palPlanPalNumberTextSize; with maxY 8
            ' that is 4 - 4 = 0, level with the pile centre.
            ritobjekt.zstartpaper = yorigopaper + maxY * 0.5 - palPlanPalNumberTextSize * 0.5
            ritobjekt.xstartgeom = pale.xcrd.num * scalexy
            ritobjekt.zstartgeom = pale.ycrd.num * scalexy
            ' pale.Id + 1 ties the number to the pile rather than to draw order, so piles skipped
            ' for missing data leave gaps.
            ritobjekt.text = "#" & (pale.Id + 1).ToString
            ritobjekt.TextSize = palPlanPalNumberTextSize
            drawObjects.Add(ritobjekt)
        Next

        ritobjekt = Nothing
        ritobjekt = New clsDrawObject
        ritobjekt.PixelPerPappersmm = Pixelmm
        ritobjekt.xwindow = xwindow
        ritobjekt.xstartpaper = xorigopaper
        ritobjekt.zstartpaper = yorigopaper
        ' The axes overhang the extents by delta but the frame below does not, so the axes reach
        ' 1.5 units past the frame on each side.
        ritobjekt.xstartgeom = (cyraDex.Construction.xmin - delta) * scalexy
        ritobjekt.Xaxel(scalexy, cyraDex.Construction.xmax - cyraDex.Construction.xmin + 2 * delta)
        drawObjects.Add(ritobjekt)

        ritobjekt = Nothing
        ritobjekt = New clsDrawObject
        ritobjekt.PixelPerPappersmm = Pixelmm
        ritobjekt.xwindow = xwindow
        ritobjekt.xstartpaper = xorigopaper
        ritobjekt.zstartpaper = yorigopaper
        ritobjekt.zstartgeom = (cyraDex.Construction.ymin - delta) * scalexy
        ritobjekt.Yaxel(scalexy, cyraDex.Construction.ymax - cyraDex.Construction.ymin + 2 * delta)
        drawObjects.Add(ritobjekt)

        ritobjekt = Nothing
        ritobjekt = New clsDrawObject
        ritobjekt.PixelPerPappersmm = Pixelmm
        ritobjekt.xwindow = xwindow
        ritobjekt.xstartpaper = xorigopaper
        ritobjekt.zstartpaper = yorigopaper
        ritobjekt.xstartgeom = cyraDex.Construction.xmin * scalexy
        ritobjekt.zstartgeom = cyraDex.Construction.ymin * scalexy
        ritobjekt.Ram((cyraDex.Construction.xmax - cyraDex.Construction.xmin) * scalexy,
                      (cyraDex.Construction.ymax - cyraDex.Construction.ymin) * scalexy)
        drawObjects.Add(ritobjekt)

    End Sub

    ''' <summary>
    ''' Returns the largest row-1 (y) value among the first iAntalKoordinater points, times the
    ''' scale; columns past that count are ignored.
    ''' </summary>
    Private Function GetMaxYFromGeom(ByVal geom As Single(,), ByVal iAntalKoordinater As Short, ByVal xyscalegeom As Single) As Single

        ' Starting at Single.MinValue lets any real point win, including an outline that lies
        ' entirely below zero.
        Dim max As Single = Single.MinValue
        For i As Integer = 0 To iAntalKoordinater - 1
            max = Math.Max(max, geom(1, i))
        Next i
        max *= xyscalegeom

        Return max

    End Function

    ''' <summary>
    ''' Builds a pile outline around its centre in a 2 × 7 array, with row 0 holding x and row 1
    ''' holding y; it returns the half-sizes through dx and dy and the number of points used through
    ''' iAntalKoordinater.
    ''' </summary>
    Private Function CreateGeom(ByVal row As clsPale, ByVal paldata As clsPalData, ByRef dx As Single, ByRef dy As Single, ByRef iAntalKoordinater As Integer) As Single(,)
        Dim ctl = New clsTrnKrd
        Dim gm(1, 6) As Single

        ' R uses half of BX and BY, C uses half of BX for both, and G uses a fixed 0.1; any other
        ' type leaves dx and dy as the caller passed them in. R with BX 0.6 and BY 0.4 gives dx
        ' 0.3 and dy 0.2.
        Dim geomTyp As String = paldata.Typ.Value
        If geomTyp = "R" Then
            dx = paldata.BX.num * 0.5
            dy = paldata.BY.num * 0.5
        ElseIf geomTyp = "C" Then
            dx = paldata.BX.num * 0.5
            dy = paldata.BX.num * 0.5
        ElseIf geomTyp = "G" Then
            dx = 0.1
            dy = 0.1
        End If

        ' A zero Lutning gives an axis-aligned four-corner rectangle with no transform, so Alpha
        ' has no effect.
        If row.Lutning.num = 0 Then
            gm(0, 0) = -dx : gm(1, 0) = -dy
            gm(0, 1) = -dx : gm(1, 1) = dy
            gm(0, 2) = dx : gm(1, 2) = dy
            gm(0, 3) = dx : gm(1, 3) = -dy
            iAntalKoordinater = 4
        Else
            ' A sloped pile gets seven points that reach out to 1.8 × dx on the +x side, 0.54 in
            ' the R example, and all seven are then transformed.
            gm(0, 0) = -dx : gm(1, 0) = -dy
            gm(0, 1) = -dx : gm(1, 1) = dy
            gm(0, 2) = dx * 1.8 : gm(1, 2) = dy
            gm(0, 3) = dx : gm(1, 3) = dy
            gm(0, 4) = dx : gm(1, 4) = -dy
            gm(0, 5) = dx * 1.8 : gm(1, 5) = -dy
            gm(0, 6) = dx * 1.8 : gm(1, 6) = -dy
            iAntalKoordinater = 7
            ' TrnMatGrad is primed once with the pile's Alpha before any point goes through
            ' fTrnKrdLG, so all seven points use the same transform.
            Call ctl.TrnMatGrad(row.Alpha.num)
            For i As Integer = 0 To iAntalKoordinater - 1
                Call ctl.fTrnKrdLG(gm(0, i), gm(1, i))
            Next i
        End If
        Return gm
    End Function

    ''' <summary>
    ''' MinKraftFarg(i), or MaxKraftFarg(i) when bMax is set, bands 2 to 10 map to e20 to e100. Any
    ''' other value, including 0, 1, negatives or anything above 10, falls to e10.
    ''' </summary>
    Private Sub SetDrawObjectColour(i As Integer, ByRef drawObject As clsDrawObject, Optional bMax As Boolean = False)
        ' Callers pass their running draw-order index, so i counts piles that had PalData, not
        ' pale.Id.
        Select Case If(bMax, cyraDex.Construction.MaxKraftFarg(i), cyraDex.Construction.MinKraftFarg(i))
            Case 10
                drawObject.FillColour = enumFarg.e100
            Case 9
                drawObject.FillColour = enumFarg.e90
            Case 8
                drawObject.FillColour = enumFarg.e80
            Case 7
                drawObject.FillColour = enumFarg.e70
            Case 6
                drawObject.FillColour = enumFarg.e60
            Case 5
                drawObject.FillColour = enumFarg.e50
            Case 4
                drawObject.FillColour = enumFarg.e40
            Case 3
                drawObject.FillColour = enumFarg.e30
            Case 2
                drawObject.FillColour = enumFarg.e20
            Case Else
                drawObject.FillColour = enumFarg.e10
        End Select

    End Sub

End Class
