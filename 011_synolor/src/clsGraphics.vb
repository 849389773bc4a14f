''' <summary>
''' Builds the list of draw objects for one cross-section sketch from the PelarTopp and
''' BetongMaterial data held in basCyraDex.cyraDex.Construction. Set the Diagram property before
''' calling Create. Create clears the caller's list and refills it through PaintMain, either for the
''' screen view or for page 1 of a printout. Other printer pages and diagram values with no matching
''' case leave the list untouched. PaintMain works in model units and fits one scale factor to the
''' window. It reuses a single point array P and counter np for every shape, then hands them to
''' clsDrawObject with a paper origin taken from the window size.
''' </summary>
Public Class clsGraphics
    Inherits clsGraphics_bas

    Dim xyscalegeom As Single
    Dim xstart As Single = 10
    Dim zstart As Single

    ''' <summary>
    ''' Chooses which case of Create runs; it can only be written, through Diagram.
    ''' </summary>
    Private m_diagram As enumGraphics
    Public WriteOnly Property Diagram() As enumGraphics
        Set(ByVal Value As enumGraphics)
            m_diagram = Value
        End Set
    End Property

    Public Overrides Sub Create(xwindow As Integer, zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)
        ' When Valid rejects the window size, the list passed in is left exactly as it was.
        If Valid(xwindow, zwindow) = False Then Exit Sub

        xstart = xwindow * 0.03

        Select Case m_diagram

            Case enumGraphics.ePaintMain
                ' The list is cleared inside each case, so a diagram value with no matching case
                ' keeps the previous drawing.
                drawObjects.Clear()
                xstart = xwindow * 0.05
                zstart = zwindow * 0.45

                PaintMain(xwindow, zwindow, drawObjects)

            Case enumGraphics.ePrinter
                ' pageNumber comes from the base class; only the first page carries this drawing.
                Select Case pageNumber
                    Case 1

                        drawObjects.Clear()
                        xstart = xwindow * 0.05
                        zstart = zwindow * 0.85

                        PaintMain(xwindow, zwindow, drawObjects)

                End Select

        End Select

    End Sub

    Sub PaintMain(xwindow As Integer, zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject))
        Dim figur As clsDrawObject
        Dim P(1, 10) As Single
        Dim np As Short
        Dim scal, x, z As Single, xmax As Single
        Dim h1 As Single, h2 As Single

        Dim b As Double
        Dim xcentrum As Single
        Dim bottomlinewidth As Single
        Dim barlinewidth As Single

        ' Type D gets an opening of width l between two legs of width a, so the base is l + 2a,
        ' which is 0.3 + 0.3 = 0.6 with the defaults; every other type is just the two legs, 2a.
        If basCyraDex.cyraDex.Construction.PelarTopp.typ.Value = "D" Then
            bottomlinewidth = basCyraDex.cyraDex.Construction.PelarTopp.l.num + 2 * basCyraDex.cyraDex.Construction.PelarTopp.a.num
        Else
            bottomlinewidth = 2 * basCyraDex.cyraDex.Construction.PelarTopp.a.num
        End If

        ' Heights are stacked from the base: top is d2 plus 0.1, middle adds aprim, and b adds
        ' another 0.2. The defaults (type D, d2 = 0.13, apr = 0.1) give top 0.23, middle 0.33 and
        ' b 0.53.
        Dim top As Single = basCyraDex.cyraDex.Construction.PelarTopp.d2.num + 0.1
        Dim middle As Single = top + basCyraDex.cyraDex.Construction.PelarTopp.aprim
        b = middle + 0.2

        'Scale for fitting to drawing
        scal = 0.7 * xwindow / bottomlinewidth
        ' xmax briefly holds the height-limited scale: the width may fill 70 % of the window and
        ' the height b 50 %, and the smaller factor wins. For a 600 by 400 window with the
        ' defaults, 0.7*600/0.6 = 700 against 0.5*400/0.53 ≈ 377, so scal ≈ 377.
        xmax = 0.5 * zwindow / b
        If scal > xmax Then scal = xmax

        ' Paper base line shared by every shape, at 15 % of the window height; the horizontal
        ' origin is always the window centre.
        z = 0.15 * zwindow

        'Längden av elementet
        If basCyraDex.cyraDex.Construction.PelarTopp.typ.Value = "U" Then
            ' From here on xmax is the half-width of the upper part: the full half base for U,
            ' otherwise narrowed by a - aprim, so 0.3 - 0.05 = 0.25 with the defaults. For type O
            ' aprim equals a, so no narrowing occurs.
            xmax = bottomlinewidth / 2
        Else
            xmax = bottomlinewidth / 2 - (basCyraDex.cyraDex.Construction.PelarTopp.a.num - basCyraDex.cyraDex.Construction.PelarTopp.aprim)
        End If
        '-------------------------------------------------------------
        'DrawObject One - Geometri
        '-------------------------------------------------------------
        np = 0.0

        ' The outline starts at the origin and runs down the left side: base corner, up to top,
        ' across to -xmax at middle, then up to b. The right side mirrors it, giving nine points,
        ' which fits the 11 slots of P.
        P(0, np) = 0.0
        P(1, np) = 0.0
        np = np + 1

        P(0, np) = -bottomlinewidth / 2
        P(1, np) = 0.0
        np = np + 1

        P(0, np) = -bottomlinewidth / 2
        P(1, np) = top
        np = np + 1

        P(0, np) = -xmax
        P(1, np) = middle
        np = np + 1

        P(0, np) = -xmax
        P(1, np) = b

        ''Beräkning är symmetrisk
        If basCyraDex.cyraDex.Construction.PelarTopp.typ.Value <> "U" Then
            xmax = bottomlinewidth / 2 - (basCyraDex.cyraDex.Construction.PelarTopp.a.num - basCyraDex.cyraDex.Construction.PelarTopp.aprim)
        End If
        ' np is advanced only here, after the xmax line, which closes the fifth point before the
        ' right-hand half starts.
        np = np + 1

        P(0, np) = xmax
        P(1, np) = b
        np = np + 1

        P(0, np) = xmax
        P(1, np) = middle
        np = np + 1

        P(0, np) = bottomlinewidth / 2
        P(1, np) = top
        np = np + 1

        P(0, np) = bottomlinewidth / 2
        P(1, np) = 0.0
        np = np + 1

        'transformerar till mm
        figur = New clsDrawObject
        figur.xstartpaper = 0.5 * xwindow
        figur.zstartpaper = z
        ' np is passed as the number of points filled for this shape, and scal converts the model
        ' units to paper.
        figur.Geometri((1), scal, P, np, False)
        figur.FillColour = enumFarg.eGrey
        drawObjects.Add(figur)
        '-------------------------------------------------------------
        'DrawObject Two - Plattan överst
        '-------------------------------------------------------------
        h2 = basCyraDex.cyraDex.Construction.PelarTopp.a1.num
        ' The plate is a rectangle a1 wide and h1 high around a bottom-centre origin; the defaults
        ' give 0.1 by 0.02.
        h1 = basCyraDex.cyraDex.Construction.PelarTopp.h1.num

        np = 0

        P(0, np) = 0
        P(1, np) = 0
        np = np + 1

        P(0, np) = -h2 / 2
        P(1, np) = 0
        np = np + 1

        P(0, np) = -h2 / 2
        P(1, np) = h1
        np = np + 1

        P(0, np) = h2 / 2
        P(1, np) = h1
        np = np + 1

        P(0, np) = h2 / 2
        P(1, np) = 0
        np = np + 1

        figur = New clsDrawObject
        ' The plate is centred bottomlinewidth/2 - a left of the window centre (0.15 with the
        ' defaults), and its origin is z less the scaled plate height.
        figur.xstartpaper = 0.5 * xwindow - (bottomlinewidth / 2 - basCyraDex.cyraDex.Construction.PelarTopp.a.num) * scal
        figur.zstartpaper = z - (h1 * scal)
        figur.Geometri((1), scal, P, np, False)
        figur.FillColour = enumFarg.eBlack
        drawObjects.Add(figur)

        If basCyraDex.cyraDex.Construction.PelarTopp.typ.Value = "D" Then
            'DrawObject Tre - Plattan överst U-Pelare
            figur = New clsDrawObject
            ' Type D has a second leg, so the same plate points are placed at the mirrored offset
            ' on the right.
            figur.xstartpaper = 0.5 * xwindow + (bottomlinewidth / 2 - basCyraDex.cyraDex.Construction.PelarTopp.a.num) * scal
            figur.zstartpaper = z - (h1 * scal)
            figur.Geometri((1), scal, P, np, False)
            figur.FillColour = enumFarg.eBlack
            drawObjects.Add(figur)
        End If
        '-------------------------------------------------------------
        'DrawObject Four - Armeringen B500B Insert
        '-------------------------------------------------------------
        np = 0

        P(0, np) = 0.0
        P(1, np) = 0.0
        np = np + 1

        ' This strip is inset 0.02 from both outer edges, and its height is the bar diameter of
        ' ArmeringOk.
        P(0, np) = -bottomlinewidth / 2 + 0.02
        P(1, np) = 0.0
        np = np + 1

        P(0, np) = -bottomlinewidth / 2 + 0.02
        P(1, np) = basCyraDex.cyraDex.Construction.BetongMaterial.ArmeringOk.diam.num
        np = np + 1

        P(0, np) = bottomlinewidth / 2 - 0.02
        P(1, np) = basCyraDex.cyraDex.Construction.BetongMaterial.ArmeringOk.diam.num
        np = np + 1

        P(0, np) = bottomlinewidth / 2 - 0.02
        P(1, np) = 0.0
        np = np + 1

        figur = New clsDrawObject
        figur.xstartpaper = 0.5 * xwindow
        ' The same strip is drawn twice, once offset CmOk*scal from z and once offset d2*scal.
        figur.zstartpaper = z + basCyraDex.cyraDex.Construction.BetongMaterial.CmOk.num * scal
        figur.Geometri((1), scal, P, np, False)
        figur.FillColour = enumFarg.eBlack
        drawObjects.Add(figur)
        figur = New clsDrawObject
        figur.xstartpaper = 0.5 * xwindow
        figur.zstartpaper = z + basCyraDex.cyraDex.Construction.PelarTopp.d2.num * scal
        figur.Geometri((1), scal, P, np, False)
        figur.FillColour = enumFarg.eBlack
        drawObjects.Add(figur)

        'Vy A-A
        '-------------------------------------------------------------
        'Mattlinje for pelaren
        '-------------------------------------------------------------

        Dim lines As Short = 0

        ' For type D, bottomlinewidth/2 - a equals l/2, so these two vertical lines from 0 to b
        ' mark the edges of the opening, 0.15 either side of centre with the defaults.
        If basCyraDex.cyraDex.Construction.PelarTopp.typ.Value = "D" Then
            'Den övre
            xcentrum = bottomlinewidth / 2 - basCyraDex.cyraDex.Construction.PelarTopp.a.num
            '-------------------------------------------------------------
            'DrawObject Five - MattLinjeU
            '-------------------------------------------------------------
            np = 0

            P(0, np) = 0.0
            P(1, np) = 0.0
            np = np + 1

            P(0, np) = 0.0
            P(1, np) = b
            np = np + 1

            figur = New clsDrawObject
            figur.xstartpaper = 0.5 * xwindow - xcentrum * scal
            figur.zstartpaper = z
            figur.Geometri((1), scal, P, np, False)
            figur.FillColour = enumFarg.eBlack
            drawObjects.Add(figur)

            '-------------------------------------------------------------
            'DrawObject Six - MattLinje
            '-------------------------------------------------------------
            figur = New clsDrawObject
            figur.xstartpaper = 0.5 * xwindow + xcentrum * scal
            figur.zstartpaper = z
            figur.Geometri((1), scal, P, np, False)
            figur.FillColour = enumFarg.eBlack
            drawObjects.Add(figur)

            'DrawObject Six - MattLinjexy
            xcentrum = xcentrum * 2
            ' lines counts the horizontal dimension rows and is passed to each MattLinjexy call,
            ' so each new dimension gets the next row; type D with the defaults ends with three
            ' rows.
            lines = lines + 1
            figur = New clsDrawObject
            ' Only the dimension objects receive PixelPerPappersmm, taken from the base class's
            ' Pixelmm; the outline shapes never set it.
            figur.PixelPerPappersmm = Pixelmm
            ' After doubling, xcentrum is the full width l, and the dimension starts at the left
            ' line so it spans the opening.
            figur.xstartpaper = 0.5 * xwindow - xcentrum / 2 * scal
            figur.zstartpaper = z + b * scal
            ' The parentheses pass a copy of scal, so the call cannot change the scale used by
            ' later shapes.
            figur.MattLinjexy((scal), xcentrum, 0, lines, False)
            figur.FillColour = enumFarg.eBlack
            drawObjects.Add(figur)
        End If

        'Den nedre
        If basCyraDex.cyraDex.Construction.PelarTopp.typ.Value <> "U" And basCyraDex.cyraDex.Construction.PelarTopp.a.num - basCyraDex.cyraDex.Construction.PelarTopp.aprim > 0 Then
            ' The upper-part width is dimensioned only for a type other than U with a - aprim > 0,
            ' so type O never qualifies. The width is bottomlinewidth - 2(a - aprim), which equals
            ' 2*xmax: 0.6 - 0.1 = 0.5 with the defaults.
            lines = lines + 1
            xcentrum = bottomlinewidth - 2 * (basCyraDex.cyraDex.Construction.PelarTopp.a.num - basCyraDex.cyraDex.Construction.PelarTopp.aprim)

            figur = New clsDrawObject
            figur.PixelPerPappersmm = Pixelmm
            figur.xstartpaper = 0.5 * xwindow - xcentrum / 2 * scal
            figur.zstartpaper = z + b * scal
            figur.MattLinjexy((scal), xcentrum, 0, lines, False)
            figur.FillColour = enumFarg.eBlack
            drawObjects.Add(figur)
        End If

        ' The overall base width always takes the next row, so for type U it is the only
        ' horizontal dimension, on row 1.
        lines = lines + 1

        figur = New clsDrawObject
        figur.PixelPerPappersmm = Pixelmm
        figur.xstartpaper = 0.5 * xwindow - bottomlinewidth / 2 * scal
        figur.zstartpaper = z + b * scal
        figur.MattLinjexy((scal), bottomlinewidth, 0, lines, False)
        figur.FillColour = enumFarg.eBlack
        drawObjects.Add(figur)

        'Huvudlinje
        '-------------------------------------------------------------
        'DrawObject Six - MattLinjeH
        '-------------------------------------------------------------
        figur = New clsDrawObject
        figur.PixelPerPappersmm = Pixelmm
        figur.xstartpaper = 0.5 * xwindow
        figur.zstartpaper = z
        ' The height b is dimensioned from the base line at the centre with zero width; lines is
        ' not advanced here, so it shares the last row number.
        figur.MattLinjexy((scal), 0, b, lines, False)
        figur.FillColour = enumFarg.eBlack
        drawObjects.Add(figur)

    End Sub

End Class
