Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Windows.Forms
Public Class clsGraphics : Inherits clsGraphics_bas


    ''' <summary>
    ''' Draw-object id of the wall outline.
    ''' </summary>
    Private Const eBox As Integer = 0

    Private xstart As Single = 10.0

    Private zstart As Single
    Private m_diagram As enumGraphics

    Public Sub New()
        MyBase.New()
    End Sub

    Public WriteOnly Property Diagram() As enumGraphics
        Set(ByVal Value As enumGraphics)
            m_diagram = Value
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds drawObjects only for the main screen view and printer page 1; page 2 and other
    ''' diagram types leave the list as it is. Nothing happens when Valid rejects the window size.
    ''' </summary>
    Public Overrides Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)
        '* Skapa grafik
        If Valid(xwindow, zwindow) Then
            ' Default left margin is 3 % of the width; the handled views replace it below.
            xstart = xwindow * 0.03

            Select Case m_diagram
                Case enumGraphics.ePaintMain
                    drawObjects.Clear()    'Clear the collection of drawing objects
                    ' Screen view puts the base line at 45 % of the height; printer page 1 uses 85
                    ' %.
                    xstart = xwindow * 0.05
                    zstart = zwindow * 0.45

                    PaintMain(xwindow, zwindow, drawObjects)
                Case enumGraphics.ePrinter
                    Select Case pageNumber
                        Case 1
                            drawObjects.Clear()    'Clear the collection of drawing objects
                            xstart = xwindow * 0.05
                            zstart = zwindow * 0.85

                            PaintMain(xwindow, zwindow, drawObjects)


                        Case 2

                    End Select
            End Select
        End If
    End Sub

    Public Sub PaintMain(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject))
        Dim ScalaFaktor As Single


        ' Row 0 holds x and row 1 holds z. x = 0 is the left face of the wall, x < 0 is the tass,
        ' and heights are negative z.
        Dim koord(1, 8) As Single

        ' The wall fits in the width right of the reference point at 30 %, the tass in the width
        ' left of it, each less a 5 % margin, and the height in 80 %; the smallest factor keeps the
        ' proportions. Example: a 1000 × 800 window with b = 4, h = 5 and no tass gives
        ' min(162.5, 128) = 128. b and h must be non-zero.
        ScalaFaktor = Math.Min(0.65 * xwindow / cyraDex.Construction.Lasteffekt.Stodmur.b.num, 0.8 * zwindow / cyraDex.Construction.Lasteffekt.Stodmur.h.num)
        If cyraDex.Construction.Lasteffekt.Stodmur.b_tass.num > 0 Then ScalaFaktor = Math.Min(ScalaFaktor, 0.25 * xwindow / cyraDex.Construction.Lasteffekt.Stodmur.b_tass.num)


        '* Geometri

        ' * tassmurens återfyllningen 
        koord(0, 0) = -cyraDex.Construction.Lasteffekt.Stodmur.b_tass.num 'x1
        koord(1, 0) = 0 'z1

        koord(0, 1) = -cyraDex.Construction.Lasteffekt.Stodmur.b_tass.num
        koord(1, 1) = -cyraDex.Construction.Lasteffekt.Stodmur.t_bpl_vk.num  'z1
        ' * bottenplåtens översta punkt 

        koord(0, 2) = 0 ' x2 
        koord(1, 2) = -cyraDex.Construction.Lasteffekt.Stodmur.t_bpl_vk.num  'z2

        ' * betongmurens markyta vänster sida  
        koord(0, 3) = 0
        koord(1, 3) = -cyraDex.Construction.Lasteffekt.Stodmur.h.num  'z3

        ' * betongmurens markyta enligt höger sida 
        koord(0, 4) = cyraDex.Construction.Lasteffekt.Stodmur.t_mur_ok.num
        koord(1, 4) = -cyraDex.Construction.Lasteffekt.Stodmur.h.num  'z4 

        ' * bottenplåtens nedersta punkt 
        koord(0, 5) = cyraDex.Construction.Lasteffekt.Stodmur.t_mur_uk.num
        koord(1, 5) = -cyraDex.Construction.Lasteffekt.Stodmur.t_bpl_vk.num  'z2

        ' * betongmurens bottenplåt underkant   
        koord(0, 6) = cyraDex.Construction.Lasteffekt.Stodmur.b.num
        koord(1, 6) = -cyraDex.Construction.Lasteffekt.Stodmur.t_bpl_hk.num  'z3

        ' * betongmurens bottenplåt gränsytor höger sida 
        koord(0, 7) = cyraDex.Construction.Lasteffekt.Stodmur.b.num
        koord(1, 7) = 0  'z4

        Dim drawObject As clsDrawObject = Nothing
        drawObject = New clsDrawObject 'Create a new draw object
        ' The outline's reference point is 30 % of the width and 90 % of the height; the dimension
        ' lines below are placed relative to it.
        drawObject.xstartpaper = xwindow * 0.3
        drawObject.zstartpaper = zwindow * 0.9
        ' Passes points 0 to 7; column 8 of koord is never filled.
        drawObject.Geometri(eBox, ScalaFaktor, koord, 8, False)

        drawObject.FillColour = enumFarg.eGreen
        drawObjects.Add(drawObject)
        drawObject = Nothing
        ' * Bredden 
        drawObject = New clsDrawObject 'Create a new draw object
        ' Starts at the left end of the tass, so the dimension line spans b_tass + b in total.
        drawObject.xstartpaper = xwindow * 0.3 - cyraDex.Construction.Lasteffekt.Stodmur.b_tass.num * ScalaFaktor
        drawObject.zstartpaper = zwindow * 0.95
        drawObject.Mattlinje(ScalaFaktor, cyraDex.Construction.Lasteffekt.Stodmur.b_tass.num + cyraDex.Construction.Lasteffekt.Stodmur.b.num, False)
        drawObjects.Add(drawObject)
        drawObject = Nothing
        ' * Höjden 
        drawObject = New clsDrawObject 'Create a new draw object
        drawObject.xstartpaper = xwindow * 0.2
        ' Starts h (scaled) above the base line at 90 % of the height, so the line ends at the
        ' base.
        drawObject.zstartpaper = zwindow * 0.9 - cyraDex.Construction.Lasteffekt.Stodmur.h.num * ScalaFaktor
        drawObject.MattLinjexy(ScalaFaktor, 0, cyraDex.Construction.Lasteffekt.Stodmur.h.num, 0, False)
        drawObjects.Add(drawObject)
    End Sub

End Class
