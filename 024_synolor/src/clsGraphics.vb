''' <summary>
''' Builds the list of drawing objects for a plan sketch: a square plate, a column on it, an outline
''' around the column and x/y axes through the column centre. Create checks the window size, chooses
''' the mode set through Diagram, clears the caller's list and calls PaintMain. PaintMain reads the
''' current case from basCyraDex.cyraDex.Construction.Punching. It first fixes one scale and the
''' column centre from the column's Plassering, then appends, in order, the plate, the outline, the
''' column, and the axes with their labels.
''' </summary>
Public Class clsGraphics
  Inherits clsGraphics_bas
  Private xstart As Single = 10
  Private zstart As Single
  ''' <summary>
  ''' Set only through Diagram; Create adds nothing for a value other than ePaintMain or ePrinter.
  ''' </summary>
  Private m_diagram As enumGraphics
  Public WriteOnly Property Diagram() As enumGraphics
    Set(ByVal Value As enumGraphics)
      m_diagram = Value
    End Set
  End Property
  Public Overrides Sub Create(ByVal xwindow As Integer,
                   ByVal zwindow As Integer,
                   ByVal drawObjects As System.Collections.Generic.List(Of clsDrawObject),
                   Optional ByVal clipoard As Boolean = False)
    ' When Valid rejects the window size, the caller's list is left as it was.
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
      ' In printer mode only page 1 rebuilds the list; for any other pageNumber the list keeps
      ' what it already holds.
      Case enumGraphics.ePrinter
        Select Case pageNumber
          Case 1
            drawObjects.Clear()
            xstart = xwindow * 0.05
            zstart = zwindow * 0.85
            PaintMain(xwindow, zwindow, drawObjects)
        End Select
    End Select
  End Sub
  Private Sub PaintMain(ByVal xwindow As Integer, ByVal zwindow As Integer, drawObjects As System.Collections.Generic.List(Of clsDrawObject))
    Dim n As Short
    Dim langd As Single
    ' Buffers hold indices 0 to 50, so GenCirkelBageXY and GenCirkelGeom must report at most 51
    ' points in n.
    Dim Ang(50) As Single, Rad(50) As Single
    Dim a As clsDrawObject
    Dim x0 As Single, z0 As Single
    Dim xxplot(1, 50) As Single
    Dim xc As Single, zc As Single, skala As Single, xmax As Single
    ' Plattens midpunkt
    x0 = xwindow / 2
    z0 = zwindow / 2
    ' Ange utritande
    xmax = 5
    skala = Math.Min(0.5 * xwindow / xmax, 0.5 * zwindow / xmax)
    xxplot(0, 0) = -0.5 * xmax
    xxplot(1, 0) = -0.5 * xmax
    xxplot(0, 1) = 0.5 * xmax
    xxplot(1, 1) = -0.5 * xmax
    xxplot(0, 2) = 0.5 * xmax
    xxplot(1, 2) = 0.5 * xmax
    xxplot(0, 3) = -0.5 * xmax
    xxplot(1, 3) = 0.5 * xmax
    a = Nothing
    a = New clsDrawObject
    a.xstartpaper = x0
    a.zstartpaper = z0
    a.Geometri(1, skala, xxplot, 4, False)
    a.FillColour = enumFarg.eGrey
    ' Pelare
    Select Case basCyraDex.cyraDex.Construction.Punching.Pelare.Plassering.Value
      Case "I"
        ' Fullt innanför projekterad platta
        xc = x0
        zc = z0
      Case "K"
        'Pelaren delvis utstickande
        ' Beaktar kant på platta
        If basCyraDex.cyraDex.Construction.Punching.Pelare.Kant.Value = "X" Then
          xc = x0
          If basCyraDex.cyraDex.Construction.Punching.Pelare.Typ.Value = "C" Then
            ' With ydim 0.2 and KantAvstY 0 the offset is 0.5 × (5 − 0.2 − 0) = 2.4 units, so the
            ' column's 0.1 half-size reaches the plate's 2.5 half-size.
            zc = z0 - 0.5 * (xmax - basCyraDex.cyraDex.Construction.Punching.Pelare.ydim - basCyraDex.cyraDex.Construction.Punching.KantAvstY.num) * skala
          Else
            zc = z0 - 0.5 * (xmax - basCyraDex.cyraDex.Construction.Punching.Pelare.ydim - basCyraDex.cyraDex.Construction.Punching.KantAvstY.num) * skala
          End If
        Else
          If basCyraDex.cyraDex.Construction.Punching.Pelare.Typ.Value = "C" Then
            xc = x0 - 0.5 * (xmax - basCyraDex.cyraDex.Construction.Punching.Pelare.bx.num - basCyraDex.cyraDex.Construction.Punching.KantAvstX.num) * skala
          Else
            xc = x0 - 0.5 * (xmax - basCyraDex.cyraDex.Construction.Punching.Pelare.bx.num - basCyraDex.cyraDex.Construction.Punching.KantAvstX.num) * skala
          End If
          zc = z0
        End If
      Case "H"
        'Pelaren i yttre hörn
        ' X- och y-illustation av pelarens läge
        xc = x0 - (0.5 * (xmax - basCyraDex.cyraDex.Construction.Punching.Pelare.bx.num) - basCyraDex.cyraDex.Construction.Punching.KantAvstX.num) * skala
        zc = z0 - (0.5 * (xmax - basCyraDex.cyraDex.Construction.Punching.Pelare.ydim) - basCyraDex.cyraDex.Construction.Punching.KantAvstY.num) * skala
    End Select
    ' The plate object is added only after the centre is known, yet still as the first entry in
    ' the list.
    drawObjects.Add(a)
    Select Case basCyraDex.cyraDex.Construction.Punching.Pelare.Plassering.Value
      Case "I"
        ' Interior column: a full 0 to 360 degree arc of radius Cmatt / 2 around the column
        ' centre.
        GenCirkelBageXY(basCyraDex.cyraDex.Construction.Punching.Cmatt.num * 0.5, 0, 360, Ang, Rad, n)
        a = Nothing
        a = New clsDrawObject
        a.xstartpaper = xc
        a.zstartpaper = zc
        a.PolyLinje(skala, n, Ang, Rad)
        a.LinjeTjocklek = enumLinjeTjocklek.etjock
        drawObjects.Add(a)
      Case "H"
        ' Corner column: no arc is generated; two points are written straight into Ang and Rad and
        ' drawn as a two-point polyline, each langd out along one axis and offset by half the
        ' column size plus edge distance along the other. With bx and ydim 0.2, zero edge
        ' distances and thickness 0.2, langd is 0.6.
        If basCyraDex.cyraDex.Construction.Punching.Pelare.Typ.Value = "C" Then
          langd = basCyraDex.cyraDex.Construction.Punching.Pelare.bx.num + basCyraDex.cyraDex.Construction.Punching.KantAvstX.num +
            basCyraDex.cyraDex.Construction.Punching.Pelare.ydim + basCyraDex.cyraDex.Construction.Punching.KantAvstY.num +
            basCyraDex.cyraDex.Construction.Punching.Plattjocklek.num
          Ang(0) = langd
          Rad(0) = -(basCyraDex.cyraDex.Construction.Punching.Pelare.ydim * 0.5 + basCyraDex.cyraDex.Construction.Punching.KantAvstY.num)
          Ang(1) = -(basCyraDex.cyraDex.Construction.Punching.Pelare.bx.num * 0.5 + basCyraDex.cyraDex.Construction.Punching.KantAvstX.num)
          Rad(1) = langd
        Else
          langd = basCyraDex.cyraDex.Construction.Punching.Pelare.bx.num + basCyraDex.cyraDex.Construction.Punching.KantAvstX.num +
            basCyraDex.cyraDex.Construction.Punching.Pelare.by.num + basCyraDex.cyraDex.Construction.Punching.KantAvstY.num +
            basCyraDex.cyraDex.Construction.Punching.Plattjocklek.num
          Ang(0) = langd
          Rad(0) = -(basCyraDex.cyraDex.Construction.Punching.Pelare.ydim * 0.5 + basCyraDex.cyraDex.Construction.Punching.KantAvstY.num)
          Ang(1) = -(basCyraDex.cyraDex.Construction.Punching.Pelare.bx.num * 0.5 + basCyraDex.cyraDex.Construction.Punching.KantAvstX.num)
          Rad(1) = langd
        End If
        a = Nothing
        a = New clsDrawObject
        a.xstartpaper = xc
        a.zstartpaper = zc
        a.PolyLinje(skala, 2, Ang, Rad)
        a.LinjeTjocklek = enumLinjeTjocklek.etjock
        drawObjects.Add(a)
      Case "K"
        ' Edge column: only a partial arc, 20 to 160 degrees when Kant is X and −70 to 70 degrees
        ' otherwise.
        If basCyraDex.cyraDex.Construction.Punching.Pelare.Kant.Value = "X" Then
          GenCirkelBageXY(basCyraDex.cyraDex.Construction.Punching.Cmatt.num * 0.5, 20, 160, Ang, Rad, n)
        Else
          GenCirkelBageXY(basCyraDex.cyraDex.Construction.Punching.Cmatt.num * 0.5, -70, 70, Ang, Rad, n)
        End If
        a = Nothing
        a = New clsDrawObject
        a.xstartpaper = xc
        a.zstartpaper = zc
        a.PolyLinje(skala, n, Ang, Rad)
        a.LinjeTjocklek = enumLinjeTjocklek.etjock
        drawObjects.Add(a)
    End Select
    'Pelarens stick
    If basCyraDex.cyraDex.Construction.Punching.Pelare.Typ.Value = "C" Then
      GenCirkelGeom(basCyraDex.cyraDex.Construction.Punching.Pelare.bx.num * 0.5, xxplot, n)
      a = Nothing
      a = New clsDrawObject
      a.xstartpaper = xc
      a.zstartpaper = zc
      a.Geometri(1, skala, xxplot, n, False)
      a.FillColour = enumFarg.eGreen
      drawObjects.Add(a)
    Else
      xxplot(0, 0) = -0.5 * basCyraDex.cyraDex.Construction.Punching.Pelare.bx.num
      xxplot(1, 0) = -0.5 * basCyraDex.cyraDex.Construction.Punching.Pelare.by.num
      xxplot(0, 1) = 0.5 * basCyraDex.cyraDex.Construction.Punching.Pelare.bx.num
      xxplot(1, 1) = -0.5 * basCyraDex.cyraDex.Construction.Punching.Pelare.by.num
      xxplot(0, 2) = 0.5 * basCyraDex.cyraDex.Construction.Punching.Pelare.bx.num
      xxplot(1, 2) = 0.5 * basCyraDex.cyraDex.Construction.Punching.Pelare.by.num
      xxplot(0, 3) = -0.5 * basCyraDex.cyraDex.Construction.Punching.Pelare.bx.num
      xxplot(1, 3) = 0.5 * basCyraDex.cyraDex.Construction.Punching.Pelare.by.num
      a = Nothing
      a = New clsDrawObject
      a.xstartpaper = xc
      a.zstartpaper = zc
      a.Geometri(1, skala, xxplot, 4, False)
      a.FillColour = enumFarg.eGreen
      drawObjects.Add(a)
    End If
    'x-axel
    a = Nothing
    a = New clsDrawObject
    ' The axis starts 0.4 of the window width before the column centre and runs 0.8 of it, so it
    ' is centred on the column; CInt rounds positions to whole numbers.
    a.xstartpaper = CInt(xc - xwindow * 0.4)
    a.zstartpaper = CInt(zc)
    a.Xaxel(1, xwindow * 0.8)
    drawObjects.Add(a)
    a = Nothing
    a = New clsDrawObject
    a.xstartpaper = CInt(xc + xwindow * 0.4)
    a.zstartpaper = CInt(zc)
    a.text = "X"
    a.TextSize = 15
    drawObjects.Add(a)
    'y-axel
    a = Nothing
    a = New clsDrawObject
    a.xstartpaper = CInt(xc)
    ' Same pattern vertically; the Y label goes 0.45 of the window height from the centre, beyond
    ' the axis start at 0.4.
    a.zstartpaper = CInt(zc - zwindow * 0.4)
    a.Yaxel(1, zwindow * 0.8)
    drawObjects.Add(a)
    a = Nothing
    a = New clsDrawObject
    a.xstartpaper = CInt(xc)
    a.zstartpaper = CInt(zc - zwindow * 0.45)
    a.text = "Y"
    a.TextSize = 15
    drawObjects.Add(a)
  End Sub
End Class
