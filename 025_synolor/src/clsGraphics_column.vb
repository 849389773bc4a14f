''' <summary>
''' The drawing of the hall (Construction.Graphics): the plan with its columns, drawn upward from
''' the origin xstart, zstart that the program's clsGraphics.Create sets. Each column is an object
''' with Id = its index in Pelare.Lista (bGeometri), so the mouse finds it; the chosen column
''' (PelarId) is red, a column at a bracing cross is marked with a cross.
''' </summary>
Public Class clsGraphics_column
    Inherits clsGraphics_bas

    Protected m_diagram As enumGraphics = enumGraphics.ePaintMain
    Protected xstart As Single
    Protected zstart As Single

    Public Shadows WriteOnly Property Diagram() As enumGraphics
        Set(ByVal value As enumGraphics)
            m_diagram = value
        End Set
    End Property

    Protected Sub PaintMain(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject))
        Dim Pelare As clsColumn_bas = cyraDex.Construction.Pelare
        Dim bx As Single = Pelare.Load.Stagn_Tak_bx.num
        Dim by As Single = Pelare.Load.Stagn_Tak_by.num
        ' Metres to window units: the plan fits in 80 % of the width and above the origin.
        Dim scale As Single = Math.Min(xwindow * 0.8! / bx, (zstart - zwindow * 0.08!) / by)
        ' The column symbol: 2 paper mm square.
        Dim s As Single = 2 * New clsDrawObject().PixelPerPappersmm
        Dim obj As clsDrawObject

        ' The outline of the hall, the ridge of a pitched roof and the dimensions.
        obj = New clsDrawObject(xstart, zstart)
        obj.PolyLinje(scale, New List(Of Single) From {0, bx, bx, 0, 0}, New List(Of Single) From {0, 0, -by, -by, 0})
        drawObjects.Add(obj)
        If Pelare.Halltyp.Value <> "B" Then
            obj = New clsDrawObject(xstart, zstart - by / 2 * scale)
            obj.LineColour = enumFarg.eGrey
            obj.PolyLinje(scale, New List(Of Single) From {0, bx}, New List(Of Single) From {0, 0})
            drawObjects.Add(obj)
        End If
        obj = New clsDrawObject(xstart, zstart)
        obj.MattLinjexy(scale, bx, 0, 2)
        drawObjects.Add(obj)
        obj = New clsDrawObject(xstart + bx * scale, zstart)
        obj.MattLinjexy(scale, 0, -by, 2)
        drawObjects.Add(obj)

        For i As Integer = 0 To Pelare.Lista.Count - 1
            Dim c As typeColumn = Pelare.Lista(i)
            obj = New clsDrawObject(xstart + c.x * scale, zstart - c.y * scale)
            If cyraDex.Construction.DrawGraphichs AndAlso i = cyraDex.Construction.PelarId Then
                obj.FillColour = enumFarg.eRed
            Else
                obj.FillColour = enumFarg.eBlue
            End If
            obj.Geometri(i, 1, New Single(,) {{-s / 2, s / 2, s / 2, -s / 2}, {-s / 2, -s / 2, s / 2, s / 2}}, 4)
            If c.Kryss Then obj.Kryss()
            drawObjects.Add(obj)

            ' The name outside the wall: below y = 0, above y = by, left of x = 0, else right.
            obj = New clsDrawObject(xstart + c.x * scale, zstart - c.y * scale)
            obj.text = c.id
            obj.TextSize = 9
            If c.y = 0 Then
                obj.zstartgeom = s
                obj.AlignHorizontalText = enumAlignHorizontalText.eCenter
                obj.AlignVerticalText = enumAlignVerticalText.eTop
            ElseIf c.y = by Then
                obj.zstartgeom = -s
                obj.AlignHorizontalText = enumAlignHorizontalText.eCenter
                obj.AlignVerticalText = enumAlignVerticalText.eBottom
            ElseIf c.x = 0 Then
                obj.xstartgeom = -s
                obj.AlignHorizontalText = enumAlignHorizontalText.eRight
                obj.AlignVerticalText = enumAlignVerticalText.eMiddle
            Else
                obj.xstartgeom = s
                obj.AlignHorizontalText = enumAlignHorizontalText.eLeft
                obj.AlignVerticalText = enumAlignVerticalText.eMiddle
            End If
            drawObjects.Add(obj)
        Next
    End Sub
End Class
