' Builds an ASCII DXF drawing as an ordered list of group-code and value rows in dxfFil, then
' closes it and either writes it out or returns it. Setting FilePath clears the buffer, writes the
' HEADER and TABLES sections and opens ENTITIES. Skala, PapperSize and the Text sizes must
' therefore be set first, because the tables read them at that moment. The Draw methods then
' append LINE, POLYLINE, CIRCLE, ARC and TEXT entities, each tagged with the layer and line type
' held in the private fields. Every coordinate passes through xskalad and yskalad, which add
' margin and offset and apply the scale. One call to writefile or GetDxfFile, after all drawing,
' ends ENTITIES and appends EOF.
Option Strict Off
Option Explicit On
Imports System.math
Public Class clsDxf

    ''' <summary>
    ''' Helper objects exposed to callers; Mattlinje and NamnRuta are drawn through MattLinjeDraw
    ''' and DrawNamnRuta, which hand them this instance.
    ''' </summary>
    Public Mattlinje As New clsMattLinje
    Public Vinkel As New clsVinkel
    Public NamnRuta As New clsRitningNamnRuta
    ''' <summary>
    ''' Holds the position, size, alignment, width factor and angle that the DrawText properties
    ''' read, so callers set its members before assigning the string; its Modellskala is kept equal
    ''' to mModellSkala.
    ''' </summary>
    Public Text As New clsDrawText

    ''' <summary>
    ''' Name and color pair for one LAYER table entry; its position in LayerList is the index that
    ''' the Layer property stores and SetLayer looks up.
    ''' </summary>
    Class clsDxfLayer
        Public Text As String
        Public Color As Short


        Sub New(text As String, color As Short)
            Me.Text = text
            Me.Color = color
        End Sub
    End Class
    ''' <summary>
    ''' Receives every row of the file in order, each AdRow call appending one line; rows are added
    ''' in pairs, group code first and value second.
    ''' </summary>
    Private dxfFil As New clsFileXMLBuffert
	''' <summary>
	''' Index into LayerList, set through Layer; the default 1 selects "Geometri".
	''' </summary>
	Private mlayer As Short = 1
    Private mColor As Short = 1
	Private mLineThicknes As enumDXF_LineThicknes
	Private mLineType As enumDXF_LineType
    Private mPapperOffsetX As Integer
    Private mPapperOffsetY As Integer
    Private mSkala As enumDXF_Skala
    ''' <summary>
    ''' Factor applied to drawing coordinates and radii when mbSkala is on: 1 for model-file scales,
    ''' 1/N for paper scales.
    ''' </summary>
    Private mGeometriSkala As Single = 1
    ''' <summary>
    ''' Multiplier for margins and text-style heights: N for model-file scales, 1 for paper scales.
    ''' </summary>
    Private mModellSkala As Short = 50
    ''' <summary>
    ''' When set, coordinates are written unchanged, without margin, offset or scale, and the
    ''' linetype scale is 1.
    ''' </summary>
    Private mbIngenSkala As Boolean
    ''' <summary>
    ''' Forces half thickness (0.18) in SetLineThicknes whatever mLineThicknes holds.
    ''' </summary>
    Private mbLineThicknes_Halv As Boolean
    ''' <summary>
    ''' On by default; when off, xskalad and yskalad still add margin and offset but skip
    ''' GeometriSkala, and skalad leaves lengths unscaled.
    ''' </summary>
    Private mbSkala As Boolean = True
    Private mPapperSizeWidth As Integer
    Private mPapperSizeHeight As Integer
    ''' <summary>
    ''' Margins in paper millimetres set by PapperSize; they are multiplied by mModellSkala when
    ''' added to coordinates.
    ''' </summary>
    Private mMarginalx As Single = 0
    Private mMarginaly As Single = 0

    ''' <summary>
    ''' Clip window for DrawPolyLineWindow: x runs from -mxWindowMin to mxWindowMax, so xWindowMin
    ''' is a distance to the left of zero, and y runs from -myWindow/2 to +myWindow/2.
    ''' </summary>
    Private mxWindowMax As Single
    Private mxWindowMin As Single
    Private myWindow As Single 'höjd

    ''' <summary>
    ''' Filled once in the constructor; its order fixes the numeric layer indices used by Layer.
    ''' </summary>
    Private LayerList As New Generic.List(Of clsDxfLayer)

    ''' <summary>
    ''' Builds the layer list that SetTablelayer writes and SetLayer indexes. With bWebbTruss only
    ''' the first five layers, indices 0 to 4, exist, so a Layer value above 4 would not index an
    ''' entry and SetLayer would throw. The -1 color follows the DXF rule that a negative layer
    ''' color marks the layer as off.
    ''' </summary>
    Public Sub New(Optional ByVal bWebbTruss As Boolean = False)

        ' Keeps Text's scale in step with the default model scale; the Skala setter does the same
        ' on each change.
        Text.Modellskala = mModellSkala

        mLineThicknes = enumDXF_LineThicknes.eDXF_LineThicknes_hel
        mLineType = enumDXF_LineType.eDXF_LineType_solid

        mMarginalx = 0
        mMarginaly = 0

        LayerList.Add(New clsDxfLayer("0", 7))
        LayerList.Add(New clsDxfLayer("Geometri", 1))
        LayerList.Add(New clsDxfLayer("Text", 2))
        LayerList.Add(New clsDxfLayer("Kaplista", 3))
        LayerList.Add(New clsDxfLayer("Jigg", 4))
        If bWebbTruss = False Then
            LayerList.Add(New clsDxfLayer("Kontroll", -1))
            LayerList.Add(New clsDxfLayer("Haltagning", 6))
            LayerList.Add(New clsDxfLayer("Armering", 7))
            LayerList.Add(New clsDxfLayer("Lager08", 8))
            LayerList.Add(New clsDxfLayer("Lager09", 9))
            LayerList.Add(New clsDxfLayer("Lager10", 10))
        End If

    End Sub

    ''' <summary>
    ''' Selects a layer and restores solid, full-thickness, scaled drawing with no paper offset;
    ''' mbLineThicknes_Halv, mbIngenSkala and the color are left as they were.
    ''' </summary>
    WriteOnly Property DefaultLineSetup() As enumDXF_Layers
        Set(ByVal Value As enumDXF_Layers)

            Layer = Value

            mLineThicknes = enumDXF_LineThicknes.eDXF_LineThicknes_hel
            mLineType = enumDXF_LineType.eDXF_LineType_solid
            mbSkala = True
            mPapperOffsetX = 0
            mPapperOffsetY = 0

        End Set
    End Property

    ''' <summary>
    ''' Setting the path is the step that begins a drawing, so Skala, PapperSize and the Text sizes
    ''' are set before it; reading returns the buffer's path.
    ''' </summary>
    Property FilePath() As String
        Get
            Return dxfFil.FilePath
        End Get
        Set(ByVal Value As String)

            ' Assigning a path restarts the drawing: the buffer is cleared and anything drawn
            ' earlier is dropped.
            dxfFil.FilePath = Value
            With dxfFil
                .Clear()
                .AdRow("0")
                .AdRow("SECTION")
                .AdRow("2")
                .AdRow("HEADER")
                ' $ACADVER AC1009 selects the DXF format level, and $MEASUREMENT 1 marks the
                ' drawing as metric.
                .AdRow("9")
                .AdRow("$ACADVER")
                .AdRow("1")
                .AdRow("AC1009")
                .AdRow("9")
                .AdRow("$MEASUREMENT")
                .AdRow("70")
                .AdRow("1")
                .AdRow("0")
                .AdRow("ENDSEC")

            End With
            ' TABLES sits between HEADER and ENTITIES. It reads mModellSkala, Modellfil and the
            ' paper size at this moment, so later changes to Skala or PapperSize do not reach the
            ' style heights or the viewport.
            SetTables()

            ' ENTITIES is left open here; the Draw methods append to it, and writefile or
            ' GetDxfFile writes its ENDSEC.
            With dxfFil
                .AdRow("0")
                .AdRow("SECTION")
                .AdRow("2")
                .AdRow("ENTITIES")
            End With

        End Set
    End Property

    ''' <summary>
    ''' Chooses the pair of factors that xskalad, yskalad, skalad, SetLineType and the text styles
    ''' use.
    ''' </summary>
    Property Skala() As enumDXF_Skala
        Get
            Return mSkala
        End Get
        Set(ByVal Value As enumDXF_Skala)
            mSkala = Value
            ' Model-file scales keep geometry at full size and enlarge margins and text by N: 1:50
            ' Modellfil gives GeometriSkala 1 and ModellSkala 50. Paper scales shrink the geometry
            ' instead: 1:50 gives GeometriSkala 0.02 and ModellSkala 1, so a 1000 mm member
            ' becomes 20 paper units.
            Select Case Value
                Case enumDXF_Skala.eDXF_1_10_Modellfil
                    mGeometriSkala = 1
                    mModellSkala = 10
                Case enumDXF_Skala.eDXF_1_50_Modellfil
                    mGeometriSkala = 1
                    mModellSkala = 50
                Case enumDXF_Skala.eDXF_1_100_Modellfil
                    mGeometriSkala = 1
                    mModellSkala = 100

                Case enumDXF_Skala.eDXF_1_10
                    mGeometriSkala = 1 / 10
                    mModellSkala = 1
                Case enumDXF_Skala.eDXF_1_20
                    mGeometriSkala = 1 / 20
                    mModellSkala = 1
                Case enumDXF_Skala.eDXF_1_30
                    mGeometriSkala = 1 / 30
                    mModellSkala = 1
                Case enumDXF_Skala.eDXF_1_40
                    mGeometriSkala = 1 / 40
                    mModellSkala = 1
                Case enumDXF_Skala.eDXF_1_50
                    mGeometriSkala = 1 / 50
                    mModellSkala = 1
                Case enumDXF_Skala.eDXF_1_60
                    mGeometriSkala = 1 / 60
                    mModellSkala = 1
                Case enumDXF_Skala.eDXF_1_70
                    mGeometriSkala = 1 / 70
                    mModellSkala = 1
                Case enumDXF_Skala.eDXF_1_80
                    mGeometriSkala = 1 / 80
                    mModellSkala = 1
                Case enumDXF_Skala.eDXF_1_90
                    mGeometriSkala = 1 / 90
                    mModellSkala = 1
                Case enumDXF_Skala.eDXF_1_100
                    mGeometriSkala = 1 / 100
                    mModellSkala = 1
            End Select
            ' A value not listed in the Select is still stored in mSkala but leaves both factors
            ' as they were.
            Text.Modellskala = mModellSkala
        End Set
    End Property
    ''' <summary>
    ''' Picks the paper scale, in steps of ten, for the ratio xmax / xw_paper. CInt first rounds the
    ''' ratio to the nearest whole number, halves to even. For example, 11800 / 400 = 29.5 rounds to
    ''' 30 and gives 1:40, while 11700 / 400 = 29.25 rounds to 29 and gives 1:30. Ratios of 90 and
    ''' above give 1:100. The result is only returned; the caller assigns it to Skala.
    ''' </summary>
    Function GetSkala(ByVal xw_paper As Single, ByVal xmax As Single) As enumDXF_Skala 'Mindre än
        Dim i As Integer

        i = CInt(xmax / xw_paper)
        Select Case i
            Case Is < 10
                GetSkala = enumDXF_Skala.eDXF_1_10
            Case Is < 20
                GetSkala = enumDXF_Skala.eDXF_1_20
            Case Is < 30
                GetSkala = enumDXF_Skala.eDXF_1_30
            Case Is < 40
                GetSkala = enumDXF_Skala.eDXF_1_40
            Case Is < 50
                GetSkala = enumDXF_Skala.eDXF_1_50
            Case Is < 60
                GetSkala = enumDXF_Skala.eDXF_1_60
            Case Is < 70
                GetSkala = enumDXF_Skala.eDXF_1_70
            Case Is < 80
                GetSkala = enumDXF_Skala.eDXF_1_80
            Case Is < 90
                GetSkala = enumDXF_Skala.eDXF_1_90
            Case Else
                GetSkala = enumDXF_Skala.eDXF_1_100
        End Select
    End Function
    ''' <summary>
    ''' Sets mbIngenSkala; nothing in this class clears it again, DefaultLineSetup included.
    ''' </summary>
    WriteOnly Property IngenSkala() As Boolean
        Set(ByVal bValue As Boolean)
            mbIngenSkala = bValue
        End Set
    End Property

    ''' <summary>
    ''' Sets mbSkala; DefaultLineSetup turns it back on.
    ''' </summary>
    WriteOnly Property AnvandSkala() As Boolean
        Set(ByVal Value As Boolean)
            mbSkala = Value
        End Set
    End Property


    ''' <summary>
    ''' True only for the three model-file scales; SetTables then leaves out the VPORT table.
    ''' </summary>
    ReadOnly Property Modellfil() As Boolean
        Get
            Select Case mSkala
                Case enumDXF_Skala.eDXF_1_10_Modellfil
                    Return True
                Case enumDXF_Skala.eDXF_1_50_Modellfil
                    Return True
                Case enumDXF_Skala.eDXF_1_100_Modellfil
                    Return True
                Case Else
                    Return False
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Writing this overrides the factor chosen by Skala without changing mSkala or mModellSkala.
    ''' </summary>
    Property GeometriSkala() As Single
        Get
            Return mGeometriSkala
        End Get
        Set(ByVal Value As Single)
            mGeometriSkala = Value
        End Set
    End Property

    ''' <summary>
    ''' Label for the current scale; the model-file and paper variants of the same ratio give the
    ''' same label, and any other value falls to "1:100".
    ''' </summary>
    Function GetSkalaText() As String
        Select Case mSkala
            Case enumDXF_Skala.eDXF_1_10_Modellfil
                Return "1:10"
            Case enumDXF_Skala.eDXF_1_50_Modellfil
                Return "1:50"
            Case enumDXF_Skala.eDXF_1_100_Modellfil
                Return "1:100"
            Case enumDXF_Skala.eDXF_1_10
                Return "1:10"
            Case enumDXF_Skala.eDXF_1_20
                Return "1:20"
            Case enumDXF_Skala.eDXF_1_30
                Return "1:30"
            Case enumDXF_Skala.eDXF_1_40
                Return "1:40"
            Case enumDXF_Skala.eDXF_1_50
                Return "1:50"
            Case enumDXF_Skala.eDXF_1_60
                Return "1:60"
            Case enumDXF_Skala.eDXF_1_70
                Return "1:70"
            Case enumDXF_Skala.eDXF_1_80
                Return "1:80"
            Case enumDXF_Skala.eDXF_1_90
                Return "1:90"
            Case Else
                Return "1:100"
        End Select
    End Function

    ReadOnly Property Modellskala() As Integer
        Get
            Return mModellSkala
        End Get
    End Property
    ''' <summary>
    ''' Holds the usable width once PapperSize has removed the margins; assigning it directly
    ''' bypasses that subtraction.
    ''' </summary>
    Property PapperSizeWidth() As Integer
        Get
            PapperSizeWidth = mPapperSizeWidth
        End Get
        Set(ByVal Value As Integer)
            mPapperSizeWidth = Value
        End Set
    End Property

    ''' <summary>
    ''' Margin rounded to a whole number by CInt.
    ''' </summary>
    ReadOnly Property Marginalx() As Integer
        Get
            Return CInt(mMarginalx)
        End Get
    End Property
    Property PapperSizeHeight() As Integer
        Get
            PapperSizeHeight = mPapperSizeHeight
        End Get
        Set(ByVal Value As Integer)
            mPapperSizeHeight = Value
        End Set
    End Property
    ''' <summary>
    ''' Margin rounded to Short; yskalad reads this property in its scaled branch.
    ''' </summary>
    ReadOnly Property Marginaly() As Short
        Get
            Return CShort(mMarginaly)
        End Get
    End Property
    ''' <summary>
    ''' Extra shift added to every x coordinate after the margin, in output units and not multiplied
    ''' by any scale; DefaultLineSetup resets it to 0.
    ''' </summary>
    WriteOnly Property PapperOffsetX() As Integer
        Set(ByVal Value As Integer)

            mPapperOffsetX = Value

        End Set
    End Property
    WriteOnly Property PapperOffsetY() As Integer
        Set(ByVal Value As Integer)

            mPapperOffsetY = Value

        End Set
    End Property
    ''' <summary>
    ''' Stores the enum's numeric value as an index into LayerList, so the enum order has to match
    ''' the order in which the constructor adds the layers.
    ''' </summary>
    WriteOnly Property Layer() As enumDXF_Layers
        Set(ByVal Value As enumDXF_Layers)
            mlayer = CShort(Value)
        End Set

    End Property

    ''' <summary>
    ''' Read only by SetLineThicknes, which DrawCircle and DrawArc call; lines, polylines and text
    ''' carry no thickness.
    ''' </summary>
    WriteOnly Property LineThicknes() As enumDXF_LineThicknes
        Set(ByVal Value As enumDXF_LineThicknes)
            mLineThicknes = Value
        End Set
    End Property

    WriteOnly Property LineThicknes_Halv() As Boolean
        Set(ByVal bValue As Boolean)
            mbLineThicknes_Halv = bValue
        End Set
    End Property
    ''' <summary>
    ''' Read by SetLineType, which maps the three shown values to CONTINUOUS and the two ISO
    ''' linetypes defined in SetTableLtype.
    ''' </summary>
    WriteOnly Property LineType() As enumDXF_LineType
        Set(ByVal Value As enumDXF_LineType)
            mLineType = Value
        End Set
    End Property


    WriteOnly Property Color() As Integer
        Set(ByVal Value As Integer)
            mColor = CShort(Value)
        End Set
    End Property

    ''' <summary>
    ''' Right edge of the clip window, in drawing coordinates.
    ''' </summary>
    WriteOnly Property xWindowMax() As Single
        Set(ByVal val As Single)
            mxWindowMax = val
        End Set
    End Property


    ''' <summary>
    ''' Distance from zero to the left edge of the window; DrawPolyLineWindow negates it.
    ''' </summary>
    WriteOnly Property xWindowMin() As Single
        Set(ByVal val As Single)
            mxWindowMin = val
        End Set
    End Property


    ''' <summary>
    ''' Full window height, centred on y = 0.
    ''' </summary>
    WriteOnly Property yWindow() As Single
        Set(ByVal val As Single)
            myWindow = val
        End Set
    End Property


    ''' <summary>
    ''' Splits Geom into separate polylines at each element whose bStart is set and clips each run
    ''' to the window, using x and z of each element as the drawing's x and y. bStart is cleared on
    ''' the caller's objects, so a second call with the same array draws all points as one run. A
    ''' bStart on the first element flushes an empty run, which draws nothing.
    ''' </summary>
    Sub DrawPolyLineWindowGeom(ByRef Geom() As clsGeometri, ByVal Antal As Short)
        Dim ix As Short
        Dim cntv As Short
        Dim xv() As Single
        Dim yv() As Single

        ix = 0
        ' Sized Antal + 1 so that one run holding every point fits; the Short counters limit a run
        ' to 32767 points.
        ReDim xv(Antal), yv(Antal)
        For cntv = 0 To Antal - 1
            If Geom(cntv).bStart Then
                DrawPolyLineWindow(xv, yv, ix)
                ix = 0
                Geom(cntv).bStart = False
            End If
            xv(ix) = Geom(cntv).x
            yv(ix) = Geom(cntv).z
            ix = ix + 1
        Next
        ' Only the last run is flushed here, and an empty tail is skipped.
        If ix > 0 Then
            DrawPolyLineWindow(xv, yv, ix)
        End If
    End Sub
    ''' <summary>
    ''' Clips a polyline to the window and writes the points inside it as one POLYLINE. For each
    ''' segment it keeps the start vertex when that vertex lies inside. It then adds the points
    ''' where the segment crosses the vertical edges, then those where it crosses the horizontal
    ''' edges. After the loop the last vertex is added when it lies inside.
    ''' </summary>
    Sub DrawPolyLineWindow(ByRef x() As Single, ByRef y() As Single, ByRef Antal As Integer)
        '^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
        'Plottar area i frame
        '^^^^^^^^^^^^^^^^^^^^^^^^^^^^^^
        Dim ixmax, ixmin, iymax, iymin As Single
        Dim ixwmin, iywmin, ixwmax, iywmax As Single
        Dim xRet, x1, y1, x2, y2 As Single
        Dim cnt1, cnt1max, cnt2 As Integer
        Dim arx, aryc As New List(Of Single)
        Dim pxret, pyret As Single
        Dim bValue As Boolean

        ' With xWindowMin 500, xWindowMax 3000 and yWindow 1000, the window is x from -500 to 3000
        ' and y from -500 to 500.
        ixwmin = -mxWindowMin ' Fönsterkoordinater
        ixwmax = mxWindowMax
        iywmin = -myWindow / 2
        iywmax = myWindow / 2

        ' The bounding box starts at the first point, so Antal 0 still reads x(0), but the Antal >
        ' 0 test below then draws nothing.
        ixmax = x(0)
        ixmin = x(0)
        iymax = y(0)
        iymin = y(0)
        For cnt1 = 0 To Antal - 1
            ixmax = Math.Max(x(cnt1), ixmax)
            ixmin = Math.Min(x(cnt1), ixmin)
            iymax = Math.Max(y(cnt1), iymax)
            iymin = Math.Min(y(cnt1), iymin)
        Next
        'Kolla om något av kvadratens hörn finns innanför rektangeln
        bValue = (ixmax > ixwmin - -0.001 And ixmin < ixwmax + -0.001) And _
            (iymax > iywmin - -0.001 And iymin < iywmax + -0.001)
        ' Each bound is moved 0.001 inward (ixwmin - -0.001 is ixwmin + 0.001), so a value counts
        ' as inside only when it is inside by more than that. This is a pre-check that the extremes'
        ' box overlaps the window; the vertex and crossing tests below decide what is written.
        If bValue = True Then
            'Finns minst 1 punkt innanför fönstret
            'Plotta till dess att sträckan ligger innanför fönstret
            cnt1max = -1
            If Antal > 0 Then

                ' Stops at Antal - 2 so that cnt2 = cnt1 + 1 stays a valid index; the last vertex
                ' is tested after the loop.
                For cnt1 = 0 To Antal - 2
                    ' Strict test with the same 0.001 inward margin, so a vertex lying exactly on
                    ' an edge is not added by this test.
                    If x(cnt1) > ixwmin - -0.001 And x(cnt1) < ixwmax + -0.001 And y(cnt1) > iywmin - -0.001 And
                    y(cnt1) < iywmax + -0.001 Then
                        arx.Add(x(cnt1))
                        aryc.Add(y(cnt1))
                    End If
                    cnt2 = cnt1 + 1
                    ' When x decreases along the segment it reaches the xmax edge before the xmin
                    ' edge, so the crossings are added in that order; otherwise xmin comes first.
                    If x(cnt1) > x(cnt2) Then
                        If WindowClip(x(cnt1), y(cnt1), x(cnt2), y(cnt2), ixwmax, iywmin, ixwmax, iywmax,
                        enumWindowClip.eDXF_xmax_kant, pxret, pyret) Then
                            arx.Add(pxret)
                            aryc.Add(pyret)
                        End If
                        If WindowClip(x(cnt1), y(cnt1), x(cnt2), y(cnt2), ixwmin, iywmin, ixwmin, iywmax,
                        enumWindowClip.eDXF_xmin_kant, pxret, pyret) Then
                            arx.Add(pxret)
                            aryc.Add(pyret)
                        End If
                    Else
                        If WindowClip(x(cnt1), y(cnt1), x(cnt2), y(cnt2), ixwmin, iywmin, ixwmin, iywmax,
                        enumWindowClip.eDXF_xmin_kant, pxret, pyret) Then
                            arx.Add(pxret)
                            aryc.Add(pyret)
                        End If
                        If WindowClip(x(cnt1), y(cnt1), x(cnt2), y(cnt2), ixwmax, iywmin, ixwmax, iywmax,
                        enumWindowClip.eDXF_xmax_kant, pxret, pyret) Then
                            arx.Add(pxret)
                            aryc.Add(pyret)
                        End If
                    End If

                    ' The horizontal edges are tested after the vertical ones, the iywmin edge
                    ' first and then iywmax, so for one segment all x-edge crossings come before
                    ' its y-edge crossings in the list.
                    If y(cnt1) > y(cnt2) Then
                        If WindowClip(x(cnt1), y(cnt1), x(cnt2), y(cnt2), ixwmin, iywmin, ixwmax, iywmin,
                        enumWindowClip.eDXF_ymin_kant, pxret, pyret) Then
                            arx.Add(pxret)
                            aryc.Add(pyret)
                        End If
                        If WindowClip(x(cnt1), y(cnt1), x(cnt2), y(cnt2), ixwmin, iywmax, ixwmax, iywmax,
                        enumWindowClip.eDXF_ymax_kant, pxret, pyret) Then
                            arx.Add(pxret)
                            aryc.Add(pyret)
                        End If
                    Else
                        If WindowClip(x(cnt1), y(cnt1), x(cnt2), y(cnt2), ixwmin, iywmin, ixwmax, iywmin,
                        enumWindowClip.eDXF_ymax_kant, pxret, pyret) Then
                            arx.Add(pxret)
                            aryc.Add(pyret)
                        End If
                        If WindowClip(x(cnt1), y(cnt1), x(cnt2), y(cnt2), ixwmin, iywmax, ixwmax, iywmax,
                        enumWindowClip.eDXF_ymin_kant, pxret, pyret) Then
                            arx.Add(pxret)
                            aryc.Add(pyret)
                        End If
                    End If
                Next
                ' Last vertex, which the loop never tests as a start point.
                cnt2 = Antal - 1
                If x(cnt2) > ixwmin - -0.001 And x(cnt2) < ixwmax + -0.001 And y(cnt2) > iywmin - -0.001 And
                y(cnt2) < iywmax + -0.001 Then
                    arx.Add(x(cnt2))
                    aryc.Add(y(cnt2))
                End If
                ' If nothing qualified, the list overload still writes a POLYLINE header and
                ' SEQEND with no vertices.
                DrawPolyLine(arx, aryc)
            End If
        End If

    End Sub


    ''' <summary>
    ''' Decides whether the segment (x1,y1)-(x2,y2) meets the window edge
    ''' (xwmin,ywmin)-(xwmax,ywmax) and returns that point in xRet, yRet. caeMath.Skar fills xRet,
    ''' yRet and sTecken. The point is accepted only when sTecken is "Y" and the point lies within
    ''' the extent of both the segment and the edge.
    ''' </summary>
    Private Function WindowClip(ByRef x1 As Single, ByRef y1 As Single, ByRef x2 As Single, ByRef y2 As Single,
                            ByRef xwmin As Single, ByRef ywmin As Single, ByRef xwmax As Single, ByRef ywmax As Single,
                            ByRef eKant As enumWindowClip, ByRef xRet As Single, ByRef yRet As Single) As Boolean
        Dim bInom As Boolean
        Dim sTecken As String = Nothing
        Dim sStukTecken As String
        bInom = False
        caeMath.Skar(x1, y1, x2, y2, xwmin, ywmin, xwmax, ywmax, xRet, yRet, sTecken)
        If sTecken = "Y" Then
            ' (a - p) * (p - b) is positive when p lies between a and b and negative outside. With
            ' x1 0 and x2 10, xRet 5 gives 25 and is kept, while xRet 12 gives -24 and is
            ' rejected. The -0.001 limit also keeps a point sitting just at an end, so a crossing
            ' at a segment end or a window corner counts.
            If (x1 - xRet) * (xRet - x2) > -0.001 And (y1 - yRet) * (yRet - y2) > -0.001 Then
                If (xwmin - xRet) * (xRet - xwmax) > -0.001 And (ywmin - yRet) * (yRet - ywmax) > -0.001 Then
                    bInom = True
                End If
            End If
        End If

        ' xRet and yRet are ByRef and keep Skar's values even when False is returned.
        WindowClip = bInom

    End Function


    ''' <summary>
    ''' Splits at bStart the same way as DrawPolyLineWindowGeom, without clipping, and clears the
    ''' caller's bStart flags. The final run is always passed on, and DrawPolyLine ignores it when
    ''' empty.
    ''' </summary>
    Sub DrawPolyLineGeom(ByRef Geom() As clsGeometri, ByVal Antal As Integer)
        Dim ix As Short
        Dim cntv As Short
        Dim xv() As Single
        Dim yv() As Single

        ix = 0
        ReDim xv(Antal), yv(Antal)

        For cntv = 0 To Antal - 1

            If Geom(cntv).bStart Then
                DrawPolyLine(xv, yv, ix)
                ix = 0
                Geom(cntv).bStart = False
            End If

            xv(ix) = Geom(cntv).x
            yv(ix) = Geom(cntv).z
            ix = ix + 1
        Next
        DrawPolyLine(xv, yv, ix)
    End Sub

    ''' <summary>
    ''' Writes one POLYLINE whose 66 = 1 announces that VERTEX entities follow, then one VERTEX per
    ''' point and a closing SEQEND. Only the first Antal entries are used, and Antal 0 writes
    ''' nothing. Layer and line type come from the current settings and are repeated on every
    ''' vertex.
    ''' </summary>
    Sub DrawPolyLine(ByRef x() As Single, ByRef y() As Single, ByVal Antal As Integer)
        Dim Tvingad As String = Nothing
        If Antal > 0 Then

            With dxfFil
                .AdRow("0")
                .AdRow("POLYLINE")
                .AdRow("66")
                .AdRow("1")

                SetLayer()
                SetLineType()
            End With

            Dim i As Short
            For i = 0 To Antal - 1

                With dxfFil
                    .AdRow("0")
                    .AdRow("VERTEX")
                    SetLayer()
                    SetLineType()
                    .AdRow("10")    'Start Koordinater
                    ' xskalad and yskalad add margin and offset, apply the scale and format the
                    ' number with five decimals.
                    .AdRow(xskalad(x(i)))
                    .AdRow("20")
                    .AdRow(yskalad(y(i)))
                End With
            Next
            dxfFil.AdRow("0")
            dxfFil.AdRow("SEQEND")
        End If
    End Sub

    ''' <summary>
    ''' Produces the same output as the array overload from two lists. x.Count sets the number of
    ''' vertices, so y needs at least as many items, and an empty list still writes the header and
    ''' SEQEND.
    ''' </summary>
    Sub DrawPolyLine(ByRef x As Generic.List(Of Single), ByRef y As Generic.List(Of Single))
        Dim Tvingad As String = Nothing

        With dxfFil
            .AdRow("0")
            .AdRow("POLYLINE")
            .AdRow("66")
            .AdRow("1")

            SetLayer()
            SetLineType()
        End With

        Dim i As Short
        For i = 0 To x.Count - 1

            With dxfFil
                .AdRow("0")
                .AdRow("VERTEX")
                SetLayer()
                SetLineType()
                .AdRow("10")    'Start Koordinater
                .AdRow(xskalad(x(i)))
                .AdRow("20")
                .AdRow(yskalad(y(i)))
            End With
        Next
        dxfFil.AdRow("0")
        dxfFil.AdRow("SEQEND")

    End Sub

    ''' <summary>
    ''' Cross of width dx and height dy centred on (x0, y0), drawn as two LINE entities.
    ''' </summary>
    Sub DrawKryss(ByVal x0 As Single, ByVal y0 As Single, ByVal dx As Single, ByVal dy As Single)
        DrawLine(x0 - dx / 2, y0, x0 + dx / 2, y0, 1)
        DrawLine(x0, CSng(y0 - dy / 2), x0, CSng(y0 + dy / 2), 1)
    End Sub
    ''' <summary>
    ''' LINE with its start in groups 10/20 and its end in 11/21; unlike circles and arcs it writes
    ''' no 39 thickness.
    ''' </summary>
    Sub DrawLine(ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single,
                Optional ByVal mult As Single = 1)
        Dim Tvingad As String = Nothing

        With dxfFil
            .AdRow("0")
            .AdRow("LINE")
            SetLayer()
            SetLineType()
            .AdRow("10")    'Start Koordinater
            .AdRow(xskalad(x1))
            .AdRow("20")
            .AdRow(yskalad(y1))
            .AdRow("11")
            .AdRow(xskalad(x2))
            .AdRow("21")
            .AdRow(yskalad(y2))
        End With
    End Sub
    ''' <summary>
    ''' The centre goes through xskalad and yskalad, the radius through skalad, which follows
    ''' mbSkala but not mbIngenSkala. At 1:50 paper scale, for example, a radius of 100 is written
    ''' as 2.00000.
    ''' </summary>
    Sub DrawCircle(ByVal x As Single, ByVal y As Single, ByVal Radius As Single)

        With dxfFil
            .AdRow("0")
            .AdRow("CIRCLE")
            SetLayer()
            SetLineThicknes()
            SetLineType()
            .AdRow("10")    'Start Koordinater
            .AdRow(xskalad(x))
            .AdRow("20")
            .AdRow(yskalad(y))
            .AdRow("40")  'Radius
            .AdRow(skalad(Radius))
        End With

    End Sub

    ''' <summary>
    ''' Angles are written as given, unscaled, in degrees as DXF expects, with the arc running
    ''' counterclockwise from start to end.
    ''' </summary>
    Sub DrawArc(ByVal x As Single, ByVal y As Single, ByVal Radius As Single, ByVal StartAngle As Single, ByVal EndAngle As Single)

        With dxfFil
            .AdRow("0")
            .AdRow("ARC")
            SetLayer()
            SetLineThicknes()
            SetLineType()
            .AdRow("10")    'Start Koordinater
            .AdRow(xskalad(x))
            .AdRow("20")
            .AdRow(yskalad(y))
            .AdRow("40")  'Radius
            .AdRow(skalad(Radius))
            .AdRow("50")  'Start Angle
            .AdRow(FormatDxfTal(StartAngle))
            .AdRow("51")  'End Angle
            .AdRow(FormatDxfTal(EndAngle))
        End With

    End Sub

    ''' <summary>
    ''' Assigning a string writes one TEXT entity from the current Text settings, exactly as
    ''' DrawText_std does.
    ''' </summary>
    WriteOnly Property DrawText() As String
        Set(ByVal Value As String)
            DrawText_std = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes the TEXT groups in this order: insertion point, optional alignment point, layer,
    ''' height 40, optional width factor 41, angle 50, justification 72/73, the string in 1 and the
    ''' style in 7. Text gets no linetype rows.
    ''' </summary>
    WriteOnly Property DrawText_std() As String
        Set(ByVal Value As String)
            With dxfFil
                .AdRow("0")
                .AdRow("TEXT")
                .AdRow("10")    'Start Koordinater
                .AdRow(xskalad(Text.x))
                .AdRow("20")
                .AdRow(yskalad(Text.y))
                ' DXF uses the 11/21 alignment point for every justification except left-baseline,
                ' so it is written only then, at the same position as the insertion point.
                If Text.Horizontal <> enumHorizontalDxfText.eDxf_Left Or _
                Text.Vertical <> enumVerticalDxfText.eDxf_Baseline Then
                    .AdRow("11")
                    .AdRow(xskalad(Text.x))
                    .AdRow("21")
                    .AdRow(yskalad(Text.y))
                End If

                SetLayer()
                .AdRow("40")
                ' Invariant culture gives a decimal point directly, without the Replace that
                ' FormatDxfTal needs.
                .AdRow(Text.GetSize.ToString("0.0", Globalization.CultureInfo.InvariantCulture))
                ' Group 41 is written only when a width factor is chosen, and each listed factor
                ' is written as a fixed string.
                If Text.mWidthFactor <> enumTextWidth.eDxf_none Then
                    .AdRow("41")
                    Select Case Text.mWidthFactor
                        Case enumTextWidth.eDxf_80
                            .AdRow("0.80")
                        Case enumTextWidth.eDxf_85
                            .AdRow("0.85")
                        Case enumTextWidth.eDxf_90
                            .AdRow("0.90")
                        Case enumTextWidth.eDxf_95
                            .AdRow("0.95")
                    End Select

                End If
                .AdRow("50")   'Start Angle
                .AdRow(Text.Angle.ToString("0"))
                .AdRow("72")   'Align Horizontal
                .AdRow(Text.Horizontal)
                .AdRow("73")
                .AdRow(Text.Vertical)

                ' "²" has no code in the ASCII output, so it is written as a plain 2.
                .AdRow("1")    'Text
                .AdRow(Replace(Value, "²", "2"))
                ' Group 7 names a text style; these names must match the STYLE entries written by
                ' SetTableStyle.
                .AdRow("7")
                Select Case Text.Size
                    Case enumTextSizeDxfText.eDxf_2mm
                        .AdRow("TXT2MM")
                    Case enumTextSizeDxfText.eDxf_3_5mm
                        .AdRow("TXT3MM")
                    Case enumTextSizeDxfText.eDxf_5mm
                        .AdRow("TXT5MM")
                    Case enumTextSizeDxfText.eDxf_Bold5mm
                        .AdRow("TXT5MMB")
                    Case enumTextSizeDxfText.eDxf_Bold6mm
                        .AdRow("TXT6MMB")
                End Select
            End With
        End Set
    End Property

    ''' <summary>
    ''' Writes the text as left/baseline (72 and 73 = 0) and imitates the alignment by moving the
    ''' insertion point. Center shifts x left by half of Text.GetTextLengd for the string's length.
    ''' Right shifts it by the whole length and also lowers y by half the text height.
    ''' </summary>
    WriteOnly Property DrawText_adjust() As String
        'Justera sig beroende på läget
        Set(ByVal Value As String)
            With dxfFil
                .AdRow("0")
                .AdRow("TEXT")
                .AdRow("10")    'Start Koordinater
                Select Case Text.Horizontal
                    Case enumHorizontalDxfText.eDxf_Center
                        ' The shift is passed as dx, which xskalad adds after geometry scaling, so
                        ' it is in output units, not drawing units.
                        .AdRow(xskalad(Text.x, -Text.GetTextLengd(Value.Length) / 2))
                    Case enumHorizontalDxfText.eDxf_Right
                        .AdRow(xskalad(Text.x, -Text.GetTextLengd(Value.Length)))
                    Case Else
                        .AdRow(xskalad(Text.x))
                End Select

                .AdRow("20")
                Select Case Text.Horizontal
                    Case enumHorizontalDxfText.eDxf_Right
                        .AdRow(yskalad(Text.y, -Text.GetSize() * 0.5))
                    Case Else
                        .AdRow(yskalad(Text.y))
                End Select
                SetLayer()
                .AdRow("40")
                .AdRow(Text.GetSize.ToString("0.0", Globalization.CultureInfo.InvariantCulture))
                .AdRow("50")   'Start Angle
                .AdRow(Text.Angle.ToString("0"))
                .AdRow("72")   'Align Horizontal
                .AdRow("0")
                .AdRow("73")
                .AdRow("0")

                .AdRow("1")    'Text
                .AdRow(Replace(Value, "²", "2"))
                .AdRow("7")
                Select Case Text.Size
                    Case enumTextSizeDxfText.eDxf_2mm
                        .AdRow("TXT2MM")
                    Case enumTextSizeDxfText.eDxf_3_5mm
                        .AdRow("TXT3MM")
                    Case enumTextSizeDxfText.eDxf_5mm
                        .AdRow("TXT5MM")
                    Case enumTextSizeDxfText.eDxf_Bold5mm
                        .AdRow("TXT5MMB")
                    Case enumTextSizeDxfText.eDxf_Bold6mm
                        .AdRow("TXT6MMB")
                End Select
            End With
        End Set
    End Property

    ''' <summary>
    ''' Writes group 8 with the current layer's name; mlayer must be a valid LayerList index.
    ''' </summary>
    Private Sub SetLayer()
        With dxfFil
            .AdRow("8")    'Layer
            .AdRow(LayerList(mlayer).Text)
            
        End With
    End Sub

    ''' <summary>
    ''' Writes group 39 from mLineThicknes as 0.18, 0.35 or 0.70, with mbLineThicknes_Halv forcing
    ''' 0.18.
    ''' </summary>
    Private Sub SetLineThicknes()
        With dxfFil
            .AdRow("39")
            If mbLineThicknes_Halv Then
                .AdRow("0.18")
            Else
                Select Case mLineThicknes
                    Case enumDXF_LineThicknes.eDXF_LineThicknes_Halv
                        .AdRow("0.18")
                    Case enumDXF_LineThicknes.eDXF_LineThicknes_hel
                        .AdRow("0.35")
                    Case enumDXF_LineThicknes.eDXF_LineThicknes_dubbel
                        .AdRow("0.70")
                End Select
            End If
        End With

    End Sub


    ''' <summary>
    ''' Group 48 is the entity linetype scale: 1 with IngenSkala, otherwise GeometriSkala * 5. That
    ''' gives 0.1 at 1:50 paper scale and 5 for model files. Group 6 names the linetype; the two ISO
    ''' names must match those defined by SetTableLtype.
    ''' </summary>
    Private Sub SetLineType()

        If mbIngenSkala Then
            dxfFil.AdRow("48") 'LtypeScale
            dxfFil.AdRow(FormatDxfTal(1.0))
        Else
            dxfFil.AdRow("48") 'LtypeScale
            dxfFil.AdRow(FormatDxfTal(mGeometriSkala * 5))
        End If

        dxfFil.AdRow("6")   'Type

        Select Case mLineType
            Case enumDXF_LineType.eDXF_LineType_solid
                dxfFil.AdRow("CONTINUOUS")
            Case enumDXF_LineType.eDXF_LineType_dashdotted
                dxfFil.AdRow("ACAD_ISO10W100")
            Case enumDXF_LineType.eDXF_LineType_dashed
                dxfFil.AdRow("ACAD_ISO02W100")
        End Select
    End Sub


    ''' <summary>
    ''' Closes ENTITIES and the file, then writes the buffer out as ASCII. Because it appends rows,
    ''' only one of writefile and GetDxfFile is called, once, after all drawing; a second call would
    ''' add another ENDSEC and EOF.
    ''' </summary>
    Sub writefile()
        With dxfFil

            .AdRow("0")
            .AdRow("ENDSEC")
            .AdRow("0")
            .AdRow("EOF")
            .eEncoding = enumEncoding.eASCII 'unicode räknas ej av Solidworks
            .WriteFile()
        End With
    End Sub

    ''' <summary>
    ''' Appends the same closing rows as writefile but returns the buffer's text instead of writing
    ''' to FilePath.
    ''' </summary>
    Function GetDxfFile() As String
        With dxfFil

            .AdRow("0")
            .AdRow("ENDSEC")
            .AdRow("0")
            .AdRow("EOF")
            .eEncoding = enumEncoding.eASCII 'unicode räknas ej av Solidworks
            Return .text
        End With
    End Function

    ''' <summary>
    ''' Maps a drawing x to output x. At A3 (margin 20) with 1:50 paper scale and no offset, x =
    ''' 1000 gives 20 * 1 + 0 + 1000 * 0.02 = 40.00000. With 1:50 Modellfil the margin becomes 20 *
    ''' 50 = 1000 and x stays 1000, giving 2000.00000.
    ''' </summary>
    Function xskalad(ByVal x As Single) As String
        Dim arString As String = Nothing
        If mbIngenSkala Then
            arString = FormatDxfTal(x * 1.0)
        ElseIf mbSkala Then
            arString = FormatDxfTal(mMarginalx * mModellSkala + mPapperOffsetX + x * mGeometriSkala)
        Else
            arString = FormatDxfTal(mMarginalx * mModellSkala + mPapperOffsetX + x)
        End If

        Return arString
    End Function
    ''' <summary>
    ''' dx is added after scaling, so it shifts the result in output units.
    ''' </summary>
    Function xskalad(ByVal x As Single, ByVal dx As Single) As String
        Dim arString As String = Nothing
        If mbIngenSkala Then
            arString = FormatDxfTal(CDbl((x + dx) * 1.0))
        ElseIf mbSkala Then
            arString = FormatDxfTal(mMarginalx * mModellSkala + mPapperOffsetX + x * mGeometriSkala + dx)
        Else
            arString = FormatDxfTal(mMarginalx * mModellSkala + mPapperOffsetX + x + dx)
        End If
        Return arString
    End Function
    ''' <summary>
    ''' Same mapping as xskalad but returns the number, for callers that compute with the output
    ''' position.
    ''' </summary>
    Function xtrans(ByVal x As Single) As Double
        If mbIngenSkala Then
            Return x
        ElseIf mbSkala Then
            Return mMarginalx * mModellSkala + mPapperOffsetX + x * mGeometriSkala
        Else
            Return mMarginalx * mModellSkala + mPapperOffsetX + x
        End If
    End Function

    ''' <summary>
    ''' The y counterpart of xskalad, using Marginaly and PapperOffsetY. The scaled branch reads the
    ''' property Marginaly, which is mMarginaly rounded to Short; the unscaled branch reads the
    ''' field itself.
    ''' </summary>
    Function yskalad(ByVal y As Single) As String
        Dim arString As String = Nothing
        If mbIngenSkala Then
            arString = FormatDxfTal(CDbl(y * 1.0))
        ElseIf mbSkala Then
            arString = FormatDxfTal(Marginaly * mModellSkala + mPapperOffsetY + y * mGeometriSkala)
        Else
            arString = FormatDxfTal((mMarginaly * mModellSkala + mPapperOffsetY + y))
        End If
        yskalad = arString
    End Function

    ''' <summary>
    ''' dy is added after scaling, in output units, as in the xskalad overload.
    ''' </summary>
    Function yskalad(ByVal y As Single, ByVal dy As Single) As String
        Dim arString As String = Nothing
        If mbIngenSkala Then
            arString = FormatDxfTal((y + dy) * 1.0)
        ElseIf mbSkala Then
            arString = FormatDxfTal(Marginaly * mModellSkala + mPapperOffsetY + y * mGeometriSkala + dy)
        Else
            arString = FormatDxfTal((mMarginaly * mModellSkala + mPapperOffsetY + y + dy))
        End If
        Return arString
    End Function
    ''' <summary>
    ''' Numeric form of yskalad; every branch reads the field mMarginaly.
    ''' </summary>
    Function ytrans(ByVal y As Single) As Double
        If mbIngenSkala Then
            Return y
        ElseIf mbSkala Then
            Return mMarginaly * mModellSkala + mPapperOffsetY + y * mGeometriSkala
        Else
            Return mMarginaly * mModellSkala + mPapperOffsetY + y
        End If
    End Function

    ''' <summary>
    ''' Scales a length such as a radius; a length is not a position, so no margin or offset is
    ''' added.
    ''' </summary>
    Function skalad(ByVal f As Single) As String
        If mbSkala Then
            Return FormatDxfTal(f * mGeometriSkala)
        Else
            Return FormatDxfTal(f * 1.0)
        End If

    End Function
    ''' <summary>
    ''' Fixed five decimals. The format follows the current culture, so a decimal comma is replaced
    ''' by the point DXF needs: on a system using commas, 40.5 becomes "40,50000" and then
    ''' "40.50000".
    ''' </summary>
    Private Function FormatDxfTal(ByVal d As Double) As String
        'Avrundar till 5 decimaler och ersätter komma med punkt
        Dim sToReturn As String

        sToReturn = d.ToString("0.00000")
        sToReturn = Replace(sToReturn, ",", ".")
        Return sToReturn
    End Function

    ''' <summary>
    ''' Writes TABLES with LTYPE, LAYER and STYLE, and adds VPORT only when the scale is not a
    ''' model-file scale.
    ''' </summary>
    Private Sub SetTables()

        dxfFil.AdRow("0")
        dxfFil.AdRow("SECTION")
        dxfFil.AdRow("2")
        dxfFil.AdRow("TABLES")
        SetTableLtype()
        SetTablelayer()
        SetTableStyle()
        If Modellfil = False Then
            SetTableVport()
        End If
        dxfFil.AdRow("0")
        dxfFil.AdRow("ENDSEC")
    End Sub
    ''' <summary>
    ''' Writes one STYLE per text size DrawText can name. Group 40 fixes the height at Text's size
    ''' times mModellSkala, so a size of 2 becomes 100.0 at ModellSkala 50. Group 41 is a width
    ''' factor of 0.7, group 3 names the font file, and 64 in group 70 is the DXF flag for a
    ''' referenced entry.
    ''' </summary>
    Private Sub SetTableStyle()
        dxfFil.AdRow("0")
        dxfFil.AdRow("TABLE")
        dxfFil.AdRow("2")
        dxfFil.AdRow("STYLE")
        dxfFil.AdRow("70")
        dxfFil.AdRow("3")

        dxfFil.AdRow("0")
        dxfFil.AdRow("STYLE")
        dxfFil.AdRow("2")
        dxfFil.AdRow("TXT2MM")
        dxfFil.AdRow("70")
        dxfFil.AdRow("64")
        dxfFil.AdRow("40")
        dxfFil.AdRow((Text.mSize2mm * mModellSkala).ToString("0.0", Globalization.CultureInfo.InvariantCulture))
        dxfFil.AdRow("41")
        dxfFil.AdRow("0.7")
        dxfFil.AdRow("50")
        dxfFil.AdRow("0")
        dxfFil.AdRow("71")
        dxfFil.AdRow("0")
        dxfFil.AdRow("42")
        dxfFil.AdRow((Text.mSize2mm * mModellSkala).ToString("0.0", Globalization.CultureInfo.InvariantCulture))
        dxfFil.AdRow("3")
        dxfFil.AdRow("isoch.shx")

        dxfFil.AdRow("0")
        dxfFil.AdRow("STYLE")
        dxfFil.AdRow("2")
        dxfFil.AdRow("TXT3MM")
        dxfFil.AdRow("70")
        dxfFil.AdRow("64")
        dxfFil.AdRow("40")
        dxfFil.AdRow((Text.mSize3mm * mModellSkala).ToString("0.0", Globalization.CultureInfo.InvariantCulture))
        dxfFil.AdRow("41")
        dxfFil.AdRow("0.7")
        dxfFil.AdRow("50")
        dxfFil.AdRow("0")
        dxfFil.AdRow("71")
        dxfFil.AdRow("0")
        dxfFil.AdRow("42")
        dxfFil.AdRow((Text.mSize3mm * mModellSkala).ToString("0.0", Globalization.CultureInfo.InvariantCulture))
        dxfFil.AdRow("3")
        dxfFil.AdRow("monotxt.shx")

        dxfFil.AdRow("0")
        dxfFil.AdRow("STYLE")
        dxfFil.AdRow("2")
        dxfFil.AdRow("TXT5MM")
        dxfFil.AdRow("70")
        dxfFil.AdRow("64")
        dxfFil.AdRow("40")
        dxfFil.AdRow((Text.mSize5mm * mModellSkala).ToString("0.0", Globalization.CultureInfo.InvariantCulture))
        dxfFil.AdRow("41")
        dxfFil.AdRow("0.7")
        dxfFil.AdRow("50")
        dxfFil.AdRow("0")
        dxfFil.AdRow("71")
        dxfFil.AdRow("0")
        dxfFil.AdRow("42")
        dxfFil.AdRow((Text.mSize5mm * mModellSkala).ToString("0.0", Globalization.CultureInfo.InvariantCulture))
        dxfFil.AdRow("3")
        dxfFil.AdRow("isoch.shx")

        dxfFil.AdRow("0")
        dxfFil.AdRow("STYLE")
        dxfFil.AdRow("2")
        dxfFil.AdRow("TXT5MMB")
        dxfFil.AdRow("70")
        dxfFil.AdRow("64")
        dxfFil.AdRow("40")
        dxfFil.AdRow((Text.mSize5mm * mModellSkala).ToString("0.0", Globalization.CultureInfo.InvariantCulture))
        dxfFil.AdRow("41")
        dxfFil.AdRow("0.7")
        dxfFil.AdRow("50")
        dxfFil.AdRow("0")
        dxfFil.AdRow("71")
        dxfFil.AdRow("0")
        dxfFil.AdRow("42")
        dxfFil.AdRow((Text.mSize5mm * mModellSkala).ToString("0.0", Globalization.CultureInfo.InvariantCulture))
        dxfFil.AdRow("3")
        dxfFil.AdRow("bold.shx")

        dxfFil.AdRow("0")
        dxfFil.AdRow("STYLE")
        dxfFil.AdRow("2")
        dxfFil.AdRow("TXT6MMB")
        dxfFil.AdRow("70")
        dxfFil.AdRow("64")
        dxfFil.AdRow("40")
        dxfFil.AdRow((Text.mSize6mm * mModellSkala).ToString("0.0", Globalization.CultureInfo.InvariantCulture))
        dxfFil.AdRow("41")
        dxfFil.AdRow("0.7")
        dxfFil.AdRow("50")
        dxfFil.AdRow("0")
        dxfFil.AdRow("71")
        dxfFil.AdRow("0")
        dxfFil.AdRow("42")
        dxfFil.AdRow((Text.mSize6mm * mModellSkala).ToString("0.0", Globalization.CultureInfo.InvariantCulture))
        dxfFil.AdRow("3")
        dxfFil.AdRow("bold.shx")

        dxfFil.AdRow("0")
        dxfFil.AdRow("ENDTAB")

    End Sub
    ''' <summary>
    ''' Defines the two ISO linetypes that SetLineType names. 72 = 65 is the alignment code "A", 73
    ''' the element count and 40 the total pattern length. The dashed type is 12 dash + 3 gap = 15;
    ''' dash-dot is 12 dash, 3 gap, 0 dot, 3 gap = 18. In 49 a negative length is a gap and 0 a dot,
    ''' and every length is multiplied by each entity's 48 scale.
    ''' </summary>
    Private Sub SetTableLtype()
        dxfFil.AdRow("0")
        dxfFil.AdRow("Table")
        dxfFil.AdRow("2")
        dxfFil.AdRow("LTYPE")
        dxfFil.AdRow("70")
        dxfFil.AdRow("2")

        dxfFil.AdRow("0")
        dxfFil.AdRow("LTYPE")
        dxfFil.AdRow("2")
        dxfFil.AdRow("ACAD_ISO02W100")
        dxfFil.AdRow("70")
        dxfFil.AdRow("64")
        dxfFil.AdRow("3")
        dxfFil.AdRow("__ __ __ __ __ __ __ __ __ __ __ __ __")
        dxfFil.AdRow("72")
        dxfFil.AdRow("65")
        dxfFil.AdRow("73")
        dxfFil.AdRow("2")
        dxfFil.AdRow("40")
        dxfFil.AdRow("15")
        dxfFil.AdRow("49")
        dxfFil.AdRow("12.0")
        dxfFil.AdRow("49")
        dxfFil.AdRow("-3.0")
        dxfFil.AdRow("0")
        dxfFil.AdRow("LTYPE")
        dxfFil.AdRow("2")
        dxfFil.AdRow("ACAD_ISO10W100")
        dxfFil.AdRow("70")
        dxfFil.AdRow("64")
        dxfFil.AdRow("3")
        dxfFil.AdRow("__ . __ . __ . __ . __ . __ . __ .")
        dxfFil.AdRow("72")
        dxfFil.AdRow("65")
        dxfFil.AdRow("73")
        dxfFil.AdRow("4")
        dxfFil.AdRow("40")
        dxfFil.AdRow("18")
        dxfFil.AdRow("49")
        dxfFil.AdRow("12.0")
        dxfFil.AdRow("49")
        dxfFil.AdRow("-3.0")
        dxfFil.AdRow("49")
        dxfFil.AdRow("0.0")
        dxfFil.AdRow("49")
        dxfFil.AdRow("-3.0")
        dxfFil.AdRow("0")
        dxfFil.AdRow("ENDTAB")
    End Sub

    ''' <summary>
    ''' Writes one LAYER entry per LayerList item, in list order, each with its 62 color, flags 0
    ''' and the CONTINUOUS linetype.
    ''' </summary>
    Private Sub SetTablelayer()
        dxfFil.AdRow("0")
        dxfFil.AdRow("Table")
        dxfFil.AdRow("2")
        dxfFil.AdRow("LAYER")
        dxfFil.AdRow("70")
        dxfFil.AdRow("10")

        For Each o As clsDxfLayer In LayerList
            dxfFil.AdRow("0")
            dxfFil.AdRow("LAYER")
            dxfFil.AdRow("2")
            dxfFil.AdRow(o.Text)
            dxfFil.AdRow("70")
            dxfFil.AdRow("0")
            dxfFil.AdRow("62")
            dxfFil.AdRow(o.Color.ToString("0"))
            dxfFil.AdRow("6")
            dxfFil.AdRow("CONTINUOUS")
        Next

        dxfFil.AdRow("0")
        dxfFil.AdRow("ENDTAB")

    End Sub
    ''' <summary>
    ''' Writes the *ACTIVE viewport from the usable paper size. 11/21 receive the width and height,
    ''' 12/22, the view centre, a third of the width and half the height, and 40, the view height,
    ''' the paper height. A1 after margins, 781 by 554, gives a centre of 260, 277 and a height of
    ''' 554.
    ''' </summary>
    Private Sub SetTableVport()
        dxfFil.AdRow("0")
        dxfFil.AdRow("Table")
        dxfFil.AdRow("2")
        dxfFil.AdRow("VPORT")
        dxfFil.AdRow("5")
        dxfFil.AdRow("7")
        dxfFil.AdRow("70")
        dxfFil.AdRow("1")
        dxfFil.AdRow("0")
        dxfFil.AdRow("VPORT")
        dxfFil.AdRow("5")
        dxfFil.AdRow("15")
        dxfFil.AdRow("2")
        dxfFil.AdRow("*ACTIVE")
        dxfFil.AdRow("70")
        dxfFil.AdRow("0")
        dxfFil.AdRow("10")
        dxfFil.AdRow("0.0")
        dxfFil.AdRow("20")
        dxfFil.AdRow("0.0")
        dxfFil.AdRow("11")
        dxfFil.AdRow(mPapperSizeWidth.ToString("0"))
        dxfFil.AdRow("21")
        dxfFil.AdRow(mPapperSizeHeight.ToString("0"))
        dxfFil.AdRow("12")
        dxfFil.AdRow((mPapperSizeWidth / 3).ToString("0"))
        dxfFil.AdRow("22")
        dxfFil.AdRow((mPapperSizeHeight / 2).ToString("0"))
        dxfFil.AdRow("13")
        dxfFil.AdRow("0.0")
        dxfFil.AdRow("23")
        dxfFil.AdRow("0.0")
        dxfFil.AdRow("14")
        dxfFil.AdRow("1.0")
        dxfFil.AdRow("24")
        dxfFil.AdRow("1.0")
        dxfFil.AdRow("15")
        dxfFil.AdRow("0.0")
        dxfFil.AdRow("25")
        dxfFil.AdRow("0.0")
        dxfFil.AdRow("16")
        dxfFil.AdRow("0.0")
        dxfFil.AdRow("26")
        dxfFil.AdRow("0.0")
        dxfFil.AdRow("36")
        dxfFil.AdRow("1.0")
        dxfFil.AdRow("17")
        dxfFil.AdRow("0.0")
        dxfFil.AdRow("27")
        dxfFil.AdRow("0.0")
        dxfFil.AdRow("37")
        dxfFil.AdRow("0.0")
        dxfFil.AdRow("40")
        dxfFil.AdRow(mPapperSizeHeight.ToString("0"))
        dxfFil.AdRow("41")
        dxfFil.AdRow("1.")
        dxfFil.AdRow("42")
        dxfFil.AdRow("1.")
        dxfFil.AdRow("43")
        dxfFil.AdRow("0.0")
        dxfFil.AdRow("44")
        dxfFil.AdRow("0.0")
        dxfFil.AdRow("50")
        dxfFil.AdRow("0.0")
        dxfFil.AdRow("51")
        dxfFil.AdRow("0.0")
        dxfFil.AdRow("71")
        dxfFil.AdRow("0")
        dxfFil.AdRow("72")
        dxfFil.AdRow("100")
        dxfFil.AdRow("73")
        dxfFil.AdRow("1")
        dxfFil.AdRow("74")
        dxfFil.AdRow("1")
        dxfFil.AdRow("75")
        dxfFil.AdRow("0")
        dxfFil.AdRow("76")
        dxfFil.AdRow("0")
        dxfFil.AdRow("77")
        dxfFil.AdRow("0")
        dxfFil.AdRow("78")
        dxfFil.AdRow("0")
        dxfFil.AdRow("0")
        dxfFil.AdRow("ENDTAB")
    End Sub

    ''' <summary>
    ''' Closed frame around a text block whose top-left is (x0, y0) and that extends dx right and dy
    ''' down. Each side is padded by Text.GetTextLengd(1), and the fifth point repeats the first to
    ''' close the outline.
    ''' </summary>
    Sub DrawTextRuta(ByVal x0 As Single, ByVal y0 As Single, ByVal dx As Single, ByVal dy As Single)
        Dim ax(4), ay(4) As Single

        ax(0) = x0 - Text.GetTextLengd(1)
        ay(0) = y0 + Text.GetTextLengd(1)

        ax(1) = x0 - Text.GetTextLengd(1)
        ay(1) = y0 - dy - Text.GetTextLengd(1)

        ax(2) = x0 + dx + Text.GetTextLengd(1)
        ay(2) = y0 - dy - Text.GetTextLengd(1)

        ax(3) = x0 + dx + Text.GetTextLengd(1)
        ay(3) = y0 + Text.GetTextLengd(1)

        ax(4) = x0 - Text.GetTextLengd(1)
        ay(4) = y0 + Text.GetTextLengd(1)

        DrawPolyLine(ax, ay, 5)
    End Sub

    ''' <summary>
    ''' Closed rectangle from (x0, y0) extending dx and dy in the positive directions, drawn as five
    ''' points with the first repeated.
    ''' </summary>
    Sub DrawRam(ByVal x0 As Single, ByVal y0 As Single, ByVal dx As Single, ByVal dy As Single)
        Dim ax(4), ay(4) As Single

        ax(0) = x0
        ay(0) = y0

        ax(1) = x0
        ay(1) = y0 + dy

        ax(2) = x0 + dx
        ay(2) = y0 + dy

        ax(3) = x0 + dx
        ay(3) = y0

        ax(4) = x0
        ay(4) = y0

        DrawPolyLine(ax, ay, 5)
    End Sub
    ''' <summary>
    ''' Outlines the usable paper area set by PapperSize. The corners go through xskalad and
    ''' yskalad, so margin and offset are added, and with mbSkala on the width and height are also
    ''' multiplied by GeometriSkala.
    ''' </summary>
    Sub DrawModellFrame()
        Dim ax(4), ay(4) As Single

        ax(0) = 0
        ay(0) = 0

        ax(1) = 0
        ay(1) = mPapperSizeHeight

        ax(2) = mPapperSizeWidth
        ay(2) = mPapperSizeHeight

        ax(3) = mPapperSizeWidth
        ay(3) = 0

        ax(4) = 0
        ay(4) = 0

        DrawPolyLine(ax, ay, 5)
    End Sub
    ''' <summary>
    ''' Writes two labels from cyraDex.Info. Projekt and Position go in 5 mm text at (100, 100).
    ''' BeraknadAv, Datum and Tid go in 2 mm text rotated 90 degrees at (-100, 100).
    ''' </summary>
    Sub DrawInfoText()
        Dim sText As String

        Text.Init()
        Text.x = 100
        Text.y = 100
        Text.Size = enumTextSizeDxfText.eDxf_5mm
        Text.Horizontal = enumHorizontalDxfText.eDxf_Left
        Text.Vertical = enumVerticalDxfText.eDxf_Baseline

        sText = cyraDex.Info.Projekt + " " + cyraDex.Info.Position
        DrawText = sText

        Text.Init()
        Text.x = -100
        Text.y = 100
        Text.Size = enumTextSizeDxfText.eDxf_2mm
        Text.Horizontal = enumHorizontalDxfText.eDxf_Left
        Text.Angle = 90
        sText = cyraDex.Info.BeraknadAv() + " " + cyraDex.Info.Datum + " " + cyraDex.Info.Tid
        DrawText = sText

    End Sub
    Sub MattLinjeDraw()
        Mattlinje.Draw(Me)
    End Sub
    Sub DrawNamnRuta(ByVal x0 As Single, ByVal y0 As Single)
        NamnRuta.Draw(Me, x0, y0)
    End Sub


    ''' <summary>
    ''' Sets the sheet size in millimetres and its margins, then removes the margins from the usable
    ''' size: the width loses Marginaly + Marginalx and the height twice Marginaly. A3, 420 x 297
    ''' with margins 20 and 10, leaves 390 x 277. The model frames derive the height from the width:
    ''' 20 m gives 20000 x 18000, then 19980 x 17980. Set this before FilePath so VPORT sees it.
    ''' </summary>
    WriteOnly Property PapperSize() As enumDXF_PappersFormat
        Set(ByVal Value As enumDXF_PappersFormat)

            Select Case Value
                Case enumDXF_PappersFormat.eDXF_A4S
                    mPapperSizeWidth = 210
                    mPapperSizeHeight = 297
                    mMarginalx = 20
                    mMarginaly = 10 'Vid fil ska mMarginalxy = 20 + mPapperoffsetx
                Case enumDXF_PappersFormat.eDXF_A4L
                    mPapperSizeWidth = 297
                    mPapperSizeHeight = 210
                    mMarginalx = 20
                    mMarginaly = 10 'Vid fil ska mMarginalxy = 20 + mPapperoffsetx
                Case enumDXF_PappersFormat.eDXF_A3
                    mPapperSizeWidth = 420
                    mPapperSizeHeight = 297
                    mMarginalx = 20
                    mMarginaly = 10 'Vid fil ska mMarginalxy = 20 + mPapperoffsetx
                Case enumDXF_PappersFormat.eDXF_A2
                    mPapperSizeWidth = 594
                    mPapperSizeHeight = 420
                    mMarginalx = 40
                    mMarginaly = 10 'Vid fil ska mMarginalxy = 20 + mPapperoffsetx
                Case enumDXF_PappersFormat.eDXF_A1
                    mPapperSizeWidth = 841
                    mPapperSizeHeight = 594
                    mMarginalx = 40
                    mMarginaly = 20 'Vid fil ska mMarginalxy = 20 + mPapperoffsetx
                Case enumDXF_PappersFormat.eDXF_A0
                    mPapperSizeWidth = 1189
                    mPapperSizeHeight = 841
                    mMarginalx = 40
                    mMarginaly = 20 'Vid fil ska mMarginalxy = 20 + mPapperoffsetx
                Case enumDXF_PappersFormat.eDXF_Modell_Ram_20m
                    mPapperSizeWidth = 20000
                    mPapperSizeHeight = mPapperSizeWidth * 0.9
                    mMarginalx = 10
                    mMarginaly = 10 'Vid fil ska mMarginalxy = 20 + mPapperoffsetx
                Case enumDXF_PappersFormat.eDXF_Modell_Ram_50m
                    mPapperSizeWidth = 50000
                    mPapperSizeHeight = mPapperSizeWidth * 0.8
                    mMarginalx = 10
                    mMarginaly = 10 'Vid fil ska mMarginalxy = 20 + mPapperoffsetx
                Case enumDXF_PappersFormat.eDXF_Modell_Ram_100m
                    mPapperSizeWidth = 100000
                    mPapperSizeHeight = mPapperSizeWidth * 0.7
                    mMarginalx = 10
                    mMarginaly = 10 'Vid fil ska mMarginalxy = 20 + mPapperoffsetx
                Case enumDXF_PappersFormat.eDXF_Modell_Ram_200m
                    mPapperSizeWidth = 200000
                    mPapperSizeHeight = mPapperSizeWidth * 0.6
                    mMarginalx = 10
                    mMarginaly = 10 'Vid fil ska mMarginalxy = 20 + mPapperoffsetx
            End Select
            'Tar bort utrymme för marginaler 
            mPapperSizeWidth += -mMarginaly - mMarginalx
            mPapperSizeHeight += -mMarginaly - mMarginaly
        End Set

    End Property


End Class
