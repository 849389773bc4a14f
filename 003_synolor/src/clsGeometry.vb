''' <summary>
''' Builds plate shapes from element-node couplings, splits each path line into node ranges per
''' shape, and draws reinforcement and shear results along those ranges as coloured polylines.
''' MkShapes must run first: it walks element chains from corner to corner to fill Shapes.List.
''' MkShapeLineList then fills the private LineNodeList with one node range per line and shape, and
''' amount_as, amount_asv and linno read that list to pick the nodes they draw. as_init or asv_init
''' sets the shared Legend and Colourmap scale used by the next coloured drawing. The display flags
''' and step amounts come from user settings at construction.
''' </summary>
Public Class clsGeometry
    '2.2.6.0
    Public path As New clsPathGeometry_bas

    ''' <summary>
    ''' Keyed by node number as text; TimesReferencedInElement tells MkShapes whether a node links
    ''' two elements or ends a chain.
    ''' </summary>
    Public NodeCoupling As New Dictionary(Of String, structNodeCoupling)
    ''' <summary>
    ''' Orientation and position per corner node; MkShapes reads the entry for each shape's first
    ''' corner node and throws if that key is missing.
    ''' </summary>
    Public CornerNodes As New Dictionary(Of String, StructNodeDirection)
    Public ElementNodeList As New Dictionary(Of String, String)
    ''' <summary>
    ''' Pairs of elements joined by a shared node; FindNextElement removes each pair once used, so
    ''' MkShapes consumes the list.
    ''' </summary>
    Public ElementList As New List(Of structElementList)
    ''' <summary>
    ''' Nodes used by a single element, the ends of element chains; MkShapes empties it as it traces
    ''' shapes.
    ''' </summary>
    Public CornerElementList As New List(Of structElementList)

    ''' <summary>
    ''' A non-zero step fixes the legend spacing; zero lets as_init and asv_init derive the step
    ''' from the largest amount.
    ''' </summary>
    Public AmountStep_bending As New clsFlyttal(0.0, 99999, "0")
    Public AmountStep_shear As New clsFlyttal(0.0, 99999, "0")

    'Class with relevant attributes to present the constructionenges geometry 
    Public Shapes As New clsShapes

    'Default Values
    Public Legend As New List(Of Single)
    ''' <summary>
    ''' Legend holds rising thresholds and Colourmap the colour at the same index; as_init or
    ''' asv_init rebuilds both, and every coloured drawing reads them.
    ''' </summary>
    Public Colourmap As New List(Of enumFarg)

    ''' <summary>
    ''' Each flag, read from settings, adds one envelope to the maximum taken in the flag-driven
    ''' amount_as overload.
    ''' </summary>
    Public ifULSBendingMax As New clsCheckJN(True)
    Public ifULSBendingMin As New clsCheckJN(True)

    Public ifSLSCrackWidthmax As New clsCheckJN(True)
    Public ifSLSCrackWidthmin As New clsCheckJN(True)

    'Handling CFEM-results by lines
    Private LineNodeList As New List(Of structLineNode)

    ''' <summary>
    ''' Loads step amounts and display flags from user settings, so a new instance starts with the
    ''' last saved choices.
    ''' </summary>
    Public Sub New()
        GetSettings()
    End Sub

    ''' <summary>
    ''' Appends to ElementList, CornerElementList and Shapes.List without clearing them first; Clear
    ''' empties ElementList and Shapes.List. At least one node must be used by a single element,
    ''' because each shape starts from CornerElementList(0).
    ''' </summary>
    Public Sub MkShapes()
        Dim CurrentElement As String = Nothing
        Dim NodeNumber As Integer
        Dim zCoord, xCoord As Single
        Dim ShapeNo As Integer

        If Valid() Then
            'Find corner-elements and geometry elements
            For Each o As KeyValuePair(Of String, structNodeCoupling) In NodeCoupling
                ' A node shared by two elements links them, and a node used by one element ends a
                ' chain; nodes with any other count are left out.
                If o.Value.TimesReferencedInElement = 2 Then
                    Dim Element As synolor.structElementList
                    Element.Element1 = o.Value.Element1
                    Element.Element2 = o.Value.Element2
                    Element.NodeNumber = o.Key
                    ElementList.Add(Element)
                ElseIf o.Value.TimesReferencedInElement = 1 Then
                    Dim Element As structElementList
                    Element.Element1 = o.Value.Element1
                    Element.Element2 = Nothing
                    Element.NodeNumber = o.Key
                    CornerElementList.Add(Element)
                End If
            Next

            'Find all nodes belong to this shape and put elements in list from beginning to end
            ShapeNo = -1
            ' Each pass removes at least the corner it starts from, so the loop ends once every
            ' chain has been traced.
            Do
                CurrentElement = CornerElementList(0).Element1

                Dim oShape As StructShape
                Dim NodeList As New List(Of Integer)

                oShape.CornerNodes = New List(Of Integer)
                oShape.Lines = New List(Of Integer)

                Dim oStructNodeDirection As StructNodeDirection = CornerNodes(CornerElementList(0).NodeNumber)

                oShape.A = oStructNodeDirection.A
                oShape.B = oStructNodeDirection.B
                oShape.C = oStructNodeDirection.C
                oShape.x = oStructNodeDirection.x
                oShape.y = oStructNodeDirection.y
                oShape.z = oStructNodeDirection.z

                oStructNodeDirection = Nothing

                ' Walks the chain: record the current element's corner if it has one, then step
                ' through a link node to the neighbouring element. For E1–n1–E2 with corners c1
                ' and c2, the nodes come out as c1, n1, c2, and the walk stops when E2 has no
                ' unused link.
                Do
                    If FindCornerNode(CurrentElement, NodeNumber) Then
                        NodeList.Add(NodeNumber)
                        oShape.CornerNodes.Add(NodeNumber)

                    End If
                    If FindNextElement(CurrentElement, NodeNumber) Then
                        NodeList.Add(NodeNumber)
                    Else
                        Exit Do
                    End If
                Loop
                oShape.Nodes = NodeList

                'find starging edge and finish edge for the horizontal plate
                If ShapeNo = -1 Then
                    ShapeNo += 1
                ElseIf Math.Abs(oShape.C) > 0.9 Then
                    If zCoord - oShape.z > 1 Then
                        ShapeNo += 1
                    End If
                Else
                    ShapeNo += 1
                End If
                zCoord = oShape.z
                xCoord = oShape.x

                oShape.Id = ShapeNo
                ' Only Id 0 is shown at first. Several list entries can share an Id, so the Id can
                ' differ from the list index that GetShapeNo returns.
                oShape.Display = ShapeNo = 0
                oShape.Color = clsShapes.ColorMap(oShape.Id)
                oShape.ColorDesc = clsColour.GetColourName(oShape.Color)
                Shapes.List.Add(oShape)
            Loop Until CornerElementList.Count = 0
        End If
    End Sub

    ''' <summary>
    ''' For each line, groups its nodes into ranges per shape: nodes 10, 11, 12 in shape 0 and then
    ''' 13, 14 in shape 1 give (shape 0, 10–12) and (shape 1, 13–14). Nodes in no shape are skipped
    ''' without closing the open range. Each line is also recorded in its shapes' Lines. The result
    ''' is the distinct lines of displayed shapes in shape order, and it is empty when no shapes
    ''' exist.
    ''' </summary>
    Public Function MkShapeLineList(ByVal CountLines As Integer) As List(Of Integer)
        MkShapeLineList = New List(Of Integer)
        Dim Line As Integer
        Dim oLineNode As structLineNode
        Dim Section As Integer
        Dim NodeNo As Integer
        Dim j As Integer

        LineNodeList.Clear()

        If Shapes.List.Count > 0 Then
            For Line = 0 To CountLines - 1
                oLineNode.Line = Line
                oLineNode.ShapeNo = -1
                oLineNode.FromNode = -1

                For Section = 0 To path.Count(Line) - 1
                    NodeNo = path.GetNode(Line, Section)
                    j = GetShapeNo(NodeNo)
                    If j = -1 Then
                        'Do nothing if no shape
                    Else
                        If oLineNode.ShapeNo <> j And oLineNode.ShapeNo <> -1 Then
                            'shape changes along the line
                            'store  nodes that has already been stored
                            LineNodeList.Add(oLineNode)
                            oLineNode.FromNode = -1
                        End If
                        oLineNode.ShapeNo = j
                        ' ToNode follows the last node reached, so the range spans this shape's
                        ' first to last node on the line; the drawing methods filter by FromNode
                        ' <= node <= ToNode, which relies on node numbers rising along the line.
                        If oLineNode.FromNode = -1 Then
                            oLineNode.FromNode = NodeNo
                            oLineNode.ToNode = NodeNo
                        Else
                            oLineNode.ToNode = NodeNo
                        End If
                        'store shapes list of
                        If Shapes.List(j).Lines.Contains(Line) Then
                        Else
                            Shapes.List(j).Lines.Add(Line)
                        End If
                    End If
                Next
                If oLineNode.ShapeNo = -1 Then
                    'do nothing
                Else
                    LineNodeList.Add(oLineNode)
                End If
            Next

            For Each o As StructShape In Shapes.List
                If o.Display Then
                    For Each ShapeLine As Integer In o.Lines
                        If MkShapeLineList.Contains(ShapeLine) = False Then MkShapeLineList.Add(ShapeLine)
                    Next
                End If
            Next

        End If
    End Function

    ''' <summary>
    ''' Takes the first corner entry whose Element1 matches and removes it, so each corner is
    ''' reported once; ElementNo is left unchanged.
    ''' </summary>
    Function FindCornerNode(ByRef ElementNo As String, ByRef NodeNo As Integer) As Boolean
        Dim i As Integer
        For i = 0 To CornerElementList.Count - 1
            If CornerElementList(i).Element1 = ElementNo Then
                NodeNo = CornerElementList(i).NodeNumber
                CornerElementList.RemoveAt(i)
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Matches the element on either side of a link, moves ElementNo to the element on the other
    ''' side and removes the link, so the walk cannot step back the way it came.
    ''' </summary>
    Function FindNextElement(ByRef ElementNo As String, ByRef NodeNo As Integer) As Boolean
        Dim i As Integer
        For i = 0 To ElementList.Count - 1
            If ElementList(i).Element1 = ElementNo Then
                ElementNo = ElementList(i).Element2
                NodeNo = ElementList(i).NodeNumber
                ElementList.RemoveAt(i)
                Return True
            End If
            If ElementList(i).Element2 = ElementNo Then
                ElementNo = ElementList(i).Element1
                NodeNo = ElementList(i).NodeNumber
                ElementList.RemoveAt(i)
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' Linear search: the first shape whose Nodes hold the node wins, and -1 means none; the result
    ''' is an index into Shapes.List.
    ''' </summary>
    Public Function GetShapeNo(ByRef NodeNo As Integer) As Integer
        Dim Shape As Integer
        For Shape = 0 To Shapes.List.Count - 1
            If Shapes.List(Shape).Nodes.Contains(NodeNo) Then
                Return Shape
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Builds eight rising thresholds one step apart, coloured from blue to magenta. With no step
    ''' set, the step is the largest bending amount / 7: a maximum of 1400 gives 200, 400 … 1600, so
    ''' the seventh threshold equals the maximum.
    ''' </summary>
    Sub as_init()
        Dim amount As Single
        Dim delta As Single
        Dim i As Integer

        ' A Single used as a condition is true when non-zero, so a zero step falls through to the
        ' derived default.
        If AmountStep_bending.num Then
            amount = AmountStep_bending.num
        Else
            'Calculated Default amount
            amount = cyraDex.Construction.AsBendingMaxmm2 / 7
        End If
        Legend.Clear()
        Colourmap.Clear()
        delta = amount 'Default
        For i = 0 To 7
            Legend.Add(delta)
            Select Case i
                Case 0
                    Colourmap.Add(enumFarg.eBlue)
                Case 1
                    Colourmap.Add(enumFarg.eGreen)
                Case 2
                    Colourmap.Add(enumFarg.eBrown)
                Case 3
                    Colourmap.Add(enumFarg.eYellow)
                Case 4
                    Colourmap.Add(enumFarg.eRed)
                Case 5
                    Colourmap.Add(enumFarg.eOrangeRed)
                Case 6
                    Colourmap.Add(enumFarg.eDeepPink)
                Case 7
                    Colourmap.Add(enumFarg.eMagenta)
            End Select
            delta += amount
        Next
    End Sub
    ''' <summary>
    ''' Same scheme for shear, with six thresholds and a default step of the largest shear amount /
    ''' 5: a maximum of 1000 gives 200, 400 … 1200, so the fifth threshold equals the maximum.
    ''' </summary>
    Sub asv_init()
        Dim amount As Single
        Dim delta As Single
        Dim i As Integer

        If AmountStep_shear.num Then
            amount = AmountStep_shear.num
        Else
            'Calculated Default amount
            amount = cyraDex.Construction.ShearBuffer.AsvMaxmm2 / 5
        End If
        Legend.Clear()
        Colourmap.Clear()
        delta = amount 'Default
        For i = 0 To 5
            Legend.Add(delta)
            Select Case i
                Case 0
                    Colourmap.Add(enumFarg.eBlue)
                Case 1
                    Colourmap.Add(enumFarg.eGreen)
                Case 2
                    Colourmap.Add(enumFarg.eBrown)
                Case 3
                    Colourmap.Add(enumFarg.eYellow)
                Case 4
                    Colourmap.Add(enumFarg.eRed)
                Case 5
                    Colourmap.Add(enumFarg.eMagenta)


            End Select
            delta += amount
        Next
    End Sub

    ''' <summary>
    ''' Draws one coloured polyline per line range of a displayed shape. At each node in range, the
    ''' value is the largest of the enabled ULS and SLS envelopes and never below 0; with no flag
    ''' enabled, the node is skipped. Coordinates come from the node projection picked by
    ''' Shapes.ViewGeometry, and a range needs at least two points to be drawn. Colours follow
    ''' Legend and Colourmap, so as_init should run first.
    ''' </summary>
    Sub amount_as(ByVal ULSAsCalc As clsAsCalc, ByVal SLSAsCalc As clsAsCalc, ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal xstart As Integer,
                  ByVal zstart As Integer, ByVal xyscale As Single, ByVal drawObjects As List(Of clsDrawObject))
        Dim oDrawObject As clsDrawObject
        Dim X As New List(Of Single)
        Dim Y As New List(Of Single)
        Dim value As New List(Of Single)
        Dim Node As Integer
        Dim Amount As Single
        Dim AddValue As Boolean

        For Each oLineNode As structLineNode In LineNodeList
            If Shapes.List(oLineNode.ShapeNo).Display Then
                X.Clear()
                Y.Clear()
                value.Clear()

                For Section As Integer = 0 To path.Count(oLineNode.Line) - 1
                    Node = path.GetNode(oLineNode.Line, Section)
                    ' Only nodes between the FromNode and ToNode that MkShapeLineList set belong
                    ' to this range.
                    If Node >= oLineNode.FromNode And Node <= oLineNode.ToNode Then
                        Amount = 0.0F
                        AddValue = False
                        If ifULSBendingMin.Value Then
                            Amount = Math.Max(ULSAsCalc.Amountmm2(enumEnvelope.min, oLineNode.Line, Section), Amount)
                            AddValue = True
                        End If
                        If ifULSBendingMax.Value Then
                            Amount = Math.Max(ULSAsCalc.Amountmm2(enumEnvelope.max, oLineNode.Line, Section), Amount)
                            AddValue = True
                        End If
                        If ifSLSCrackWidthmin.Value Then
                            Amount = Math.Max(SLSAsCalc.Amountmm2(enumEnvelope.min, oLineNode.Line, Section), Amount)
                            AddValue = True
                        End If
                        If ifSLSCrackWidthmax.Value Then
                            Amount = Math.Max(SLSAsCalc.Amountmm2(enumEnvelope.max, oLineNode.Line, Section), Amount)
                            AddValue = True
                        End If

                        If AddValue Then
                            value.Add(Amount)
                            Select Case Shapes.ViewGeometry
                                Case enumViewGeometry.xy
                                    X.Add(Shapes.NodeRepresentations(Node).XCoord)
                                    Y.Add(Shapes.NodeRepresentations(Node).YCoord)
                                Case enumViewGeometry.xz
                                    X.Add(Shapes.NodeRepresentations(Node).XCoord)
                                    Y.Add(Shapes.NodeRepresentations(Node).ZCoord)
                                Case enumViewGeometry.yz
                                    X.Add(Shapes.NodeRepresentations(Node).YCoord)
                                    Y.Add(Shapes.NodeRepresentations(Node).ZCoord)
                            End Select
                        End If
                    End If
                Next
                If value.Count > 1 Then
                    oDrawObject = Nothing
                    oDrawObject = New clsDrawObject
                    oDrawObject.xwindow = xwindow
                    ' The caller's start is added to the shapes' own paper origin, and xyscale is
                    ' passed to PolyLinjeColour along with the points.
                    oDrawObject.xstartpaper = xstart + Shapes.xstartpaper
                    oDrawObject.zstartpaper = zstart + Shapes.zstartpaper
                    oDrawObject.LineColour = enumFarg.eBrown
                    oDrawObject.LinjeTjocklek = enumLinjeTjocklek.etjock
                    oDrawObject.PolyLinjeColour(xyscale, X, Y, value, Legend, Colourmap)
                    drawObjects.Add(oDrawObject)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Single-choice variant: bMax takes the larger of the ULS and SLS max envelopes at each node,
    ''' otherwise the larger of their min envelopes, again never below 0. Every node in range is
    ''' plotted, unlike in the flag-driven overload.
    ''' </summary>
    Sub amount_as(ByVal ULSAsCalc As clsAsCalc, ByVal SLSAsCalc As clsAsCalc, ByVal bMax As Boolean, ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal xstart As Integer,
                  ByVal zstart As Integer, ByVal xyscale As Single, ByVal drawObjects As List(Of clsDrawObject))
        Dim oDrawObject As clsDrawObject
        Dim X As New List(Of Single)
        Dim Y As New List(Of Single)
        Dim value As New List(Of Single)
        Dim Node As Integer
        Dim Amount As Single
        Dim AddValue As Boolean

        For Each oLineNode As structLineNode In LineNodeList
            If Shapes.List(oLineNode.ShapeNo).Display Then
                X.Clear()
                Y.Clear()
                value.Clear()

                For Section As Integer = 0 To path.Count(oLineNode.Line) - 1
                    Node = path.GetNode(oLineNode.Line, Section)
                    If Node >= oLineNode.FromNode And Node <= oLineNode.ToNode Then
                        Amount = 0.0F
                        AddValue = False
                        If bMax Then
                            Amount = Math.Max(ULSAsCalc.Amountmm2(enumEnvelope.max, oLineNode.Line, Section), Amount)
                            Amount = Math.Max(SLSAsCalc.Amountmm2(enumEnvelope.max, oLineNode.Line, Section), Amount)
                            AddValue = True
                        Else
                            Amount = Math.Max(ULSAsCalc.Amountmm2(enumEnvelope.min, oLineNode.Line, Section), Amount)
                            Amount = Math.Max(SLSAsCalc.Amountmm2(enumEnvelope.min, oLineNode.Line, Section), Amount)
                            AddValue = True
                        End If

                        If AddValue Then
                            value.Add(Amount)
                            Select Case Shapes.ViewGeometry
                                Case enumViewGeometry.xy
                                    X.Add(Shapes.NodeRepresentations(Node).XCoord)
                                    Y.Add(Shapes.NodeRepresentations(Node).YCoord)
                                Case enumViewGeometry.xz
                                    X.Add(Shapes.NodeRepresentations(Node).XCoord)
                                    Y.Add(Shapes.NodeRepresentations(Node).ZCoord)
                                Case enumViewGeometry.yz
                                    X.Add(Shapes.NodeRepresentations(Node).YCoord)
                                    Y.Add(Shapes.NodeRepresentations(Node).ZCoord)
                            End Select
                        End If
                    End If
                Next
                If value.Count > 1 Then
                    oDrawObject = Nothing
                    oDrawObject = New clsDrawObject
                    oDrawObject.xwindow = xwindow
                    oDrawObject.xstartpaper = xstart + Shapes.xstartpaper
                    oDrawObject.zstartpaper = zstart + Shapes.zstartpaper
                    oDrawObject.LineColour = enumFarg.eBrown
                    oDrawObject.LinjeTjocklek = enumLinjeTjocklek.etjock
                    oDrawObject.PolyLinjeColour(xyscale, X, Y, value, Legend, Colourmap)
                    drawObjects.Add(oDrawObject)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Plots the shear amount at each node in range, with the same ranges, projection and two-point
    ''' minimum as amount_as; asv_init should set the scale first.
    ''' </summary>
    Sub amount_asv(ByVal ShearBuffer As clsShearBuffer, ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal xstart As Integer,
                   ByVal zstart As Integer, ByVal xyscale As Single, ByVal drawObjects As List(Of clsDrawObject))
        Dim oDrawObject As clsDrawObject
        Dim X As New List(Of Single)
        Dim Y As New List(Of Single)
        Dim value As New List(Of Single)
        Dim Node As Integer
        Dim Amount As Single

        For Each oLineNode As structLineNode In LineNodeList
            If Shapes.List(oLineNode.ShapeNo).Display Then
                X.Clear()
                Y.Clear()
                value.Clear()

                For Section As Integer = 0 To path.Count(oLineNode.Line) - 1
                    Node = path.GetNode(oLineNode.Line, Section)
                    If Node >= oLineNode.FromNode And Node <= oLineNode.ToNode Then
                        ' asv is scaled by 10^6 before it is compared with the legend, so 0.0005
                        ' becomes 500.
                        Amount = ShearBuffer.asv(oLineNode.Line, Section) * 10 ^ 6
                        value.Add(Amount)
                        Select Case Shapes.ViewGeometry
                            Case enumViewGeometry.xy
                                X.Add(Shapes.NodeRepresentations(Node).XCoord)
                                Y.Add(Shapes.NodeRepresentations(Node).YCoord)
                            Case enumViewGeometry.xz
                                X.Add(Shapes.NodeRepresentations(Node).XCoord)
                                Y.Add(Shapes.NodeRepresentations(Node).ZCoord)
                            Case enumViewGeometry.yz
                                X.Add(Shapes.NodeRepresentations(Node).YCoord)
                                Y.Add(Shapes.NodeRepresentations(Node).ZCoord)
                        End Select
                    End If
                Next
                If value.Count > 1 Then
                    oDrawObject = Nothing
                    oDrawObject = New clsDrawObject
                    oDrawObject.xwindow = xwindow
                    oDrawObject.xstartpaper = xstart + Shapes.xstartpaper
                    oDrawObject.zstartpaper = zstart + Shapes.zstartpaper
                    oDrawObject.LineColour = enumFarg.eBrown
                    oDrawObject.LinjeTjocklek = enumLinjeTjocklek.etjock
                    oDrawObject.PolyLinjeColour(xyscale, X, Y, value, Legend, Colourmap)
                    drawObjects.Add(oDrawObject)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Draws every section of the chosen line as one plain polyline, whatever shape it crosses and
    ''' whether or not that shape is displayed.
    ''' </summary>
    Sub path_selected(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal xstart As Integer,
                      ByVal zstart As Integer, ByVal xyscale As Single, ByVal CurrentPathLine As Integer,
                      ByVal drawObjects As List(Of clsDrawObject))
        Dim oDrawObject As clsDrawObject
        Dim X As New List(Of Single)
        Dim Y As New List(Of Single)
        Dim Node As Integer

        X.Clear()
        Y.Clear()

        For Section As Integer = 0 To path.Count(CurrentPathLine) - 1
            Node = path.GetNode(CurrentPathLine, Section)
            Select Case Shapes.ViewGeometry
                Case enumViewGeometry.xy
                    X.Add(Shapes.NodeRepresentations(Node).XCoord)
                    Y.Add(Shapes.NodeRepresentations(Node).YCoord)
                Case enumViewGeometry.xz
                    X.Add(Shapes.NodeRepresentations(Node).XCoord)
                    Y.Add(Shapes.NodeRepresentations(Node).ZCoord)
                Case enumViewGeometry.yz
                    X.Add(Shapes.NodeRepresentations(Node).YCoord)
                    Y.Add(Shapes.NodeRepresentations(Node).ZCoord)
            End Select
        Next
        oDrawObject = Nothing
        oDrawObject = New clsDrawObject
        oDrawObject.xwindow = xwindow
        oDrawObject.xstartpaper = xstart + Shapes.xstartpaper
        oDrawObject.zstartpaper = zstart + Shapes.zstartpaper
        oDrawObject.LineColour = enumFarg.eBrown
        oDrawObject.LinjeTjocklek = enumLinjeTjocklek.etjock
        oDrawObject.PolyLinje(xyscale, X, Y)
        drawObjects.Add(oDrawObject)
    End Sub


    ''' <summary>
    ''' Places one label per line at the first in-range node of its first displayed range, and
    ''' ListLines stops a line that crosses several shapes from being labelled again. The position
    ''' is the paper origin plus the projected coordinates times xyscale.
    ''' </summary>
    Sub linno(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal xstart As Integer,
              ByVal zstart As Integer, ByVal xyscale As Single, ByVal drawObjects As List(Of clsDrawObject))
        Dim oDrawObject As clsDrawObject
        Dim X As Single
        Dim Y As Single
        Dim Node As Integer
        Dim ListLines As New List(Of Integer)

        For Each oLineNode As structLineNode In LineNodeList
            If Shapes.List(oLineNode.ShapeNo).Display Then
                For Section As Integer = 0 To path.Count(oLineNode.Line) - 1
                    Node = path.GetNode(oLineNode.Line, Section)
                    If Node >= oLineNode.FromNode And Node <= oLineNode.ToNode Then
                        Select Case Shapes.ViewGeometry
                            Case enumViewGeometry.xy
                                X = Shapes.NodeRepresentations(Node).XCoord
                                Y = Shapes.NodeRepresentations(Node).YCoord
                            Case enumViewGeometry.xz
                                X = Shapes.NodeRepresentations(Node).XCoord
                                Y = Shapes.NodeRepresentations(Node).ZCoord
                            Case enumViewGeometry.yz
                                X = Shapes.NodeRepresentations(Node).YCoord
                                Y = Shapes.NodeRepresentations(Node).ZCoord

                        End Select
                        ' The label needs only the first matching node.
                        Exit For
                    End If
                Next
                If ListLines.Contains(oLineNode.Line) = False Then
                    ListLines.Add(oLineNode.Line)
                    oDrawObject = Nothing
                    oDrawObject = New clsDrawObject
                    oDrawObject.xwindow = xwindow
                    oDrawObject.xstartpaper = xstart + Shapes.xstartpaper + X * xyscale
                    oDrawObject.zstartpaper = zstart + Shapes.zstartpaper + Y * xyscale
                    oDrawObject.LineColour = enumFarg.eBlack
                    oDrawObject.text = clsLines.desc4(oLineNode.Line)
                    drawObjects.Add(oDrawObject)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Empties the model data so MkShapes can start again; display settings, Legend, Colourmap and
    ''' LineNodeList are kept.
    ''' </summary>
    Public Sub Clear()
        Me.NodeCoupling.Clear()
        Me.CornerNodes.Clear()
        Me.Shapes.NodeRepresentations.Clear()
        Me.ElementList.Clear()
        Me.Shapes.List.Clear()
        path.clear()
    End Sub
    ''' <summary>
    ''' MkShapes does nothing until couplings have been loaded.
    ''' </summary>
    Public Function Valid() As Boolean
        Return NodeCoupling.Count > 0
    End Function
    ''' <summary>
    ''' Change tracking and input storage are handled by path.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Return path.Modifierad()
    End Function
    Public Sub SetIndataParam()
        path.SetIndataParam()
    End Sub
    Public Function Modifierad_SetIndataParam() As Boolean
        Return path.Modifierad_SetIndataParam
    End Function

    ''' <summary>
    ''' Counterpart of SetSettings, reading the same settings that SetSettings writes.
    ''' </summary>
    Private Sub GetSettings()
        AmountStep_bending.num = My.Settings.AmountStep_bending
        AmountStep_shear.num = My.Settings.AmountStep_shear
        ifULSBendingMax.Value = My.Settings.ULSBendingMax
        ifULSBendingMin.Value = My.Settings.ULSBendingMin
        ifSLSCrackWidthmax.Value = My.Settings.SLSCrackWidthmax
        ifSLSCrackWidthmin.Value = My.Settings.SLSCrackWidthmin
    End Sub
    ''' <summary>
    ''' Writes the current steps and flags back and saves them, so the next instance's GetSettings
    ''' reads them.
    ''' </summary>
    Private Sub SetSettings()
        My.Settings.AmountStep_bending = AmountStep_bending.num
        My.Settings.AmountStep_shear = AmountStep_shear.num
        My.Settings.ULSBendingMax = ifULSBendingMax.Value
        My.Settings.ULSBendingMin = ifULSBendingMin.Value
        My.Settings.SLSCrackWidthmax = ifSLSCrackWidthmax.Value
        My.Settings.SLSCrackWidthmin = ifSLSCrackWidthmin.Value
        My.Settings.Save()
    End Sub

End Class
