''' <summary>
''' The drawings of caeEc206, chosen by the Diagram value set before Create: the section with its
''' bars (ePaintMain), the section alone (eSection), the reinforcement requirement per force row
''' (eArmeringsbehov) and the printed pages (ePrinter: page 1 the section, page 2 the requirement).
''' </summary>
Public Class clsGraphics
    Inherits clsGraphics_bas

    Private xstart As Single = 10
    Private zstart As Single
    Private m_diagram As enumGraphics

    ''' <summary>
    ''' Must be set before Create, since it chooses what is drawn.
    ''' </summary>
    Public Overloads WriteOnly Property Diagram As enumGraphics
        Set(ByVal Value As enumGraphics)
            m_diagram = Value
        End Set
    End Property

    ''' <summary>
    ''' Nothing is drawn unless Valid accepts the window size.
    ''' </summary>
    Public Overrides Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer,
                        ByVal drawObjects As List(Of clsDrawObject),
                        Optional ByVal clipboard As Boolean = False)

        If Valid(xwindow, zwindow) Then
            Select Case m_diagram
                Case enumGraphics.ePaintMain
                    drawObjects.Clear()
                    SectionGraph(xwindow, zwindow, drawObjects, True)
                Case enumGraphics.eSection
                    drawObjects.Clear()
                    SectionGraph(xwindow, zwindow, drawObjects, False)
                Case enumGraphics.eArmeringsbehov
                    drawObjects.Clear()
                    Armeringsbehov(xwindow, zwindow, drawObjects)

                ' The list is not cleared on this path, so objects are appended to what the
                ' caller passes in.
                Case enumGraphics.ePrinter
                    Select Case pageNumber
                        Case 1
                            SectionGraph(xwindow, zwindow, drawObjects, True)
                        Case 2
                            Armeringsbehov(xwindow, zwindow \ 2, drawObjects)
                    End Select
            End Select
        End If

    End Sub

    ''' <summary>
    ''' The section scaled to 80% of the window with its middle at the window's centre, and with
    ''' bBars the bars of DrawReinforcement.
    ''' </summary>
    Private Sub SectionGraph(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject), ByVal bBars As Boolean)
        With cyraDex.Construction
            .Tvarsnitt.SetScale(CInt(0.8 * xwindow), CInt(0.8 * zwindow))
            xstart = 0.5 * xwindow
            zstart = 0.5 * zwindow - .Tvarsnitt.zmitt
            .Tvarsnitt.Graphics(xstart, zstart, drawObjects)
            If bBars Then .DrawReinforcement.DrawBars(xstart, zstart, .Tvarsnitt.xyscale, drawObjects)
        End With
    End Sub

    ''' <summary>
    ''' The required As [mm2] of each force row as steps along the row numbers: the top (ök)
    ''' upward and the bottom (uk) downward from the axis, ULS red and SLS blue. The scale fits
    ''' AsTopmax above and AsBottomMax below the axis into 80% of the height.
    ''' </summary>
    Private Sub Armeringsbehov(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject))
        Dim DrawObj As clsDrawObject
        Dim Skala As New clsSkalan
        Dim value_max(1) As Single
        Dim n As Integer = cyraDex.Construction.Snittkrafter.list.Count
        Dim xlengd As Single = 0.75 * xwindow
        Dim x0 As Single = 0.15 * xwindow
        Dim z0 As Single = 0.5 * zwindow
        Dim xscale As Single
        Dim d As Single, AsOk As Single, dUk As Single, AsUk As Single

        If n = 0 Then Exit Sub
        xscale = xlengd / n

        With cyraDex.Construction.AsResult
            value_max(0) = -.AsTopmax.Area * 1000000.0
            value_max(1) = .AsBottomMax.Area * 1000000.0
        End With
        Skala.DiagramTyp = enumDiagramTyp.eas
        Skala.SetSkala(0.8 * zwindow, 2, value_max)

        ' One step curve per load combination and edge.
        For Each e As enumLoadComb In {enumLoadComb.ULS, enumLoadComb.SLS}
            Dim x As New List(Of Single), zOk As New List(Of Single), zUk As New List(Of Single)
            For i As Integer = 0 To n - 1
                AsOk = 0 : AsUk = 0
                cyraDex.Construction.AsResult.DataAccess(e, i, d, AsOk, dUk, AsUk, "LOAD")
                x.Add(i) : x.Add(i + 1)
                zOk.Add(-AsOk * 1000000.0) : zOk.Add(-AsOk * 1000000.0)
                zUk.Add(AsUk * 1000000.0) : zUk.Add(AsUk * 1000000.0)
            Next
            For Each z As List(Of Single) In {zOk, zUk}
                DrawObj = New clsDrawObject
                DrawObj.xstartpaper = x0
                DrawObj.zstartpaper = z0
                DrawObj.LineColour = If(e = enumLoadComb.ULS, enumFarg.eRed, enumFarg.eBlue)
                DrawObj.LinjeTjocklek = enumLinjeTjocklek.etjock
                DrawObj.Diagram(enumDiagramTyp.eas2, xscale, Skala.Skala, x, z)
                drawObjects.Add(DrawObj)
            Next
        Next

        ' The axis along the rows, with the row number under the middle of each step.
        DrawObj = New clsDrawObject
        DrawObj.xstartpaper = x0
        DrawObj.zstartpaper = z0
        DrawObj.Xaxel(xscale, n)
        drawObjects.Add(DrawObj)
        For i As Integer = 0 To n - 1
            DrawObj = New clsDrawObject
            DrawObj.xstartpaper = x0 + (i + 0.5!) * xscale
            DrawObj.zstartpaper = z0 + 2
            DrawObj.AlignHorizontalText = enumAlignHorizontalText.eCenter
            DrawObj.AlignVerticalText = enumAlignVerticalText.eTop
            DrawObj.KlickText(i, (i + 1).ToString())
            drawObjects.Add(DrawObj)
        Next

        ' The As axes: ök above and uk below the row axis.
        For Each bOk As Boolean In {True, False}
            DrawObj = New clsDrawObject
            DrawObj.xstartpaper = x0
            DrawObj.zstartpaper = z0
            DrawObj.DiagramTyp = enumDiagramTyp.eas
            If bOk Then
                DrawObj.Zaxel(Skala.Skala, Skala.TicMin, Skala.LengdMin)
            Else
                DrawObj.Zaxel(Skala.Skala, Skala.TicMax, Skala.LengdMax)
            End If
            drawObjects.Add(DrawObj)
        Next

        ' Texts: the unit, the edges and the legend.
        DrawObj = New clsDrawObject
        DrawObj.xstartpaper = x0
        DrawObj.zstartpaper = 0.05 * zwindow
        DrawObj.AlignHorizontalText = enumAlignHorizontalText.eCenter
        DrawObj.KlickText(-1, "As [mm2]")
        drawObjects.Add(DrawObj)
        For Each bOk As Boolean In {True, False}
            DrawObj = New clsDrawObject
            DrawObj.xstartpaper = x0 + xlengd + 10
            DrawObj.zstartpaper = If(bOk, z0 - 0.2 * zwindow, z0 + 0.2 * zwindow)
            DrawObj.KlickText(-1, If(bOk, "ök", "uk"))
            drawObjects.Add(DrawObj)
        Next
        DrawObj = New clsDrawObject
        DrawObj.xstartpaper = x0 + xlengd - 200
        DrawObj.zstartpaper = 0.02 * zwindow
        DrawObj.LineColour = enumFarg.eRed
        DrawObj.Legend(0, "Brottgränstillstånd")
        drawObjects.Add(DrawObj)
        DrawObj = New clsDrawObject
        DrawObj.xstartpaper = x0 + xlengd - 200
        DrawObj.zstartpaper = 0.02 * zwindow
        DrawObj.LineColour = enumFarg.eBlue
        DrawObj.Legend(1, "Bruksgränstillstånd")
        drawObjects.Add(DrawObj)
    End Sub
End Class
