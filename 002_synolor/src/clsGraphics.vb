''' <summary>
''' Builds the list of shapes for a scaled cross-section drawing of basCyraDex.cyraDex.Construction,
''' for the screen or for the printer. Create checks the window with the inherited Valid, picks a
''' mode from the value set through Diagram, and passes the caller's drawObjects list to PaintMain.
''' PaintMain appends each shape in turn: outlines, a polyline, bars, labels and dimensions. Every
''' position comes from one scale factor and one origin, at the horizontal centre and 10 % down the
''' window, so the shapes line up. Diagram should be set before Create, or m_diagram keeps the
''' enum's default value.
''' </summary>
Public Class clsGraphics
  Inherits clsGraphics_bas
  Private m_diagram As enumGraphics
  Public Sub New()
  End Sub

  Public WriteOnly Property Diagram() As enumGraphics
    Set(Value As enumGraphics)
      m_diagram = Value
    End Set
  End Property

  ''' <summary>
  ''' The list is cleared and filled only for the two handled modes, and for ePrinter only on
  ''' pageNumber 1. On other pages, or when Valid fails, the caller's list is left unchanged.
  ''' </summary>
  Overrides Sub Create(xwindow As Integer, zwindow As Integer, drawObjects As List(Of clsDrawObject), Optional clipboard As Boolean = False)

    If Valid(xwindow, zwindow) = False Then Exit Sub

    Select Case m_diagram
      Case enumGraphics.ePaintMain
        drawObjects.Clear()
        PaintMain(xwindow, zwindow, drawObjects)
      Case enumGraphics.ePrinter
        Select Case pageNumber
          Case 1
            drawObjects.Clear()
            PaintMain(xwindow, zwindow, drawObjects)
        End Select
    End Select
  End Sub

  ''' <summary>
  ''' Works in model units with z measured downward from the top of the outline. Each shape gets an
  ''' origin at xmitt and at ztopp plus a unit offset times skala, and its geometry is drawn with
  ''' the same skala.
  ''' </summary>
  Private Sub PaintMain(xwindow As Integer, zwindow As Integer, drawObjects As List(Of clsDrawObject))
    Dim drawObject As clsDrawObject
    Dim x(1, 7) As Single   ' Koordinater grundplatta
    Dim xfot(1, 4) As Single    ' Koordinater palar
    Dim skala As Single
    Dim ytot As Single
    Dim xpos As Single
    Dim zpos As Single
    Dim xmitt As Single
    Dim ztopp As Single
    Dim xfo As List(Of Single)
    Dim zfo As List(Of Single)
    Dim Depth As Single

    ' ytot is the full outline height: Plattah plus a fixed 0.2 for the narrower PelarDim part on
    ' top.
    ytot = basCyraDex.cyraDex.Construction.Plattah.num + 0.2
    xpos = 0.8 * xwindow / basCyraDex.cyraDex.Construction.Plattabx.num
    zpos = 0.7 * zwindow / (ytot + 0.5)
    xmitt = xwindow / 2
    ztopp = zwindow * 0.1
    xfo = New List(Of Single)
    zfo = New List(Of Single)
    ' After the flip below, the bottom edge sits at z = 0.2 + Plattah. Depth lifts that by
    ' PalIngjutsLangd, and the rectangles placed at Depth reach 0.5 further down.
    Depth = 0.2 + basCyraDex.cyraDex.Construction.Plattah.num - basCyraDex.cyraDex.Construction.PalIngjutsLangd.num

    ' skala takes the smaller fit, so the drawing fills 80 % of the width or 70 % of the height
    ' without overflowing the other. Example: xwindow 800 and Plattabx 4 give xpos 160; zwindow
    ' 600 and Plattah 1 give ytot 1.2 and zpos 0.7*600/1.7 ≈ 247; so skala is 160.
    If xpos > zpos Then
      skala = zpos
    Else
      skala = xpos
    End If

    ' Points 0–3 trace the left half, from the bottom corner up to the top of the PelarDim-wide
    ' part.
    x(0, 0) = -basCyraDex.cyraDex.Construction.Plattabx.num / 2 : x(1, 0) = 0
    x(0, 1) = -basCyraDex.cyraDex.Construction.Plattabx.num / 2 : x(1, 1) = basCyraDex.cyraDex.Construction.Plattah.num
    x(0, 2) = -basCyraDex.cyraDex.Construction.PelarDim.num / 2 : x(1, 2) = basCyraDex.cyraDex.Construction.Plattah.num
    x(0, 3) = -basCyraDex.cyraDex.Construction.PelarDim.num / 2 : x(1, 3) = ytot

    ' Mirrors points 0–3 into 7–4, so the outline runs round symmetrically about x = 0.
    For i = 0 To 3
      x(0, 7 - i) = -x(0, i) : x(1, 7 - i) = x(1, i)
    Next

    ' Flips heights so z grows downward: the bottom (0) lands at ytot and the top at 0, which puts
    ' the Plattah top edge at 0.2.
    For i = 0 To 7
      x(1, i) = ytot - x(1, i)
    Next

    drawObject = New clsDrawObject(xmitt, ztopp)
    drawObject.Geometri(1, skala, x, 8)
    drawObject.FillColour = enumFarg.eGrey
    drawObjects.Add(drawObject)

    ' A closed rectangle, PalBredd wide and 0.5 deep, reused for every copy drawn below.
    xfot(0, 0) = -basCyraDex.cyraDex.Construction.PalBredd.num / 2 : xfot(1, 0) = 0
    xfot(0, 1) = -basCyraDex.cyraDex.Construction.PalBredd.num / 2 : xfot(1, 1) = 0.5
    xfot(0, 2) = basCyraDex.cyraDex.Construction.PalBredd.num / 2 : xfot(1, 2) = 0.5
    xfot(0, 3) = basCyraDex.cyraDex.Construction.PalBredd.num / 2 : xfot(1, 3) = 0
    xfot(0, 4) = -basCyraDex.cyraDex.Construction.PalBredd.num / 2 : xfot(1, 4) = 0

    ' The left and right copies are shifted sideways by Left_x(True) and Right_x(True) times
    ' skala. A third, centred copy is added only for e6palar.
    drawObject = New clsDrawObject(xmitt, ztopp + Depth * skala)
    drawObject.xstartgeom = basCyraDex.cyraDex.Construction.Left_x(True) * skala
    drawObject.Geometri(1, skala, xfot, 4)
    drawObject.FillColour = enumFarg.eBlack
    drawObjects.Add(drawObject)

    If basCyraDex.cyraDex.Construction.Plinttyp.Index = clsPlinttyp.enumTyp.e6palar Then
      drawObject = New clsDrawObject(xmitt, ztopp + Depth * skala)
      drawObject.xstartgeom = 0
      drawObject.Geometri(1, skala, xfot, 4)
      drawObject.FillColour = enumFarg.eBlack
      drawObjects.Add(drawObject)
    End If

    drawObject = New clsDrawObject(xmitt, ztopp + Depth * skala)
    drawObject.xstartgeom = basCyraDex.cyraDex.Construction.Right_x(True) * skala
    drawObject.Geometri(1, skala, xfot, 4)
    drawObject.FillColour = enumFarg.eBlack
    drawObjects.Add(drawObject)

    ' xfo and zfo are reused, so they are emptied before each fill; this keeps points from the
    ' previous polyline out of the next one.
    xfo.Clear()
    zfo.Clear()
    basCyraDex.cyraDex.Construction.StrutAndTieModell(xfo, zfo)
    ' An origin at z 0.2 puts the polyline's zero on the top edge of the Plattah part.
    drawObject = New clsDrawObject(xmitt, ztopp + 0.2 * skala)
    drawObject.xstartgeom = 0
    drawObject.PolyLinje(skala, skala, xfo, zfo)
    drawObject.LineColour = enumFarg.eBlue
    drawObject.LinjeTjocklek = enumLinjeTjocklek.etjock
    drawObjects.Add(drawObject)

    ' Placed in paper coordinates at the TetaStrut_x/TetaStrut_y point, with a fixed 15, -5 nudge
    ' so the text sits beside that point.
    drawObject = New clsDrawObject()
    drawObject.xstartpaper = xmitt + basCyraDex.cyraDex.Construction.TetaStrut_x() * skala
    drawObject.zstartpaper = ztopp + (Depth - basCyraDex.cyraDex.Construction.TetaStrut_y()) * skala
    drawObject.xstartgeom = 15
    drawObject.zstartgeom = -5
    drawObject.TextSize = 15
    drawObject.text = basCyraDex.cyraDex.Construction.TetaStrut()
    drawObjects.Add(drawObject)

    xfo.Clear()
    zfo.Clear()
    basCyraDex.cyraDex.Construction.Reinforcement_x(xfo, zfo)
    ' The line and the text after it share one origin, As_z_layer_x above the Depth level.
    drawObject = New clsDrawObject(xmitt, ztopp + (Depth - basCyraDex.cyraDex.Construction.As_z_layer_x()) * skala)
    drawObject.xstartgeom = 0
    drawObject.PolyLinje(skala, skala, xfo, zfo)
    drawObject.LinjeTjocklek = enumLinjeTjocklek.etjock
    drawObjects.Add(drawObject)

    drawObject = New clsDrawObject(xmitt, ztopp + (Depth - basCyraDex.cyraDex.Construction.As_z_layer_x()) * skala)
    drawObject.xstartgeom = 0
    drawObject.text = basCyraDex.cyraDex.Construction.Res_x.Reinforcement
    drawObjects.Add(drawObject)

    ' Draws one filled bar section per returned x position, at As_z_layer_y above Depth and sized
    ' by As_diam; an empty list draws none.
    Dim xfore = New List(Of Single)
    basCyraDex.cyraDex.Construction.Reinforcement_y(xfore)
    For Each xr In xfore
      drawObject = New clsDrawObject(xmitt, ztopp + (Depth - basCyraDex.cyraDex.Construction.As_z_layer_y()) * skala)
      drawObject.xstartgeom = xr * skala
      drawObject.Jarn(skala, basCyraDex.cyraDex.Construction.As_diam())
      drawObject.FillColour = enumFarg.eBlack
      drawObjects.Add(drawObject)
    Next

    ' Dimension lines sit 0.5 units below the outline bottom (ytot). The Pixelmm*4 and Pixelmm*14
    ' offsets stack the cc_x/Plattakx row above the full Plattabx row so the two rows do not
    ' overlap.
    drawObject = New clsDrawObject(xmitt, ztopp + Pixelmm * 4)
    drawObject.xstartgeom = basCyraDex.cyraDex.Construction.Left_x(True) * skala
    drawObject.zstartgeom = (0.5 + ytot) * skala
    drawObject.Mattlinje(skala, basCyraDex.cyraDex.Construction.cc_x())
    drawObjects.Add(drawObject)

    drawObject = New clsDrawObject(xmitt, ztopp + Pixelmm * 4)
    drawObject.xstartgeom = basCyraDex.cyraDex.Construction.Right_x(True) * skala
    drawObject.zstartgeom = (0.5 + ytot) * skala
    drawObject.Mattlinje(skala, basCyraDex.cyraDex.Construction.Plattakx.num)
    drawObjects.Add(drawObject)

    drawObject = New clsDrawObject(xmitt, ztopp + Pixelmm * 14)
    drawObject.xstartgeom = -basCyraDex.cyraDex.Construction.Plattabx.num / 2 * skala
    drawObject.zstartgeom = (0.5 + ytot) * skala
    drawObject.Mattlinje(skala, basCyraDex.cyraDex.Construction.Plattabx.num)
    drawObjects.Add(drawObject)

    ' Vertical dimension on the right edge, starting at z 0.2 and spanning the Plattah height.
    drawObject = New clsDrawObject(xmitt, ztopp)
    drawObject.xstartgeom = basCyraDex.cyraDex.Construction.Plattabx.num / 2 * skala
    drawObject.zstartgeom = 0.2 * skala
    drawObject.MattLinjexy(skala, 0, basCyraDex.cyraDex.Construction.Plattah.num)
    drawObjects.Add(drawObject)

  End Sub


End Class
