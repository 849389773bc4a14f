Imports System.Drawing.Drawing2D

''' <summary>
''' One object of a program's drawing (its clsGraphics fills a List(Of clsDrawObject), the form or
''' the print preview plots it). Paper coordinates: pixels on the screen, page units on a printed
''' page; x to the right and z downward. The object's origin is (xstartpaper + xstartgeom,
''' zstartpaper + zstartgeom), lxstart/lzstart; the method that builds the object places its points
''' from there, geometry coordinates times the scale it is given. Symbol sizes (arrow ticks,
''' supports, dimension line rows) are in paper millimetres times PixelPerPappersmm.
''' Klickad(x, z) takes a point relative to the origin (after TrnKrd.lTrnKrdGL when bTransform).
''' </summary>
Public Class clsDrawObject

    Public xstartpaper As Single
    Public zstartpaper As Single
    Public xstartgeom As Single
    Public zstartgeom As Single
    ''' <summary>Width of the window or page the object is drawn in.</summary>
    Public xwindow As Single
    ''' <summary>Paper units per paper millimetre.</summary>
    Public PixelPerPappersmm As Single = 5
    ''' <summary>Text height in paper units; 0 gives the standard height.</summary>
    Public TextSize As Single
    ''' <summary>A text drawn at the origin.</summary>
    Public text As String
    Public AlignHorizontalText As enumAlignHorizontalText
    Public AlignVerticalText As enumAlignVerticalText
    ''' <summary>Side of the Zaxel scale figures: left of the axis unless eRight.</summary>
    Public m_eAlignZMattLinjeText As enumAlignZMattLinjeText
    ''' <summary>The caller's number for the object; -1 when it has none.</summary>
    Public Id As Integer = -1
    Public DiagramTyp As enumDiagramTyp
    Public LineColour As enumFarg
    Public LinjeTjocklek As enumLinjeTjocklek
    ''' <summary>False draws areas as outlines only.</summary>
    Public Fill As Boolean = True

    ' What the object is, for the callers' hit handling.
    Public bGeometri As Boolean
    Public bYtLast As Boolean
    Public bUpplag As Boolean
    Public bLast As Boolean
    Public bKlickText As Boolean
    Public bArmJarn As Boolean
    Public bBygel As Boolean
    Public bLinje As Boolean
    Public bPolylinjeColour As Boolean
    Public bTransform As Boolean
    Public bBalk As Boolean
    Public bKnut As Boolean
    Public bStangA As Boolean
    Public bStangB As Boolean
    Public bStangC As Boolean

    Private m_FillColour As enumFarg
    Private m_bFillColour As Boolean

    Private Enum enumElement
        eLinje
        eYta
        eCirkel
        eText
    End Enum

    Private Class clsElement
        Public Typ As enumElement
        Public Punkter() As PointF
        Public Radie As Single
        Public Fylld As Boolean
        Public Text As String
        Public Storlek As Single
        Public Vinkel As Single
        Public HAlign As enumAlignHorizontalText
        Public VAlign As enumAlignVerticalText
        Public Farg As Color = Color.Empty
        Public Tjocklek As Single
    End Class

    Private m_Element As New List(Of clsElement)

    Private Enum enumKlick
        eIngen
        eYta
        eLinje
        eRuta
        eDiagram
    End Enum
    Private m_eKlick As enumKlick = enumKlick.eIngen
    Private m_zvalue As Single
    Private m_zSkala As Single = 1
    Private m_Varden As List(Of Single)
    Private m_TrnKrd As Object
    Private m_Rot() As Single = {1, 0, 0, 1}

    Public Sub New()
    End Sub

    Public Sub New(ByVal xstart As Single, ByVal zstart As Single)
        xstartpaper = xstart
        zstartpaper = zstart
    End Sub

#Region "Egenskaper"
    ''' <summary>Fill colour of areas; an area is filled only when it is given.</summary>
    Public Property FillColour() As enumFarg
        Get
            Return m_FillColour
        End Get
        Set(ByVal value As enumFarg)
            m_FillColour = value
            m_bFillColour = True
        End Set
    End Property

    Public ReadOnly Property lxstart() As Integer
        Get
            Return CInt(xstartpaper + xstartgeom)
        End Get
    End Property

    Public ReadOnly Property lzstart() As Integer
        Get
            Return CInt(zstartpaper + zstartgeom)
        End Get
    End Property

    ''' <summary>The coordinate transformation given to Transform.</summary>
    Public ReadOnly Property TrnKrd() As Object
        Get
            Return m_TrnKrd
        End Get
    End Property

    ''' <summary>
    ''' The value at the point last hit by Klickad: on a Diagram the curve's value (bVerklig) or its
    ''' drawn height (not bVerklig); on a PolyLinjeColour the segment's value.
    ''' </summary>
    Public Function zvalue(ByVal bVerklig As Boolean) As Single
        If bVerklig AndAlso m_zSkala <> 0 Then Return m_zvalue / m_zSkala
        Return m_zvalue
    End Function

    Private ReadOnly Property mm(ByVal fPappersmm As Single) As Single
        Get
            Return fPappersmm * PixelPerPappersmm
        End Get
    End Property

    Private ReadOnly Property Textstorlek() As Single
        Get
            If TextSize > 0 Then Return TextSize
            Return 11
        End Get
    End Property
#End Region

#Region "Element"
    Private Function AddElement(ByVal eTyp As enumElement, ByVal punkter() As PointF) As clsElement
        Dim el As New clsElement
        el.Typ = eTyp
        el.Punkter = punkter
        m_Element.Add(el)
        Return el
    End Function

    Private Function AddLinje(ByVal ParamArray xz() As Single) As clsElement
        Dim p(xz.Length \ 2 - 1) As PointF
        For i As Integer = 0 To p.Length - 1
            p(i) = New PointF(xz(2 * i), xz(2 * i + 1))
        Next
        Return AddElement(enumElement.eLinje, p)
    End Function

    Private Function AddText(ByVal sText As String, ByVal x As Single, ByVal z As Single, ByVal eH As enumAlignHorizontalText, ByVal eV As enumAlignVerticalText, Optional ByVal fVinkel As Single = 0) As clsElement
        Dim el As clsElement = AddElement(enumElement.eText, {New PointF(x, z)})
        el.Text = sText
        el.Storlek = Textstorlek
        el.HAlign = eH
        el.VAlign = eV
        el.Vinkel = fVinkel
        Return el
    End Function

    Private Function AddCirkel(ByVal x As Single, ByVal z As Single, ByVal fRadie As Single, ByVal bFylld As Boolean) As clsElement
        Dim el As clsElement = AddElement(enumElement.eCirkel, {New PointF(x, z)})
        el.Radie = fRadie
        el.Fylld = bFylld
        Return el
    End Function

    Private Function Punkter(ByVal coords(,) As Single, ByVal n As Integer, ByVal xskala As Single, ByVal zskala As Single) As PointF()
        Dim p(n - 1) As PointF
        For i As Integer = 0 To n - 1
            p(i) = New PointF(coords(0, i) * xskala, coords(1, i) * zskala)
        Next
        Return p
    End Function

    Private Function Punkter(ByVal x As IList(Of Single), ByVal z As IList(Of Single), ByVal n As Integer, ByVal xskala As Single, ByVal zskala As Single) As PointF()
        Dim p(n - 1) As PointF
        For i As Integer = 0 To n - 1
            p(i) = New PointF(x(i) * xskala, z(i) * zskala)
        Next
        Return p
    End Function
#End Region

#Region "Geometri"
    ''' <summary>
    ''' An area: the n points (coords(0, i), coords(1, i)) times scale, filled with FillColour.
    ''' bOppen draws the points as an open line instead.
    ''' </summary>
    Public Sub Geometri(ByVal lId As Integer, ByVal scale As Single, ByVal coords(,) As Single, ByVal n As Integer, Optional ByVal bOppen As Boolean = False)
        GeometriPunkter(lId, Punkter(coords, n, scale, scale), bOppen)
    End Sub

    Public Sub Geometri(ByVal lId As Integer, ByVal scale As Single, ByVal x As List(Of Single), ByVal z As List(Of Single), Optional ByVal bOppen As Boolean = False)
        GeometriPunkter(lId, Punkter(x, z, x.Count, scale, scale), bOppen)
    End Sub

    Private Sub GeometriPunkter(ByVal lId As Integer, ByVal p() As PointF, ByVal bOppen As Boolean)
        Id = lId
        bGeometri = True
        If bOppen Then
            AddElement(enumElement.eLinje, p)
            m_eKlick = enumKlick.eLinje
        Else
            AddElement(enumElement.eYta, p)
            m_eKlick = enumKlick.eYta
        End If
    End Sub

    ''' <summary>An area load: the n corner points times scale, filled with FillColour.</summary>
    Public Sub Ytlast(ByVal lId As Integer, ByVal scale As Single, ByVal coords(,) As Single, ByVal n As Integer)
        Id = lId
        bYtLast = True
        AddElement(enumElement.eYta, Punkter(coords, n, scale, scale))
        m_eKlick = enumKlick.eYta
    End Sub

    ''' <summary>A bar section: a filled circle of diameter fDiam times scale at the origin.</summary>
    Public Sub Jarn(ByVal scale As Single, ByVal fDiam As Single)
        AddCirkel(0, 0, fDiam * scale / 2, True)
    End Sub

    ''' <summary>A circle of diameter fDiam times scale round the origin.</summary>
    Public Sub Cirkel(ByVal scale As Single, ByVal fDiam As Single)
        AddCirkel(0, 0, fDiam * scale / 2, False)
    End Sub

    ''' <summary>A cross marking the origin.</summary>
    Public Sub Kryss()
        AddLinje(-mm(1.5), -mm(1.5), mm(1.5), mm(1.5))
        AddLinje(-mm(1.5), mm(1.5), mm(1.5), -mm(1.5))
    End Sub

    ''' <summary>A rectangle dx wide and dz high from the origin.</summary>
    Public Sub Ram(ByVal dx As Single, ByVal dz As Single)
        AddLinje(0, 0, dx, 0, dx, dz, 0, dz, 0, 0)
    End Sub

    ''' <summary>The frame of the whole window or page, xwindow by zwindow.</summary>
    Public Sub PappersRam(ByVal lxwindow As Single, ByVal lzwindow As Single)
        Ram(lxwindow - 1, lzwindow - 1)
    End Sub
#End Region

#Region "Linjer"
    ''' <summary>A line along x, length times scale.</summary>
    Public Sub Linje(ByVal scale As Single, ByVal fLengd As Single)
        bLinje = True
        AddLinje(0, 0, fLengd * scale, 0)
        m_eKlick = enumKlick.eLinje
    End Sub

    ''' <summary>A line through the first n points (x(i), z(i)) times scale.</summary>
    Public Sub PolyLinje(ByVal scale As Single, ByVal n As Integer, ByVal x() As Single, ByVal z() As Single)
        AddElement(enumElement.eLinje, Punkter(x, z, n, scale, scale))
    End Sub

    Public Sub PolyLinje(ByVal scale As Single, ByVal x As List(Of Single), ByVal z As List(Of Single))
        AddElement(enumElement.eLinje, Punkter(x, z, x.Count, scale, scale))
    End Sub

    ''' <summary>A line through the points, x times xscale and z times zscale.</summary>
    Public Sub PolyLinje(ByVal xscale As Single, ByVal zscale As Single, ByVal x As List(Of Single), ByVal z As List(Of Single))
        AddElement(enumElement.eLinje, Punkter(x, z, x.Count, xscale, zscale))
    End Sub

    ''' <summary>
    ''' A line through the points whose segment i, from point i to point i + 1, takes the colour of
    ''' value(i): Colourmap(j) for the first limit Legend(j) that value(i) does not exceed (the last
    ''' colour above them all). Klickad gives the hit segment's value in zvalue.
    ''' </summary>
    Public Sub PolyLinjeColour(ByVal scale As Single, ByVal x As List(Of Single), ByVal z As List(Of Single), ByVal value As List(Of Single), ByVal Legend As List(Of Single), ByVal Colourmap As List(Of enumFarg))
        bPolylinjeColour = True
        m_Varden = New List(Of Single)
        For i As Integer = 0 To x.Count - 2
            Dim j As Integer = 0
            Do While j < Legend.Count - 1 AndAlso value(i) > Legend(j)
                j += 1
            Loop
            AddLinje(x(i) * scale, z(i) * scale, x(i + 1) * scale, z(i + 1) * scale).Farg = Farg(Colourmap(Math.Min(j, Colourmap.Count - 1)))
            m_Varden.Add(value(i))
        Next
        m_eKlick = enumKlick.eLinje
    End Sub

    ''' <summary>A reinforcement bar along x, length times scale, with its text above the middle.</summary>
    Public Sub ArmJarn(ByVal scale As Single, ByVal fLengd As Single, ByVal sText As String)
        bArmJarn = True
        AddLinje(0, 0, fLengd * scale, 0)
        AddText(sText, fLengd * scale / 2, -mm(1), AlignHorizontalText, AlignVerticalText)
        m_eKlick = enumKlick.eRuta
    End Sub

    ''' <summary>A stirrup zone along x, length times scale, marked at its ends, with its text.</summary>
    Public Sub Bygel(ByVal scale As Single, ByVal fLengd As Single, ByVal sText As String)
        bBygel = True
        Dim l As Single = fLengd * scale
        AddLinje(0, -mm(1.5), 0, mm(1.5))
        AddLinje(0, 0, l, 0)
        AddLinje(l, -mm(1.5), l, mm(1.5))
        AddText(sText, l / 2, -mm(1), AlignHorizontalText, AlignVerticalText)
        m_eKlick = enumKlick.eRuta
    End Sub
#End Region

#Region "Måttlinjer och axlar"
    ''' <summary>A dimension line along x, length times scale; see MattLinjexy.</summary>
    Public Sub Mattlinje(ByVal scale As Single, ByVal fLengd As Single, Optional ByVal bmm As Boolean = False)
        MattLinjexy(scale, fLengd, 0, 0, bmm)
    End Sub

    ''' <summary>
    ''' A dimension line from the origin over (x, z) times scale, with ticks at the ends and its
    ''' length as text: in mm from a length in m, or as given when bmm (the length is already in
    ''' mm). iRad moves the line iRad rows of 8 paper mm away from the origin, below a line along
    ''' x and to the left of one along z, with extension lines back to the measured points.
    ''' </summary>
    Public Sub MattLinjexy(ByVal scale As Single, ByVal x As Single, ByVal z As Single, Optional ByVal iRad As Integer = 0, Optional ByVal bmm As Boolean = False)
        Dim dx As Single = x * scale
        Dim dz As Single = z * scale
        Dim l As Single = CSng(Math.Sqrt(dx * dx + dz * dz))
        If l = 0 Then Exit Sub
        ' Unit normal: downward for a line along +x, to the left for one along +z.
        Dim nx As Single = -dz / l
        Dim nz As Single = dx / l
        Dim ox As Single = iRad * mm(8) * nx
        Dim oz As Single = iRad * mm(8) * nz
        If iRad <> 0 Then
            AddLinje(0, 0, ox, oz)
            AddLinje(dx, dz, dx + ox, dz + oz)
        End If
        AddLinje(ox, oz, ox + dx, oz + dz)
        ' At each end a short line across and an oblique tick.
        Dim ux As Single = dx / l
        Dim uz As Single = dz / l
        For Each t As Single In {0.0!, 1.0!}
            Dim px As Single = ox + t * dx
            Dim pz As Single = oz + t * dz
            AddLinje(px - mm(1.5) * nx, pz - mm(1.5) * nz, px + mm(1.5) * nx, pz + mm(1.5) * nz)
            AddLinje(px - mm(1) * (ux - nx), pz - mm(1) * (uz - nz), px + mm(1) * (ux - nx), pz + mm(1) * (uz - nz))
        Next
        Dim fLengd As Single = CSng(Math.Sqrt(x * x + z * z))
        If Not bmm Then fLengd *= 1000
        Dim sText As String = fLengd.ToString("0")
        Dim mx As Single = ox + dx / 2
        Dim mz As Single = oz + dz / 2
        If Math.Abs(dx) >= Math.Abs(dz) Then
            AddText(sText, mx, mz - mm(1), enumAlignHorizontalText.eCenter, enumAlignVerticalText.eBottom)
        Else
            AddText(sText, mx - mm(1), mz, enumAlignHorizontalText.eCenter, enumAlignVerticalText.eBottom, 270)
        End If
    End Sub

    ''' <summary>A horizontal axis from the origin, length times scale.</summary>
    Public Sub Xaxel(ByVal scale As Single, ByVal fLengd As Single)
        AddLinje(0, 0, fLengd * scale, 0)
    End Sub

    ''' <summary>
    ''' A horizontal axis from the origin, length times scale, divided into iTic parts: at each
    ''' division a tick fTicLangd long upward (a grid line when it spans the diagram) and below it
    ''' the value from 0 to fLengd; sEnhet after the end of the axis.
    ''' </summary>
    Public Sub Xaxel(ByVal scale As Single, ByVal fLengd As Single, ByVal iTic As Integer, ByVal fTicLangd As Single, ByVal sEnhet As String)
        Dim l As Single = fLengd * scale
        AddLinje(0, 0, l, 0)
        For k As Integer = 0 To iTic
            Dim x As Single = l * k / iTic
            AddLinje(x, 0, x, -fTicLangd)
            AddText((fLengd * k / iTic).ToString("0.##"), x, mm(1), enumAlignHorizontalText.eCenter, enumAlignVerticalText.eTop)
        Next
        If sEnhet <> Nothing Then AddText(sEnhet, l + mm(3), 0, enumAlignHorizontalText.eLeft, enumAlignVerticalText.eMiddle)
    End Sub

    ''' <summary>A vertical axis from the origin downward, length times scale.</summary>
    Public Sub Yaxel(ByVal scale As Single, ByVal fLengd As Single)
        AddLinje(0, 0, 0, fLengd * scale)
    End Sub

    ''' <summary>
    ''' The value axis of a diagram, from the origin to the value fLengd (times skala), divided
    ''' into iTic parts with the value at each division; fTicLangd > 0 draws the ticks that long to
    ''' the right (grid lines), else short ticks to the left. A diagram's curve is drawn with z =
    ''' value times its scale. The lengths clsSkalan gives for emoment, eas and eas2 are negative,
    ''' so these axes are drawn the opposite way; for emoment and eas the sign of the figures is
    ''' turned back too (for eas2 the curve's scale is negated instead). DiagramTyp is set first.
    ''' </summary>
    Public Sub Zaxel(ByVal skala As Single, ByVal iTic As Integer, ByVal fLengd As Single, Optional ByVal fTicLangd As Single = 0)
        Dim zEnd As Single = fLengd * skala
        Dim fTecken As Single = 1
        Select Case DiagramTyp
            Case enumDiagramTyp.emoment, enumDiagramTyp.eas
                zEnd = -zEnd
                fTecken = -1
            Case enumDiagramTyp.eas2
                zEnd = -zEnd
        End Select
        AddLinje(0, 0, 0, zEnd)
        If iTic <= 0 Then Exit Sub
        Dim bHoger As Boolean = (m_eAlignZMattLinjeText = enumAlignZMattLinjeText.eRight)
        For k As Integer = 0 To iTic
            Dim z As Single = zEnd * k / iTic
            If fTicLangd > 0 Then
                AddLinje(0, z, fTicLangd, z)
            Else
                AddLinje(-mm(1.5), z, 0, z)
            End If
            Dim sValue As String = (fTecken * fLengd * k / iTic).ToString("0.##")
            If bHoger Then
                AddText(sValue, mm(2), z, enumAlignHorizontalText.eLeft, enumAlignVerticalText.eMiddle)
            Else
                AddText(sValue, -mm(2), z, enumAlignHorizontalText.eRight, enumAlignVerticalText.eMiddle)
            End If
        Next
    End Sub

    ''' <summary>
    ''' A diagram curve through (x(i) times xscale, z(i) times zscale) from the axis at the origin;
    ''' Klickad hits the area between axis and curve and gives the curve's value in zvalue.
    ''' </summary>
    Public Sub Diagram(ByVal eTyp As enumDiagramTyp, ByVal xscale As Single, ByVal zscale As Single, ByVal x As List(Of Single), ByVal z As List(Of Single))
        DiagramPunkter(eTyp, zscale, Punkter(x, z, x.Count, xscale, zscale))
    End Sub

    Public Sub Diagram(ByVal eTyp As enumDiagramTyp, ByVal xscale As Single, ByVal zscale As Single, ByVal n As Integer, ByVal x() As Single, ByVal z() As Single)
        DiagramPunkter(eTyp, zscale, Punkter(x, z, n, xscale, zscale))
    End Sub

    Private Sub DiagramPunkter(ByVal eTyp As enumDiagramTyp, ByVal zscale As Single, ByVal p() As PointF)
        DiagramTyp = eTyp
        m_zSkala = zscale
        AddElement(enumElement.eLinje, p)
        m_eKlick = enumKlick.eDiagram
    End Sub
#End Region

#Region "Symboler och text"
    ''' <summary>
    ''' A support at the origin, by its type letter: "I" fixed, "P" column, "V" wall, "F" free end,
    ''' "X" a cross, else ("S") a hinged support.
    ''' </summary>
    Public Sub Upplag(ByVal lId As Integer, ByVal sTyp As String)
        Id = lId
        bUpplag = True
        Dim s As Single = mm(4)
        Select Case sTyp
            Case "I"
                AddElement(enumElement.eYta, {New PointF(-s / 2, 0), New PointF(s / 2, 0), New PointF(s / 2, s / 3), New PointF(-s / 2, s / 3)}).Fylld = True
            Case "P"
                AddElement(enumElement.eYta, {New PointF(-s / 4, -s / 4), New PointF(s / 4, -s / 4), New PointF(s / 4, s / 4), New PointF(-s / 4, s / 4)}).Fylld = True
            Case "V"
                AddElement(enumElement.eYta, {New PointF(-s / 6, 0), New PointF(s / 6, 0), New PointF(s / 6, s), New PointF(-s / 6, s)}).Fylld = True
            Case "F"
                AddCirkel(0, 0, s / 5, False)
            Case "X"
                AddLinje(-s / 3, -s / 3, s / 3, s / 3)
                AddLinje(-s / 3, s / 3, s / 3, -s / 3)
            Case Else
                AddLinje(0, 0, s / 2, s, -s / 2, s, 0, 0)
                AddLinje(-s * 0.7!, s, s * 0.7!, s)
        End Select
        m_eKlick = enumKlick.eRuta
    End Sub

    ''' <summary>
    ''' A load Force (Typ, Vanster, Hoger) on a beam, start and length (utbredning) along x times
    ''' xscale, its size times fscale upward from the origin: arrows down onto the beam and the
    ''' size as text above.
    ''' </summary>
    Public Sub last(ByVal lId As Integer, ByVal xscale As Single, ByVal fscale As Single, ByVal Force As Object, ByVal fStart As Single, ByVal fUtbredning As Single)
        Id = lId
        bLast = True
        Dim sTyp As String = Force.Typ.ToString()
        Dim fV As Single = CSng(Force.Vanster.num)
        Dim fH As Single = fV
        If sTyp = "Trapets" Then fH = CSng(Force.Hoger.num)
        Dim x1 As Single = fStart * xscale
        Dim x2 As Single = (fStart + fUtbredning) * xscale
        Dim hV As Single = Math.Abs(fV) * fscale
        Dim hH As Single = Math.Abs(fH) * fscale
        Select Case sTyp
            Case "Punktkraft"
                Pil(x1, Math.Max(hV, mm(6)))
                AddText("P=" & fV.ToString("0.##"), x1, -Math.Max(hV, mm(6)) - mm(1), enumAlignHorizontalText.eCenter, enumAlignVerticalText.eBottom)
            Case "Punktmoment"
                Dim r As Single = mm(4)
                Dim p As New List(Of PointF)
                For v As Integer = 30 To 330 Step 20
                    p.Add(New PointF(x1 + r * CSng(Math.Cos(v * Math.PI / 180)), -r * CSng(Math.Sin(v * Math.PI / 180))))
                Next
                AddElement(enumElement.eLinje, p.ToArray())
                AddText("M=" & fV.ToString("0.##"), x1, -r - mm(1), enumAlignHorizontalText.eCenter, enumAlignVerticalText.eBottom)
            Case Else
                AddElement(enumElement.eLinje, {New PointF(x1, 0), New PointF(x1, -hV), New PointF(x2, -hH), New PointF(x2, 0)})
                Pil(x1, hV)
                Pil(x2, hH)
                Dim sText As String = "q=" & fV.ToString("0.##")
                If sTyp = "Trapets" Then sText &= "/" & fH.ToString("0.##")
                AddText(sText, (x1 + x2) / 2, -Math.Max(hV, hH) - mm(1), enumAlignHorizontalText.eCenter, enumAlignVerticalText.eBottom)
        End Select
        m_eKlick = enumKlick.eRuta
    End Sub

    Private Sub Pil(ByVal x As Single, ByVal h As Single)
        AddLinje(x, -h, x, 0)
        AddLinje(x - mm(1), -mm(2), x, 0, x + mm(1), -mm(2))
    End Sub

    ''' <summary>A text at the origin that Klickad hits.</summary>
    Public Sub KlickText(ByVal lId As Integer, ByVal sText As String)
        Id = lId
        bKlickText = True
        AddText(sText, 0, 0, AlignHorizontalText, AlignVerticalText)
        m_eKlick = enumKlick.eRuta
    End Sub

    ''' <summary>Row iRad of a legend: a line in LineColour and the text after it.</summary>
    Public Sub Legend(ByVal iRad As Integer, ByVal sText As String)
        Dim z As Single = iRad * Textstorlek * 1.6! + Textstorlek * 0.8!
        AddLinje(0, z, mm(8), z).Tjocklek = 3
        AddText(sText, mm(10), z, enumAlignHorizontalText.eLeft, enumAlignVerticalText.eMiddle)
    End Sub

    ''' <summary>A frame round legend rows 0 to iRad, as wide as row text sText needs.</summary>
    Public Sub LegendRam(ByVal iRad As Integer, ByVal sText As String)
        Dim b As Single = mm(12) + TextBredd(sText, Textstorlek)
        Dim h As Single = (iRad + 1) * Textstorlek * 1.6!
        AddLinje(-mm(2), -mm(1), b, -mm(1), b, h + mm(1), -mm(2), h + mm(1), -mm(2), -mm(1))
    End Sub

    Private Shared Function TextBredd(ByVal sText As String, ByVal fStorlek As Single) As Single
        Return If(sText, "").Length * fStorlek * 0.6!
    End Function
#End Region

#Region "Transformation"
    ''' <summary>
    ''' Turns the object round its origin with the coordinate transformation oTrnKrd (a clsTrnKrd):
    ''' local to global (fTrnKrdLG), or fTrnKrdGL when bGL.
    ''' </summary>
    Public Sub Transform(ByVal oTrnKrd As Object, ByVal bGL As Boolean)
        m_TrnKrd = oTrnKrd
        bTransform = True
        Dim x1 As Single = 1, z1 As Single = 0, x2 As Single = 0, z2 As Single = 1
        If bGL Then
            oTrnKrd.fTrnKrdGL(x1, z1)
            oTrnKrd.fTrnKrdGL(x2, z2)
        Else
            oTrnKrd.fTrnKrdLG(x1, z1)
            oTrnKrd.fTrnKrdLG(x2, z2)
        End If
        m_Rot = {x1, x2, z1, z2}
    End Sub

    Private Function Papper(ByVal p As PointF) As PointF
        Return New PointF(xstartpaper + xstartgeom + m_Rot(0) * p.X + m_Rot(1) * p.Y,
                          zstartpaper + zstartgeom + m_Rot(2) * p.X + m_Rot(3) * p.Y)
    End Function
#End Region

#Region "Rita"
    ''' <summary>
    ''' Draws the object on g (a form's PictureBox or a printed page). bFyll fills the areas;
    ''' bSvartVit draws lines and text black and areas light grey.
    ''' </summary>
    Public Sub Plot(ByVal g As Graphics, Optional ByVal bFyll As Boolean = True, Optional ByVal bSvartVit As Boolean = False)
        Dim cLinje As Color = If(bSvartVit, Color.Black, Farg(LineColour))
        Dim cFyll As Color = If(bSvartVit, Color.LightGray, Farg(m_FillColour))
        Dim fBredd As Single = Math.Max(1, CInt(LinjeTjocklek))
        For Each el As clsElement In m_Element
            Dim c As Color = cLinje
            If Not el.Farg.IsEmpty AndAlso Not bSvartVit Then c = el.Farg
            Using pen As New Pen(c, If(el.Tjocklek > 0, el.Tjocklek, fBredd))
                Select Case el.Typ
                    Case enumElement.eLinje
                        Dim p() As PointF = Array.ConvertAll(el.Punkter, AddressOf Papper)
                        If p.Length > 1 Then g.DrawLines(pen, p)
                    Case enumElement.eYta
                        Dim p() As PointF = Array.ConvertAll(el.Punkter, AddressOf Papper)
                        If p.Length > 2 Then
                            If el.Fylld Then
                                Using b As New SolidBrush(c)
                                    g.FillPolygon(b, p)
                                End Using
                            ElseIf bFyll AndAlso Fill AndAlso m_bFillColour Then
                                Using b As New SolidBrush(cFyll)
                                    g.FillPolygon(b, p)
                                End Using
                            End If
                            g.DrawPolygon(pen, p)
                        ElseIf p.Length = 2 Then
                            g.DrawLines(pen, p)
                        End If
                    Case enumElement.eCirkel
                        Dim p As PointF = Papper(el.Punkter(0))
                        Dim r As Single = el.Radie
                        If el.Fylld AndAlso bFyll Then
                            Using b As New SolidBrush(If(m_bFillColour, cFyll, c))
                                g.FillEllipse(b, p.X - r, p.Y - r, 2 * r, 2 * r)
                            End Using
                        End If
                        g.DrawEllipse(pen, p.X - r, p.Y - r, 2 * r, 2 * r)
                    Case enumElement.eText
                        RitaText(g, el.Text, Papper(el.Punkter(0)), el.Storlek, el.HAlign, el.VAlign, el.Vinkel, c)
                End Select
            End Using
        Next
        If text <> Nothing Then
            RitaText(g, text, Papper(New PointF(0, 0)), Textstorlek, AlignHorizontalText, AlignVerticalText, 0, cLinje)
        End If
    End Sub

    Private Shared Sub RitaText(ByVal g As Graphics, ByVal sText As String, ByVal p As PointF, ByVal fStorlek As Single, ByVal eH As enumAlignHorizontalText, ByVal eV As enumAlignVerticalText, ByVal fVinkel As Single, ByVal c As Color)
        Using f As New Font(FontFamily.GenericSansSerif, fStorlek, FontStyle.Regular, GraphicsUnit.World), b As New SolidBrush(c)
            Dim storlek As SizeF = g.MeasureString(sText, f, PointF.Empty, StringFormat.GenericTypographic)
            Dim x As Single = 0
            Dim z As Single = 0
            Select Case eH
                Case enumAlignHorizontalText.eCenter : x = -storlek.Width / 2
                Case enumAlignHorizontalText.eRight : x = -storlek.Width
            End Select
            Select Case eV
                Case enumAlignVerticalText.eBaseline
                    z = -fStorlek * f.FontFamily.GetCellAscent(f.Style) / f.FontFamily.GetEmHeight(f.Style)
                Case enumAlignVerticalText.eBottom : z = -storlek.Height
                Case enumAlignVerticalText.eMiddle : z = -storlek.Height / 2
            End Select
            Dim st As GraphicsState = g.Save()
            g.TranslateTransform(p.X, p.Y)
            If fVinkel <> 0 Then g.RotateTransform(fVinkel)
            g.DrawString(sText, f, b, x, z, StringFormat.GenericTypographic)
            g.Restore(st)
        End Using
    End Sub

    ''' <summary>The colour of an enumFarg member, by its name.</summary>
    Private Shared Function Farg(ByVal eFarg As enumFarg) As Color
        Dim sNamn As String = [Enum].GetName(GetType(enumFarg), eFarg)
        Select Case sNamn
            Case "eGrey" : Return Color.Gray
            Case "eLGrey" : Return Color.Silver
            Case "eSand" : Return Color.Khaki
            Case "eLera" : Return Color.Peru
            Case "e110" : Return Color.DarkRed
            Case "e100" : Return Color.Red
            Case "e90" : Return Color.OrangeRed
            Case "e80" : Return Color.Orange
            Case "e70" : Return Color.Gold
            Case "e60" : Return Color.Yellow
            Case "e50" : Return Color.YellowGreen
            Case "e40" : Return Color.LimeGreen
            Case "e30" : Return Color.DeepSkyBlue
            Case "e20" : Return Color.DodgerBlue
            Case "e10" : Return Color.Blue
        End Select
        If sNamn.StartsWith("eUtnGrd") Then
            Dim n As Integer = Math.Min(255, CInt(sNamn.Substring(7)))
            Return Color.FromArgb(n, n, n)
        End If
        Return Color.FromName(sNamn.Substring(1))
    End Function
#End Region

#Region "Klickad"
    ''' <summary>
    ''' True when the point (x, z), relative to the origin, hits the object: inside an area, near a
    ''' line, within a symbol or text, or between a diagram's axis and curve. Objects that only
    ''' show (dimension lines, axes, frames, plain text) are never hit.
    ''' </summary>
    Public Function Klickad(ByVal x As Single, ByVal z As Single) As Boolean
        Dim tol As Single = Math.Max(3, mm(0.8))
        Select Case m_eKlick
            Case enumKlick.eYta
                For Each el As clsElement In m_Element
                    If el.Typ = enumElement.eYta AndAlso Inuti(el.Punkter, x, z) Then Return True
                Next
            Case enumKlick.eLinje
                For i As Integer = 0 To m_Element.Count - 1
                    Dim p() As PointF = m_Element(i).Punkter
                    For j As Integer = 0 To p.Length - 2
                        If Avstand(p(j), p(j + 1), x, z) <= tol Then
                            If m_Varden IsNot Nothing Then
                                m_zvalue = m_Varden(i)
                                m_zSkala = 1
                            End If
                            Return True
                        End If
                    Next
                Next
            Case enumKlick.eRuta
                Dim r As RectangleF = Ruta()
                r.Inflate(tol, tol)
                Return r.Contains(x, z)
            Case enumKlick.eDiagram
                Dim p() As PointF = m_Element(0).Punkter
                For j As Integer = 0 To p.Length - 2
                    Dim x1 As Single = Math.Min(p(j).X, p(j + 1).X)
                    Dim x2 As Single = Math.Max(p(j).X, p(j + 1).X)
                    If x >= x1 AndAlso x <= x2 Then
                        Dim zKurva As Single = p(j).Y
                        If x2 > x1 Then zKurva = p(j).Y + (p(j + 1).Y - p(j).Y) * (x - p(j).X) / (p(j + 1).X - p(j).X)
                        If z >= Math.Min(0, zKurva) - tol AndAlso z <= Math.Max(0, zKurva) + tol Then
                            m_zvalue = zKurva
                            Return True
                        End If
                    End If
                Next
        End Select
        Return False
    End Function

    ' The rectangle round all elements, texts taken at their height and estimated width.
    Private Function Ruta() As RectangleF
        Dim x1 As Single = Single.MaxValue, z1 As Single = Single.MaxValue
        Dim x2 As Single = Single.MinValue, z2 As Single = Single.MinValue
        For Each el As clsElement In m_Element
            Dim pts As New List(Of PointF)(el.Punkter)
            If el.Typ = enumElement.eCirkel Then
                pts.Add(New PointF(el.Punkter(0).X - el.Radie, el.Punkter(0).Y - el.Radie))
                pts.Add(New PointF(el.Punkter(0).X + el.Radie, el.Punkter(0).Y + el.Radie))
            ElseIf el.Typ = enumElement.eText Then
                Dim b As Single = TextBredd(el.Text, el.Storlek)
                Dim x0 As Single = el.Punkter(0).X - If(el.HAlign = enumAlignHorizontalText.eCenter, b / 2, If(el.HAlign = enumAlignHorizontalText.eRight, b, 0))
                pts.Add(New PointF(x0, el.Punkter(0).Y - el.Storlek))
                pts.Add(New PointF(x0 + b, el.Punkter(0).Y + el.Storlek))
            End If
            For Each p As PointF In pts
                x1 = Math.Min(x1, p.X) : z1 = Math.Min(z1, p.Y)
                x2 = Math.Max(x2, p.X) : z2 = Math.Max(z2, p.Y)
            Next
        Next
        Return RectangleF.FromLTRB(x1, z1, x2, z2)
    End Function

    Private Shared Function Inuti(ByVal p() As PointF, ByVal x As Single, ByVal z As Single) As Boolean
        Dim bInuti As Boolean = False
        Dim j As Integer = p.Length - 1
        For i As Integer = 0 To p.Length - 1
            If (p(i).Y > z) <> (p(j).Y > z) AndAlso
                x < (p(j).X - p(i).X) * (z - p(i).Y) / (p(j).Y - p(i).Y) + p(i).X Then
                bInuti = Not bInuti
            End If
            j = i
        Next
        Return bInuti
    End Function

    Private Shared Function Avstand(ByVal a As PointF, ByVal b As PointF, ByVal x As Single, ByVal z As Single) As Single
        Dim dx As Single = b.X - a.X
        Dim dz As Single = b.Y - a.Y
        Dim t As Single = 0
        If dx * dx + dz * dz > 0 Then t = Math.Max(0, Math.Min(1, ((x - a.X) * dx + (z - a.Y) * dz) / (dx * dx + dz * dz)))
        Dim ex As Single = a.X + t * dx - x
        Dim ez As Single = a.Y + t * dz - z
        Return CSng(Math.Sqrt(ex * ex + ez * ez))
    End Function
#End Region

End Class
