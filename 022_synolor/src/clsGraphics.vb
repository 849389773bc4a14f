' Builds the list of draw objects for the foundation picture from the case in
' cyraDex.Construction: left and right ground, the slab-and-column section, the soil layers and
' four dimension lines. Create picks the target (the screen, or page 1 of a print), clears the
' list and calls PaintMain. The order in which objects are added matters, because
' clsEc712.MouseMove searches the list from the end. Ground, slab and column share one scale, and
' the soil layers use their own.
Imports System.Math

Public Class clsGraphics

  Inherits clsGraphics_bas


  Private xstart As Single
  Private zstart As Single
  Private m_diagram As enumGraphics


  Public Sub New()

    xstart = 10

  End Sub

  Public WriteOnly Property Diagram() As enumGraphics
    Set(ByVal Value As enumGraphics)
      m_diagram = Value
    End Set
  End Property

  Public Overrides Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)

    ' When Valid rejects the window size, nothing is drawn and the list keeps its old contents.
    If Not Valid(xwindow, zwindow) Then Exit Sub

    xstart = xwindow * 0.03

    Select Case m_diagram

      Case enumGraphics.ePaintMain
        drawObjects.Clear()
        xstart = xwindow * 0.05
        zstart = zwindow * 0.45
        PaintMain(xwindow, zwindow, drawObjects)

      Case enumGraphics.ePrinter
        ' Only page 1 has content; other pages leave drawObjects as they were.
        Select Case pageNumber
          Case 1

            drawObjects.Clear()
            xstart = xwindow * 0.05
            zstart = zwindow * 0.85
            PaintMain(xwindow, zwindow, drawObjects)

          Case Else
        End Select

    End Select

  End Sub

  Public Sub PaintMain(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject))

    Dim lines(1, 7) As Single
    Dim x1 As Single
    Dim x2 As Single
    Dim Ascale As Single              'Skala for plattansats
    Dim Bscale As Single
    Dim Scale As Single
    Dim x As Single
    Dim y As Single
    Dim Ny As Short
    Dim Zdjup As Single
    Dim Zskal As Single
    Dim Jdjup As Single
    Dim Jscale As Single
    Dim i As Integer
    Dim drawobj As clsDrawObject

    ' Zdjup = Hz + Hm is the height from the slab underside to the top of the column. Levels here
    ' are measured up from the underside and become downward drawing offsets as Zdjup − level.
    Zdjup = cyraDex.Construction.Geometri.Hz.num + cyraDex.Construction.Geometri.Hm.num
    Zskal = 0
    x1 = cyraDex.Construction.Geometri.Xpc.num - cyraDex.Construction.Geometri.Bx.num / 2
    x2 = cyraDex.Construction.Geometri.lx.num
    x = cyraDex.Construction.Geometri.Xpc.num + cyraDex.Construction.Geometri.Bx.num / 2
    y = cyraDex.Construction.Geometri.Xpc.num
    ' Taking the smaller of the two scales makes the section fit both 40 % of the height and 80 %
    ' of the width. Example with the Ec7 defaults (Hz 1.25, Hm 0.5, lx 2.4) in an 800 × 600
    ' window: Ascale = 240 / 1.75 ≈ 137 and Bscale = 640 / 2.4 ≈ 267, so Scale ≈ 137.
    Ascale = 0.4 * zwindow / Zdjup  'Skala for plattansats z
    Bscale = 0.8 * xwindow / cyraDex.Construction.Geometri.lx.num    'Skala for plattansats x
    If Ascale > Bscale Then Scale = Bscale Else Scale = Ascale
    Ny = 5    'Ant koordinater
    'Punkter Mark vanster
    lines(0, 0) = xwindow * 0.01
    lines(1, 0) = cyraDex.Construction.Mark.Zvk.num
    lines(0, 1) = xwindow * 0.01
    lines(1, 1) = 0
    lines(0, 3) = xwindow * 0.5 - cyraDex.Construction.Geometri.Bx.num / 2 * Scale
    lines(1, 3) = cyraDex.Construction.Mark.Zvm.num
    lines(0, 2) = xwindow * 0.5 - cyraDex.Construction.Geometri.Bx.num / 2 * Scale
    lines(1, 2) = 0
    lines(0, 4) = xwindow * 0.5 - y * Scale
    lines(1, 4) = cyraDex.Construction.Mark.Zvk.num
    For i = 0 To Ny - 1
      ' Example: Zvk = 1 with the defaults gives (1.75 − 1) × 137 ≈ 103.
      lines(1, i) = Zdjup - lines(1, i)
      lines(1, i) = lines(1, i) * Scale
    Next
    drawobj = Nothing
    drawobj = New clsDrawObject
    With drawobj
      .zstartpaper = zwindow * 1 / 10
      .Geometri(0, 1, lines, Ny, False)
      .FillColour = enumFarg.eLGrey
    End With
    drawObjects.Add(drawobj)

    'Punkter mark hoger
    Ny = 5    'Ant koordinater
    lines(0, 0) = xwindow * 0.5 + cyraDex.Construction.Geometri.Bx.num / 2 * Scale
    lines(1, 0) = cyraDex.Construction.Mark.Zhm.num
    lines(0, 1) = xwindow * 0.5 + cyraDex.Construction.Geometri.Bx.num / 2 * Scale
    lines(1, 1) = 0
    lines(0, 3) = xwindow * 0.99
    lines(1, 3) = cyraDex.Construction.Mark.Zhk.num
    lines(0, 2) = xwindow * 0.99
    lines(1, 2) = 0
    ' The right slab end: the column centre sits at mid-window and the remaining lx − Xpc of slab
    ' lies to its right.
    lines(0, 4) = xwindow * 0.5 + (cyraDex.Construction.Geometri.lx.num - cyraDex.Construction.Geometri.Xpc.num) * Scale
    lines(1, 4) = cyraDex.Construction.Mark.Zhk.num
    For i = 0 To Ny - 1
      lines(1, i) = Zdjup - lines(1, i)
      lines(1, i) = lines(1, i) * Scale
    Next
    drawobj = Nothing
    drawobj = New clsDrawObject
    With drawobj
      .zstartpaper = zwindow * 1 / 10
      .Geometri(0, 1, lines, Ny, False)
      .FillColour = enumFarg.eLGrey
    End With
    drawObjects.Add(drawobj)

    'Tvarsnitt
    'Punkter tvarsnitt
    lines(0, 0) = x1
    lines(1, 0) = Zdjup
    lines(0, 1) = x1
    lines(1, 1) = cyraDex.Construction.Geometri.Hm.num
    lines(0, 2) = Zskal
    lines(1, 2) = cyraDex.Construction.Geometri.Hv.num
    lines(0, 3) = Zskal
    lines(1, 3) = 0
    lines(0, 7) = x
    lines(1, 7) = Zdjup
    lines(0, 6) = x
    lines(1, 6) = cyraDex.Construction.Geometri.Hm.num
    lines(0, 5) = x2
    lines(1, 5) = cyraDex.Construction.Geometri.Hh.num
    lines(0, 4) = x2
    lines(1, 4) = 0
    For i = 0 To 7
      lines(1, i) = Zdjup - lines(1, i)
    Next i

    drawobj = Nothing
    drawobj = New clsDrawObject
    With drawobj
      .xstartpaper = xwindow * 5 / 10
      .zstartpaper = zwindow * 1 / 10
      ' Shifting left by Xpc · Scale puts slab position Xpc, the column centre, at mid-window.
      .xstartgeom = -y * Scale
      .Geometri(2, Scale, lines, 8, False)
      .FillColour = enumFarg.eGreen
    End With
    drawObjects.Add(drawobj)

    Jdjup = 0
    ' The first pass only totals dz, so all layers together fill 40 % of the height whatever their
    ' thickness. With the single default layer of 20 in a 600-high window, Jscale = 240 / 20 = 12.
    For i = 0 To cyraDex.Construction.Jord.Antal - 1
      cyraDex.Construction.Jord.Load(i)
      Jdjup = Jdjup + cyraDex.Construction.Jord.dz.num
    Next
    Jscale = 0.4 * zwindow / Jdjup
    Jdjup = 0

    For i = 0 To cyraDex.Construction.Jord.Antal - 1
      cyraDex.Construction.Jord.Load(i)
      Ny = 4    'Ant koordinater
      lines(0, 0) = xwindow * 0.01
      lines(1, 0) = Jdjup * Jscale
      lines(0, 1) = xwindow * 0.01
      lines(1, 1) = (Jdjup + cyraDex.Construction.Jord.dz.num) * Jscale
      lines(0, 3) = xwindow * 0.99
      lines(1, 3) = Jdjup * Jscale
      lines(0, 2) = xwindow * 0.99
      lines(1, 2) = (Jdjup + cyraDex.Construction.Jord.dz.num) * Jscale
      drawobj = Nothing
      drawobj = New clsDrawObject
      With drawobj
        .xstartpaper = 0
        .zstartpaper = zwindow * 1 / 10
        ' Layers start below the slab underside, Zdjup · Scale down from the top of the section.
        .zstartgeom = Zdjup * Scale
        .Geometri(100 + i, 1, lines, Ny, False)
        ' An Fik above 10 gives the eSand fill; 10 or below gives eLera.
        If cyraDex.Construction.Jord.Fik.num > 10 Then .FillColour = enumFarg.eSand Else .FillColour = enumFarg.eLera
      End With
      drawObjects.Add(drawobj)
      Jdjup = Jdjup + cyraDex.Construction.Jord.dz.num
    Next

    'maatlinjer
    drawobj = Nothing
    drawobj = New clsDrawObject
    With drawobj
      .xstartpaper = xwindow / 2
      .zstartpaper = zwindow * 0.2 + zwindow * 0.06
      ' This line is centred at mid-window across the column width x − x1, which equals Bx.
      .xstartgeom = -(x - x1) / 2 * Scale
      .zstartgeom = Zdjup * Scale
      .Mattlinje(Scale, x - x1, False)
      .FillColour = enumFarg.eGrey
    End With
    drawObjects.Add(drawobj)

    drawobj = Nothing
    drawobj = New clsDrawObject
    With drawobj
      .xstartpaper = xwindow / 2
      .zstartpaper = zwindow * 0.2 + zwindow * 0.12
      ' This line starts at the slab's left end, offset Xpc · Scale, and spans the full length lx.
      .xstartgeom = -(y - Zskal) * Scale
      .zstartgeom = Zdjup * Scale
      .Mattlinje(Scale, x2 - Zskal, False)
      .FillColour = enumFarg.eGrey
    End With
    drawObjects.Add(drawobj)

    drawobj = Nothing
    drawobj = New clsDrawObject
    With drawobj
      ' The last two lines are vertical, near the left edge: one for Hm, one for the total Hz +
      ' Hm.
      .xstartpaper = xwindow * 0.05
      .zstartpaper = zwindow * 0.2 + zwindow * 0.1
      .zstartgeom = (cyraDex.Construction.Geometri.Hz.num - cyraDex.Construction.Geometri.Hm.num) / 2 * Scale
      .MattLinjexy(Scale, 0, cyraDex.Construction.Geometri.Hm.num, 0, False)
      .FillColour = enumFarg.eGrey
    End With
    drawObjects.Add(drawobj)

    drawobj = Nothing
    drawobj = New clsDrawObject
    With drawobj
      .xstartpaper = xwindow * 0.08
      .zstartpaper = zwindow * 0.2 + zwindow * 0.1
      .zstartgeom = -(cyraDex.Construction.Geometri.Hz.num + cyraDex.Construction.Geometri.Hm.num) / 2 * Scale
      .MattLinjexy(Scale, 0, cyraDex.Construction.Geometri.Hz.num + cyraDex.Construction.Geometri.Hm.num, 0, False)
      .FillColour = enumFarg.eGrey
    End With
    drawObjects.Add(drawobj)

  End Sub


End Class
