' Draws node-based outlines projected onto one of three coordinate planes. Scale must run first:
' it finds the bounding box of every displayed shape in the plane chosen by ViewGeometry, returns
' a fitting scale and stores the paper offsets. Draw then turns each displayed shape into a closed
' polyline drawing object using that scale and those offsets. Shape nodes are looked up by number
' in NodeRepresentations, so every node a displayed shape uses must be present there or the lookup
' throws.
Imports System.Collections.Generic
Public Class clsShapes

#Region "Properties and Instance Variables"
    ''' <summary>
    ''' Collection of Shapes
    ''' </summary>
    Public List As New List(Of StructShape)

    Public NodeRepresentations As New Dictionary(Of Integer, structNodeCoord)

    ''' <summary>
    ''' Paper offsets set by Scale so that the bounding-box centre lands at the window centre; Draw
    ''' adds them to its own start position.
    ''' </summary>
    Property xstartpaper As Single

    Property zstartpaper As Single

    ''' <summary>
    ''' Chooses which two coordinates become horizontal and vertical: xy uses X and Y, xz uses X and
    ''' Z, yz uses Y and Z.
    ''' </summary>
    Property ViewGeometry As enumViewGeometry = enumViewGeometry.xy

    Property ViewReinforcement As enumViewReinforcement = enumViewReinforcement.Bending

#Region "Constructors and Initialization"
    ''' <summary>
    ''' Constructor
    ''' </summary>
    Public Sub New()

    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Fits the box by the smaller ratio of window size to extent, then keeps 90% of it as a
    ''' margin.
    ''' </summary>
    Public Function Scale(ByVal xwindow As Integer, ByVal zwindow As Integer) As Single
        Dim xscale As Single
        Dim xmax As Single = -99999
        Dim xmin As Single = 99999
        Dim ymax As Single = -99999
        Dim ymin As Single = 99999

        For Each ss As StructShape In List
            If ss.Display Then
                For Each nodenum In ss.Nodes
                    Select Case ViewGeometry

                        Case enumViewGeometry.xy
                            xmax = Math.Max(NodeRepresentations(nodenum).XCoord, xmax)
                            xmin = Math.Min(NodeRepresentations(nodenum).XCoord, xmin)
                            ymax = Math.Max(NodeRepresentations(nodenum).YCoord, ymax)
                            ymin = Math.Min(NodeRepresentations(nodenum).YCoord, ymin)

                        Case enumViewGeometry.xz
                            xmax = Math.Max(NodeRepresentations(nodenum).XCoord, xmax)
                            xmin = Math.Min(NodeRepresentations(nodenum).XCoord, xmin)
                            ymax = Math.Max(NodeRepresentations(nodenum).ZCoord, ymax)
                            ymin = Math.Min(NodeRepresentations(nodenum).ZCoord, ymin)

                        Case enumViewGeometry.yz
                            xmax = Math.Max(NodeRepresentations(nodenum).YCoord, xmax)
                            xmin = Math.Min(NodeRepresentations(nodenum).YCoord, xmin)
                            ymax = Math.Max(NodeRepresentations(nodenum).ZCoord, ymax)
                            ymin = Math.Min(NodeRepresentations(nodenum).ZCoord, ymin)

                    End Select

                Next nodenum
            End If
        Next ss

        ' For example, a window of 800 by 600 with x from 0 to 10 and the other axis from 0 to 5
        ' gives min(80, 120)*0.9 = 72, with offsets 400-5*72 = 40 and 300-2.5*72 = 120. A zero
        ' extent in one direction gives an infinite ratio, so the other direction sets the scale.
        xscale = Math.Min(xwindow / (xmax - xmin), zwindow / (ymax - ymin)) * 0.9

        xstartpaper = xwindow / 2 - ((xmax - xmin) / 2 + xmin) * (xscale)
        zstartpaper = zwindow / 2 - ((ymax - ymin) / 2 + ymin) * (xscale)
        Return xscale
    End Function
    ''' <summary>
    ''' Expects xyscale to come from Scale, because the offsets it adds are the ones Scale stored.
    ''' Each displayed shape becomes one thick polyline in its own colour, appended to drawObjects.
    ''' </summary>
    Public Sub Draw(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal xstart As Integer, ByVal zstart As Integer, ByVal xyscale As Single, ByVal drawObjects As List(Of clsDrawObject))

        Dim drawObject As clsDrawObject
        Dim listX As New List(Of Single)
        Dim listY As New List(Of Single)
        For Each ss As StructShape In List
            If ss.Display Then
                listX.Clear()
                listY.Clear()
                ' Each displayed shape needs at least one node, since the closing step reads the
                ' first point.
                For Each nodenum In ss.Nodes
                    Select Case ViewGeometry
                        Case enumViewGeometry.xy
                            listX.Add(NodeRepresentations(nodenum).XCoord)
                            listY.Add(NodeRepresentations(nodenum).YCoord)

                        Case enumViewGeometry.xz
                            listX.Add(NodeRepresentations(nodenum).XCoord)
                            listY.Add(NodeRepresentations(nodenum).ZCoord)

                        Case enumViewGeometry.yz
                            listX.Add(NodeRepresentations(nodenum).YCoord)
                            listY.Add(NodeRepresentations(nodenum).ZCoord)

                    End Select
                Next nodenum
                'Rita första noden om polylinjen skall vara sluten
                listX.Add(listX(0))
                listY.Add(listY(0))
                drawObject = Nothing
                drawObject = New clsDrawObject()
                drawObject.xwindow = xwindow
                drawObject.xstartpaper = xstart + xstartpaper
                drawObject.zstartpaper = zstart + zstartpaper
                drawObject.LineColour = ss.Color
                drawObject.LinjeTjocklek = enumLinjeTjocklek.etjock
                drawObject.PolyLinje(xyscale, listX, listY)
                drawObjects.Add(drawObject)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Maps a colour number from 0 to 13 to a drawing colour; 13 repeats 2 (blue), and any other
    ''' number gives black.
    ''' </summary>
    Shared Function ColorMap(ByVal no As Integer)
        Select Case no
            Case 0
                ColorMap = enumFarg.eBlack
            Case 1
                ColorMap = enumFarg.eBrown
            Case 2
                ColorMap = enumFarg.eBlue
            Case 3
                ColorMap = enumFarg.eGreen
            Case 4
                ColorMap = enumFarg.eCyan
            Case 5
                ColorMap = enumFarg.eRed
            Case 6
                ColorMap = enumFarg.eMagenta
            Case 7
                ColorMap = enumFarg.eYellow
            Case 8
                ColorMap = enumFarg.eWhite
            Case 9
                ColorMap = enumFarg.eGrey
            Case 10
                ColorMap = enumFarg.eLGrey
            Case 11
                ColorMap = enumFarg.eSand
            Case 12
                ColorMap = enumFarg.eLera
            Case 13
                ColorMap = enumFarg.eBlue
            Case Else
                ColorMap = enumFarg.eBlack
        End Select
    End Function
End Class
