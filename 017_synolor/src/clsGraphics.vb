

''' <summary>
''' Builds the list of drawing objects for a plan view of the construction grid, for the screen or
''' for printing. Create is the entry point: it checks the window size, clears the caller's list and
''' fills it through PaintMain, which follows the mode set beforehand through Diagram. PaintMain
''' picks one scale so that both strip lists fit in 80% of the window. It then adds, in order, a
''' frame, one patch per area load, strip numbers, grid lines, support markers, a square at each
''' kept strip crossing and two dimension lines. Every vertical position is mirrored against the
''' total Y length, and Beraknas decides the colour of each crossing square from the calculation
''' flags in PelarDimLista.
''' </summary>
Public Class clsGraphics
    Inherits clsGraphics_bas
    Private xstart As Single = 10
    Private zstart As Single
    Private m_diagram As enumGraphics
    '----------------------------
    WriteOnly Property Diagram() As enumGraphics
        Set(ByVal Value As enumGraphics)
            m_diagram = Value
        End Set
    End Property

    Public Overrides Sub Create(ByVal xwindow As Int32, ByVal zwindow As Int32, ByVal drawObjects As System.Collections.Generic.List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)
        ' When Valid rejects the window size the method returns before touching drawObjects, so
        ' the caller keeps whatever objects the list already held.
        If Valid(xwindow, zwindow) = False Then
            Exit Sub
        End If

        xstart = xwindow * 0.03
        ' Only ePaintMain and ePrinter produce output; any other mode leaves the list exactly as
        ' it came in.
        Select Case m_diagram

            Case enumGraphics.ePaintMain
                drawObjects.Clear()
                xstart = xwindow * 0.05
                zstart = zwindow * 0.45
                PaintMain(xwindow, zwindow, drawObjects)

            Case enumGraphics.ePrinter
                ' Only page 1 is drawn when printing; for any other pageNumber the list is neither
                ' cleared nor filled.
                Select Case pageNumber
                    Case 1
                        drawObjects.Clear()
                        xstart = xwindow * 0.05
                        zstart = zwindow * 0.85
                        PaintMain(xwindow, zwindow, drawObjects)
                End Select

        End Select
    End Sub

    Private Sub PaintMain(ByVal xwindow As Int32, ByVal zwindow As Int32, ByVal drawObjects As System.Collections.Generic.List(Of clsDrawObject))
        Dim d As clsDrawObject

        ' Each scale maps 80% of the window onto a strip list's total length. For example, xwindow
        ' 1000 with X length 10 gives 80, and zwindow 600 with Y length 8 gives 60.
        Dim xscale As Single = (xwindow * 0.8) / (cyraDex.Construction.Xstrimlalista.lengd.num)
        Dim yscale As Single = (zwindow * 0.8) / (cyraDex.Construction.Ystrimlalista.lengd.num)
        Dim scale As Single
        Dim ytot As Single = cyraDex.Construction.Ystrimlalista.lengd.num
        Dim i As Integer = 0

        Dim j As Integer = 0
        '--Konstruktionen-------------
        '-Kontur---------------
        If xscale > yscale Then
            scale = yscale
        Else
            scale = xscale
        End If
        d = Nothing
        d = New clsDrawObject
        ' The 10% offset on both axes is the common origin shared by the frame, loads, grid lines
        ' and squares, so they line up.
        d.xstartpaper = 0.1 * xwindow
        d.zstartpaper = 0.1 * zwindow

        Call d.Ram(cyraDex.Construction.Xstrimlalista.lengd.num * scale, cyraDex.Construction.Ystrimlalista.lengd.num * scale)
        drawObjects.Add(d)

        Dim cord(1, 3) As Single
        Dim p1, p2 As Single

        i = 0
        For Each ytl As clsYtLast In cyraDex.Construction.Load.YtlastList.Items
            'Koordinater

            cord(0, 0) = cyraDex.Construction.Xstrimlalista.Items(ytl.Radx1.num - 1).Krd.num
            cord(1, 0) = cyraDex.Construction.Ystrimlalista.Items(ytl.Rady1.num - 1).Krd.num
            cord(0, 2) = cyraDex.Construction.Xstrimlalista.Items(ytl.Radx2.num - 1).Krd.num
            cord(1, 2) = cyraDex.Construction.Ystrimlalista.Items(ytl.Rady2.num - 1).Krd.num

            ' Completes the rectangle so that the columns run round it: (x1,y1), (x1,y2), (x2,y2),
            ' (x2,y1).
            cord(0, 1) = cord(0, 0)
            cord(1, 1) = cord(1, 2)
            cord(0, 3) = cord(0, 2)
            cord(1, 3) = cord(1, 0)


            ' Mirrors each y within the total length, e.g. ytot 8 and y 2 gives 6. The later loops
            ' apply the same ytot minus coordinate, so all objects share one orientation.
            For j = 0 To 3
                cord(1, j) = ytot - cord(1, j)
            Next

            d = Nothing
            d = New clsDrawObject
            d.xstartpaper = 0.1 * xwindow
            d.zstartpaper = 0.1 * zwindow

            ' The colour follows the load's position in the list: the first four get distinct
            ' colours and every later load is cyan.
            Select Case i
                Case 0
                    d.FillColour = enumFarg.eYellow
                Case 1
                    d.FillColour = enumFarg.eGreen
                Case 2
                    d.FillColour = enumFarg.eBlue
                Case 3
                    d.FillColour = enumFarg.eRed
                Case Else
                    d.FillColour = enumFarg.eCyan
            End Select
            d.Ytlast(i, scale, cord, 4)
            drawObjects.Add(d)
            i += 1
        Next
        i = 0

        For Each strimla As clsStrimla In cyraDex.Construction.Xstrimlalista.Items
            d = Nothing
            d = New clsDrawObject
            d.xstartpaper = 0.1 * xwindow
            ' X strip numbers sit at 4% of the height, above the frame edge at 10%; Y strip
            ' numbers sit at 7% of the width, left of it.
            d.zstartpaper = 0.04 * zwindow
            d.xstartgeom = strimla.Krd.num * scale
            d.KlickText(i, (i + 1).ToString)
            drawObjects.Add(d)
            i += 1
        Next
        i = 0

        For Each strimla As clsStrimla In cyraDex.Construction.Ystrimlalista.Items
            d = Nothing
            d = New clsDrawObject
            d.xstartpaper = 0.07 * xwindow
            d.zstartpaper = 0.1 * zwindow
            d.zstartgeom = (ytot - strimla.Krd.num) * scale
            ' Adding 100 keeps Y label ids apart from X label ids, e.g. the third Y strip gets id
            ' 102 and the text "3".
            d.KlickText(i + 100, (i + 1).ToString)
            drawObjects.Add(d)
            i += 1
        Next

        ' One line per X strip spanning the full Y length, followed by one line per Y strip
        ' spanning the full X length.
        For Each strimla As clsStrimla In cyraDex.Construction.Xstrimlalista.Items
            d = Nothing
            d = New clsDrawObject
            d.xstartpaper = 0.1 * xwindow
            d.zstartpaper = 0.1 * zwindow
            d.xstartgeom = strimla.Krd.num * scale
            d.Yaxel(scale, cyraDex.Construction.Ystrimlalista.lengd.num)
            drawObjects.Add(d)
        Next

        For Each strimla As clsStrimla In cyraDex.Construction.Ystrimlalista.Items
            d = Nothing
            d = New clsDrawObject
            d.xstartpaper = 0.1 * xwindow
            d.zstartpaper = 0.1 * zwindow
            d.zstartgeom = (ytot - strimla.Krd.num) * scale
            d.Xaxel(scale, cyraDex.Construction.Xstrimlalista.lengd.num)
            drawObjects.Add(d)
        Next

        i = 0


        For Each strimla As clsStrimla In cyraDex.Construction.Xstrimlalista.Items
            d = Nothing
            d = New clsDrawObject
            d.xstartpaper = 0.1 * xwindow
            d.zstartpaper = 0.11 * zwindow
            d.xstartgeom = strimla.Krd.num * scale
            ' X strip markers are placed at the far Y edge (ytot times scale), and Y strip markers
            ' at the far X edge.
            d.zstartgeom = ytot * scale
            d.Upplag(i, strimla.Id)
            drawObjects.Add(d)
            i += 1
        Next


        i = 0
        For Each strimla As clsStrimla In cyraDex.Construction.Ystrimlalista.Items
            d = Nothing
            d = New clsDrawObject
            d.xstartpaper = 0.11 * xwindow
            d.zstartpaper = 0.1 * zwindow
            d.xstartgeom = cyraDex.Construction.Xstrimlalista.lengd.num * scale
            d.zstartgeom = (ytot - strimla.Krd.num) * scale
            ' A Y strip whose Id is "S" is passed on as "X"; every other Id is passed unchanged.
            If strimla.Id = "S" Then
                d.Upplag(i + 100, "X")
            Else
                d.Upplag(i + 100, strimla.Id)
            End If
            drawObjects.Add(d)
            i += 1
        Next
        '--------------------
        Dim cord2(1, 3) As Single

        ' A 0.5 by 0.5 square in model units, placed below with its corner 0.15 before the
        ' crossing on each axis.
        cord2(0, 0) = 0 : cord2(1, 0) = 0
        cord2(0, 1) = 0 : cord2(1, 1) = 0.5
        cord2(0, 2) = 0.5 : cord2(1, 2) = 0.5
        cord2(0, 3) = 0.5 : cord2(1, 3) = 0

        Dim ll As Boolean
        Dim rady As Int16

        i = 0
        For Each xstrimla As clsStrimla In cyraDex.Construction.Xstrimlalista.Items
            rady = 0
            For Each ystrimla As clsStrimla In cyraDex.Construction.Ystrimlalista.Items
                ll = True
                ' Crossings on the first or last X strip are skipped when that strip's Typ.Index
                ' is 2, and the same test applies to the first and last Y strip. Interior
                ' crossings are always drawn.
                If ((i = 0) Or i = cyraDex.Construction.Xstrimlalista.Items.Count - 1) Then
                    ll = (xstrimla.Typ.Index <> 2)
                End If
                If ll Then
                    If ((rady = 0) Or (rady = cyraDex.Construction.Ystrimlalista.Items.Count - 1)) Then
                        ll = (ystrimla.Typ.Index <> 2)
                    End If
                End If
                If ll Then
                    d = Nothing
                    d = New clsDrawObject
                    d.xstartpaper = 0.1 * xwindow
                    d.zstartpaper = 0.1 * zwindow


                    d.xstartgeom = (xstrimla.Krd.num - 0.15) * scale
                    d.zstartgeom = (ytot - ystrimla.Krd.num - 0.15) * scale
                    If Beraknas(i, rady) Then
                        d.FillColour = enumFarg.eMagenta
                    Else
                        d.FillColour = enumFarg.eGrey
                    End If
                    ' The id encodes both 1-based strip numbers, e.g. X strip 3 and Y strip 2 give
                    ' 302.
                    d.Geometri(CShort(((i + 1) * 100) + (rady + 1)), scale, cord2, 4, False)
                    drawObjects.Add(d)
                End If
                rady += 1
            Next
            i += 1
        Next

        ' p1 and p2 are the total lengths. The horizontal dimension line goes at 95% of the height
        ' and the vertical one at 5% of the width.
        p1 = cyraDex.Construction.Xstrimlalista.lengd.num
        p2 = cyraDex.Construction.Ystrimlalista.lengd.num

        d = Nothing
        d = New clsDrawObject
        d.xstartpaper = xwindow * 0.1
        d.zstartpaper = zwindow * 0.95
        d.Mattlinje(scale, p1, True)
        drawObjects.Add(d)

        d = Nothing
        d = New clsDrawObject
        d.xstartpaper = xwindow * 0.05
        d.zstartpaper = zwindow * 0.1
        d.MattLinjexy(scale, 0.0, p2, 0, True)
        drawObjects.Add(d)
    End Sub
    ''' <summary>
    ''' Radx and Rady arrive 0-based from the grid loop and are compared with the 1-based numbers
    ''' stored in each entry. Entries with bCalc false are ignored, the first match returns True,
    ''' and an empty list gives False.
    ''' </summary>
    Private Function Beraknas(ByVal Radx As Integer, ByVal Rady As Integer) As Boolean
        For Each pair As KeyValuePair(Of Integer, clsPelarDim) In cyraDex.Construction.PelarDimLista.Items
            With pair.Value
                If .bCalc Then
                    If Radx + 1 = pair.Value.Radx.num And Rady + 1 = pair.Value.Rady.num Then
                        Return True
                    End If
                End If
            End With
        Next
        Return False
    End Function
End Class
