''' <summary>
''' Builds the list of clsDrawObject shapes for a cross-section picture. Create picks a layout from
''' Diagram, and when printing from the page number or DiagramId, then hands the caller's list to
''' one of two private painters. PaintMain draws the section outline, any opening, the bars,
''' dimension lines and labelled axes centred in the window. GenTvarsnittDiagram draws the section
''' on the left and, on the right, the polyline from GetTranGeom with the part below its level ayc
''' shaded. Both painters read geometry from cyraDex.Construction and only append to the list, so
''' Create clears it before each call.
''' </summary>
Public Class clsGraphics
    Inherits clsGraphics_bas
    Private xstart As Single = 10
    Private zstart As Single
    Private m_diagram As enumGraphics
    Private m_diagramId As enumGraphics
    Public Overloads WriteOnly Property Diagram() As enumGraphics
        Set(ByVal value As enumGraphics)
            m_diagram = value
        End Set
    End Property
    Public WriteOnly Property DiagramId() As enumGraphics
        Set(ByVal value As enumGraphics)
            m_diagramId = value
            ' Choosing a diagram id resets printing to the single page 1.
            PageNumbers = New List(Of Integer) From {1}
        End Set
    End Property
    Public Overloads Overrides Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)
        ' When Valid rejects the window size nothing is drawn and the list is left as it was.
        If Valid(xwindow, zwindow) Then
            xstart = CSng(xwindow * 0.03)
            Select Case m_diagram
                Case enumGraphics.ePaintMain
                    drawObjects.Clear() 'Init för den gamla metoden. 
                    xstart = CSng(xwindow * 0.05)
                    zstart = CSng(zwindow * 0.45)
                    PaintMain(xwindow, zwindow, drawObjects)
                Case enumGraphics.eSection
                    drawObjects.Clear() 'Init för den gamla metoden. 
                    xstart = CSng(xwindow * 0.05)
                    zstart = CSng(zwindow * 0.45)
                    PaintMain(xwindow, zwindow, drawObjects)
                Case enumGraphics.eTvarsnittDiagram
                    drawObjects.Clear() 'Init för den gamla metoden. 
                    xstart = CSng(xwindow * 0.05)
                    zstart = CSng(zwindow * 0.45)
                    GenTvarsnittDiagram(xwindow, zwindow, drawObjects)
                Case enumGraphics.ePrinter
                    ' Page 1 is the main section view and page 2 the diagram view; any other page
                    ' number clears nothing and draws nothing.
                    Select Case pageNumber
                        Case 1
                            drawObjects.Clear() 'Init för den gamla metoden. 
                            xstart = CSng(xwindow * 0.05)
                            zstart = CSng(zwindow * 0.85)
                            PaintMain(xwindow, zwindow, drawObjects)
                        Case 2
                            drawObjects.Clear() 'Init för den gamla metoden. 
                            xstart = CSng(xwindow * 0.05)
                            zstart = CSng(zwindow * 0.85)
                            GenTvarsnittDiagram(xwindow, zwindow, drawObjects)
                    End Select
                Case enumGraphics.ePrinterDiagram
                    ' Only eTvarsnittDiagram is handled here; other ids leave the list unchanged.
                    Select Case m_diagramId
                        Case enumGraphics.eTvarsnittDiagram
                            drawObjects.Clear() 'Init för den gamla metoden. 
                            xstart = CSng(xwindow * 0.05)
                            zstart = CSng(zwindow * 0.45)
                            GenTvarsnittDiagram(xwindow, zwindow, drawObjects)
                    End Select
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Draws the cross section centred in the window, with each part (outline, opening, dimension
    ''' lines, bars, axes and their labels) as its own draw object appended to drawObjects.
    ''' </summary>
    Private Sub PaintMain(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject))
        'Tre tvärsnitt, tvärsnittet,Tvärsnitt med minst en bottenarmering, och där arbetsskiktets värden. 
        Dim drawObject As clsDrawObject

        Dim nxyab As Short
        Dim zmax As Single
        Dim xyab(,) As Single
        Dim pixelmm As Single

        Dim xw As Single
        Dim zw As Single

        Dim xa(1000) As Single
        Dim za(1000) As Single

        ' genxykord returns the number of outline points in nxyab and the largest section
        ' dimension in zmax, and xykord then reads the points one by one into the two-row array
        ' (row 0 horizontal, row 1 vertical).
        cyraDex.Construction.Tvarsnitt.genxykord(nxyab, zmax)

        ReDim xyab(1, nxyab - 1)
        Dim nxa As Short
        For i As Integer = 0 To nxyab - 1
            cyraDex.Construction.Tvarsnitt.xykord(CShort(i), xyab(0, i), xyab(1, i))
        Next i

        ' Scales so the largest dimension covers 60% of the window width, e.g. xwindow 1000 and
        ' zmax 500 give 1.2 pixels per mm.
        pixelmm = 0.6 * xwindow / zmax
        drawObject = Nothing
        drawObject = New clsDrawObject
        drawObject.xstartpaper = xwindow * 0.5
        drawObject.zstartpaper = zwindow * 0.5

        drawObject.Geometri(1, pixelmm, xyab, nxyab, False)
        drawObject.FillColour = enumFarg.eGrey

        drawObjects.Add(drawObject)


        ' The opening (part 2) reuses xyab. nxa must not exceed nxyab, the number of columns
        ' allocated above.
        cyraDex.Construction.Tvarsnitt.GetTvarsnitt2ax(1, 2, xa, za, nxa)

        If nxa > 0 Then
            For i As Integer = 0 To nxa - 1
                xyab(0, i) = xa(i)
                xyab(1, i) = za(i)
            Next

            drawObject = Nothing
            drawObject = New clsDrawObject

            drawObject.xstartpaper = xwindow * 0.5
            drawObject.zstartpaper = zwindow * 0.5
            drawObject.Geometri(1, pixelmm, xyab, nxa, False)
            ' The white fill over the grey outline is what shows the opening; it uses the same
            ' centre and scale as the outline and is added after it.
            drawObject.FillColour = enumFarg.eWhite

            drawObjects.Add(drawObject)

        End If

        xw = cyraDex.Construction.Tvarsnitt.Maxdy
        zw = cyraDex.Construction.Tvarsnitt.Maxdz
        drawObject = Nothing
        drawObject = New clsDrawObject
        ' Centres the horizontal dimension line under the section: with xwindow 1000, Maxdy 500
        ' and pixelmm 1.2 it starts at 500 - 300 = 200 and ends at 800.
        drawObject.xstartpaper = xwindow * 0.5 - 0.5 * xw * pixelmm
        drawObject.zstartpaper = zwindow * 0.95
        drawObject.Mattlinje(pixelmm, xw, False)
        drawObjects.Add(drawObject)

        drawObject = Nothing
        drawObject = New clsDrawObject
        drawObject.xstartpaper = xwindow * 0.05
        ' The vertical dimension line sits at 5% of the width and is centred on mid-height the
        ' same way.
        drawObject.zstartpaper = zwindow * 0.5 - 0.5 * zw * pixelmm
        drawObject.MattLinjexy(pixelmm, 0, zw, 0, False)
        drawObjects.Add(drawObject)

        nxa = 0
        ' The bar loop reads indices 1 to nxa, so index 0 of xa and za is not used for bars.
        cyraDex.Construction.GetArmering(xa, za, nxa)

        'Draw the reiforcement
        For i As Integer = 1 To nxa
            drawObject = Nothing
            drawObject = New clsDrawObject
            drawObject.xstartpaper = xwindow * 0.5
            drawObject.zstartpaper = zwindow * 0.5
            ' Each bar is placed at its section coordinates scaled from the window centre, with
            ' its diameter taken from the material's ArmeringUk.
            drawObject.xstartgeom = xa(i) * pixelmm
            drawObject.zstartgeom = za(i) * pixelmm
            drawObject.LineColour = enumFarg.eBlack
            drawObject.FillColour = enumFarg.eBlack
            drawObject.Jarn(pixelmm, cyraDex.Construction.BetongMaterial.ArmeringUk.diam.num)
            drawObjects.Add(drawObject)
        Next

        'Xaxel
        drawObject = Nothing
        drawObject = New clsDrawObject
        drawObject.xstartpaper = xwindow * 0.1
        drawObject.zstartpaper = zwindow * 0.5
        ' The horizontal axis starts at 10% of the width and spans 80% of it; it is labelled Y,
        ' and the vertical axis below is labelled Z.
        drawObject.Xaxel(1, xwindow * 0.8)
        drawObjects.Add(drawObject)

        drawObject = Nothing
        drawObject = New clsDrawObject
        drawObject.xstartpaper = xwindow * 0.9
        drawObject.zstartpaper = zwindow * 0.5 - 10
        drawObject.text = "Y"
        drawObject.TextSize = 20
        drawObjects.Add(drawObject)

        'Yaxel
        drawObject = Nothing
        drawObject = New clsDrawObject
        drawObject.xstartpaper = xwindow * 0.5
        drawObject.zstartpaper = zwindow * 0.1
        drawObject.Yaxel(1, zwindow * 0.8)
        drawObjects.Add(drawObject)

        drawObject = Nothing
        drawObject = New clsDrawObject
        drawObject.xstartpaper = xwindow * 0.5 - 10
        drawObject.zstartpaper = zwindow * 0.9
        drawObject.text = "Z"
        drawObject.TextSize = 20
        drawObjects.Add(drawObject)

    End Sub
    ''' <summary>
    ''' Draws two views at one shared scale: the section with opening and bars around a quarter of
    ''' the width, and the GetTranGeom polyline with its part below ayc shaded around three quarters
    ''' of the width, then a frame.
    ''' </summary>
    Private Sub GenTvarsnittDiagram(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject))
        'Denna metod genererar ett ritobjekt bestående av en polylinje och en geometri 
        'Variablerna genereras i samma enheter. dvs 1000mm för stormatriverkan Resp 1 mm för x-y-planet. 
        Dim drawObject As clsDrawObject

        Dim xyab(,) As Single

        Dim nxa As Short
        Dim ayc As Single
        Dim narm As Short
        Dim xstart As Single
        Dim zstart As Single
        Dim piloted As Single
        Dim zpiloted As Single

        Dim nayc As Short
        Dim nxyab As Integer
        Dim maxdim As Single
        Dim nnsnitt As Integer

        Dim delta As Single

        Dim xmax As Single = -1000
        Dim xmin As Single = 1000
        Dim zmax As Single = -1000
        Dim zmin As Single = 1000

        ' AktuelltSnitt is taken as zero-based here, while GetTranGeom is given a one-based
        ' section number.
        nnsnitt = cyraDex.Construction.AktuelltSnitt.num + 1


        Dim x As Single
        cyraDex.Construction.Tvarsnitt.genxykord(nxyab, maxdim)
        Dim xa(1000), za(1000) As Single
        ' GetTranGeom returns the polyline points in xa and za, their count in nayc, and the level
        ' ayc used later for shading.
        cyraDex.Construction.Tvarsnitt.GetTranGeom(nnsnitt, 1, 1, xa, za, ayc, nayc)

        ' Bounding box of the polyline; the first point replaces the ±1000 starting values, and
        ' with no points the width below becomes -2000, so maxdim keeps the section value.
        For i As Integer = 0 To nayc - 1
            If xa(i) > xmax Then
                xmax = xa(i)
            End If
            If xa(i) < xmin Then
                xmin = xa(i)
            End If
            If za(i) > zmax Then
                zmax = za(i)
            End If
            If za(i) < zmin Then
                zmin = za(i)
            End If
        Next

        ' maxdim becomes the largest of the section dimension and the polyline's width and height,
        ' so both views fit at the same scale.
        x = xmax - xmin
        If x > maxdim Then
            maxdim = x
        End If

        x = zmax - zmin
        If x > maxdim Then
            maxdim = x
        End If

        xstart = CSng(xwindow * 0.25)
        zstart = CSng(zwindow * 0.5)
        ' The largest extent fills half the window width, e.g. xwindow 800 and maxdim 400 give
        ' delta 1.0.
        delta = CSng(0.5 * xwindow / maxdim)
        ReDim xyab(1, nxyab - 1)


        For i As Integer = 0 To nxyab - 1
            cyraDex.Construction.Tvarsnitt.xykord(CShort(i), xyab(0, i), xyab(1, i))
        Next i


        drawObject = Nothing
        drawObject = New clsDrawObject
        drawObject.xwindow = xwindow
        drawObject.xstartpaper = xstart
        drawObject.zstartpaper = zstart

        drawObject.Geometri(1, delta, xyab, nxyab, False)
        drawObject.FillColour = enumFarg.eGrey

        drawObjects.Add(drawObject)

        cyraDex.Construction.Tvarsnitt.GetTvarsnitt2ax(1, 2, xa, za, nxa)

        If nxa > 0 Then

            For i As Integer = 0 To nxa - 1
                ' The opening reuses xyab as in PaintMain, drawn white at the same origin and
                ' scale as the section.
                xyab(0, i) = xa(i)
                xyab(1, i) = za(i)
            Next

            drawObject = Nothing
            drawObject = New clsDrawObject
            drawObject.xwindow = xwindow
            drawObject.xstartpaper = xstart
            drawObject.zstartpaper = zstart
            drawObject.Geometri(1, delta, xyab, nxa, False)
            drawObject.FillColour = enumFarg.eWhite

            drawObjects.Add(drawObject)

        End If

        '*******************************************************************
        cyraDex.Construction.GetArmering(xa, za, narm)

        For i As Integer = 1 To narm
            drawObject = Nothing
            drawObject = New clsDrawObject
            drawObject.xwindow = xwindow
            drawObject.PixelPerPappersmm = Pixelmm
            drawObject.xstartpaper = xstart
            drawObject.zstartpaper = zstart
            ' Bars are scaled by delta around the left view's origin so they line up with the
            ' outline.
            drawObject.xstartgeom = xa(i) * delta
            drawObject.zstartgeom = za(i) * delta
            drawObject.Jarn(delta, cyraDex.Construction.BetongMaterial.ArmeringUk.diam.num)
            drawObject.LineColour = enumFarg.eBlack
            drawObject.FillColour = enumFarg.eBlack
            drawObjects.Add(drawObject)
        Next
        'Polylinjen (SkiktG) con över tvärsnittet
        cyraDex.Construction.Tvarsnitt.GetTranGeom(nnsnitt, 1, 1, xa, za, ayc, narm)


        ' This second GetTranGeom call has refilled xa and za with the polyline and replaced narm
        ' with its point count. piloted centres the x range on 75% of the width, e.g. xmin -100,
        ' xmax 300, delta 1, xwindow 800 give 600 - 100 = 500, so the points land between 400 and
        ' 800.
        piloted = CSng(xwindow * 0.75 - 0.5 * (xmax + xmin) * delta)
        zpiloted = CSng(zwindow * 0.5 - 0.5 * zmax * delta)
        drawObject = Nothing
        drawObject = New clsDrawObject
        drawObject.xwindow = xwindow
        drawObject.xstartpaper = piloted
        drawObject.zstartpaper = zpiloted
        drawObject.PolyLinje(delta, narm, xa, za)
        drawObject.LineColour = enumFarg.eBlack
        drawObjects.Add(drawObject)

        'Zbet

        ReDim xyab(1, 2 * narm)
        ' Builds the polygon of the polyline below ayc: the first point is always kept and each
        ' later point adds at most a crossing point and itself, so the 2*narm+1 columns are
        ' enough.
        nxa = 0
        xyab(0, nxa) = xa(0)
        xyab(1, nxa) = za(0)
        nxa += 1
        For j As Integer = 1 To narm - 1
            ' A strict change of side of ayc between neighbours adds the crossing point at z = ayc
            ' with x from YIntp; for example, ayc 0 with z going 5 then -5 adds the crossing and
            ' then the point at -5. A point lying exactly on ayc is neither a crossing nor below,
            ' so it is skipped.
            If (za(j - 1) < ayc And za(j) > ayc) Or (za(j - 1) > ayc And za(j) < ayc) Then 'Kryss
                xyab(0, nxa) = YIntp(za(j - 1), xa(j - 1), za(j), xa(j), ayc)
                xyab(1, nxa) = ayc
                nxa += 1
                If za(j) < ayc Then
                    xyab(0, nxa) = xa(j)
                    xyab(1, nxa) = za(j)
                    nxa += 1
                End If
            ElseIf za(j) < ayc Then
                xyab(0, nxa) = xa(j)
                xyab(1, nxa) = za(j)
                nxa += 1
            End If
        Next

        drawObject = Nothing
        drawObject = New clsDrawObject
        drawObject.xwindow = xwindow
        drawObject.xstartpaper = piloted
        drawObject.zstartpaper = zpiloted
        ' Drawn at the polyline's origin and scale so the light grey area lines up under the
        ' polyline.
        drawObject.Geometri(1, delta, xyab, nxa, False)
        drawObject.FillColour = enumFarg.eLGrey
        drawObject.LineColour = enumFarg.eBlack

        drawObjects.Add(drawObject)


        drawObject = Nothing
        drawObject = New clsDrawObject
        drawObject.PixelPerPappersmm = Pixelmm
        ' Ram adds a frame over the whole window.
        drawObject.Ram(xwindow, zwindow)
        drawObjects.Add(drawObject)

    End Sub
End Class
