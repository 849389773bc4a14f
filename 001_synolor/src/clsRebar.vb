''' <summary>
''' Holds one longitudinal reinforcement group on one side of a section. It turns a required steel
''' area into bars per layer and derives bar depth, steel stress and anchorage length from that
''' layout. One of the full Init variants must run first: it sets side, diameter and the layer
''' geometry in cm, and creates the Arrange helper that BarsLayer consults for user-fixed layers.
''' GenerateBars fills Rebars layer by layer from BarsLayer and cm.ztp, and SetCalcRebars builds
''' Rebars from the typed Jarn input instead. GetListOfBars and LayerText read the layout back, and
''' clsSecType.beam switches between whole counts and bars per metre.
''' </summary>
Public Class clsRebar
    Inherits clsRebar_bas
    Private Const m2mm2 As Double = 1000000.0


    ''' <summary>
    ''' Total bars over all layers; calcd and fst divide by it, so it has to match the sum of
    ''' Rebars.
    ''' </summary>
    Public NoOfBars As Single
    ''' <summary>
    ''' Bars per layer, index i lying at depth cm.ztp(i); whole counts for a beam, bars per metre
    ''' width (possibly fractional) for a slab.
    ''' </summary>
    Public Rebars As New List(Of Single)

    Dim Designsituation As New clsDesignsituation

    Public cm As New clsCm

    ''' <summary>
    ''' When set, GenerateBars puts the exact fractional count Area/(π·fi²/4) into a single layer
    ''' and returns Ok without spreading layers or recomputing d.
    ''' </summary>
    Public bDoNotGenerateBars As Boolean = False
    Private meSectionSide As enumSectionSide
    Private uh As Single

    Private h As Single

    ''' <summary>
    ''' Tension side of the section; fst compares it with meSectionSide to choose the sign of the
    ''' bar strains.
    ''' </summary>
    Private meSectionTension As enumSectionTensionSide
    ''' <summary>
    ''' Created by every Init variant except Init(h); BarsLayer reads it directly, so one of those
    ''' variants must run before bars are generated.
    ''' </summary>
    Private Arrange As clsRebarArrange
    ''' <summary>Design tensile strength [MPa] of the concrete round the bars, set by the caller (clsConcrete.fctd).</summary>
    Public fctd As Single
    ''' <summary>
    ''' True (default): the design anchorage length lbd is lb,rqd itself (tension across the bar).
    ''' False: lbd = α2·lb,rqd, Ec2 8.4.4 (clsConcreteDesigner_bas sets it from BetongMaterial.islbrqd).
    ''' </summary>
    Public islbrqd As Boolean = True
    Public Sub New()
    End Sub

    Public Sub New(ByVal eSectionSide As enumSectionSide,
                   ByVal h As Single,
                   ByVal fi As Single,
                   ByVal cminbdur As Single,
                   ByVal fistirrup As Single,
                   ByVal dg As Single)
        Init(eSectionSide, h, fi, cminbdur, fistirrup, dg)
    End Sub


    ''' <summary>
    ''' Sets side, diameter and height, lets cm place the layers from cover, stirrup diameter and
    ''' aggregate size dg, and creates Arrange for this side.
    ''' </summary>
    Public Sub Init(ByVal eSectionSide As enumSectionSide,
                    ByVal h As Single,
                    ByVal fi As Single,
                    ByVal cminbdur As Single,
                    ByVal fistirrup As Single,
                    ByVal dg As Single)
        meSectionSide = eSectionSide
        Me.fi = fi
        Me.h = h
        cm.Init(eSectionSide, h, fi, cminbdur, fistirrup, dg)

        Arrange = New clsRebarArrange(eSectionSide)
    End Sub

    ''' <summary>
    ''' Slab counterpart of Init: cm receives the secondary bar diameter fisec where Init passes a
    ''' stirrup diameter.
    ''' </summary>
    Public Sub InitSlab(ByVal eSectionSide As enumSectionSide, ByVal h As Single,
               ByVal fi As Single,
               ByVal cminbdur As Single,
               ByVal fisec As Single,
               ByVal dg As Single)

        meSectionSide = eSectionSide
        Me.fi = fi
        Me.h = h
        cm.InitSlab(eSectionSide, h, fi, cminbdur, fisec, dg)

        Arrange = New clsRebarArrange(eSectionSide)
    End Sub
    ''' <summary>
    ''' Gives cm the depth d directly and leaves fi as it was.
    ''' </summary>
    Public Sub Init(ByVal eSectionSide As enumSectionSide, ByVal h As Single, ByVal d As Single)
        meSectionSide = eSectionSide
        Me.h = h

        cm.Init(eSectionSide, h, d)

        Arrange = New clsRebarArrange(eSectionSide)
    End Sub
    ''' <summary>
    ''' Only passes the new height to cm; Me.h, the side and Arrange keep their values, so lb still
    ''' uses the previous h.
    ''' </summary>
    Public Sub Init(h As Single)
        cm.Init(h)
    End Sub


    Public Property eSectionSide As enumSectionSide
        Get
            Return meSectionSide
        End Get
        Set(value As enumSectionSide)
            meSectionSide = value
        End Set
    End Property

    Public Property eSectionTension() As enumSectionTensionSide
        Get
            Return meSectionTension
        End Get
        Set(ByVal Value As enumSectionTensionSide)
            meSectionTension = Value
            ' cm receives the new tension side before d is read from it, so d becomes the first
            ' layer depth as cm now places it; a later calcd replaces it with the weighted mean.
            cm.eSectionTension = Value
            d = cm.ztp(0)
        End Set
    End Property

    ''' <summary>
    ''' Capacity of the first layer, the one nearest the edge.
    ''' </summary>
    Public Function BarsLayerEdge(ByVal bw As Single) As Single
        Return BarsLayer(0, bw)
    End Function


    ''' <summary>
    ''' Number of bars that fit in one layer of width bw. A layer fixed in Arrange gives its stored
    ''' count for a beam, or bw over the stored spacing for a slab. Otherwise n bars with clear gap
    ''' horizontel need n·fi + (n−1)·horizontel ≤ bw − 2·side, which gives the formula below, never
    ''' less than 2.
    ''' </summary>
    Public Function BarsLayer(ByVal layer As Integer, ByVal bw As Single) As Single
        Dim N As Single
        Dim SpaceAdded As Single = 0.0#
        ' Defined also loads the stored value that NoOfBars then returns, so these two calls must
        ' stay in this order.
        If Arrange.Defined(layer) Then
            If clsSecType.beam Then
                N = Arrange.NoOfBars
            Else
                N = Arrange.NoOfBars(bw)
            End If
        Else
            ' With cm.castspace and room for more than four bar pitches, the extra width 0.1 −
            ' horizontel is spread over four gaps; on the bottom side layer index 1 gets no extra
            ' width.
            Dim Cond As Boolean
            If meSectionSide = enumSectionSide.eTop Then
                Cond = cm.castspace And bw / (fi + cm.horizontel) > 4.0!
            Else
                Cond = cm.castspace And bw / (fi + cm.horizontel) > 4.0! And layer <> 1
            End If
            If Cond Then
                SpaceAdded = (0.1 - cm.horizontel) / 4
            End If


            ' Example: bw 0.3, side 0.04, horizontel 0.025, fi 0.016 give 0.245/0.041 ≈ 5.98,
            ' rounded to 6 for a beam; with the widened gaps the pitch is 0.05975 and the result
            ' 4.1, rounded to 4.
            N = Math.Max((bw + cm.horizontel - 2.0! * cm.side) / ((SpaceAdded + (fi + cm.horizontel))), 2)
            If clsSecType.beam Then
                N = Math.Round(N)
            Else
                N = N
            End If
        End If
        BarsLayer = N
    End Function


    ''' <summary>
    ''' Turns Area into layers. It computes the total count first, fills the first layer up to
    ''' BarsLayer at the width of its depth, then spreads the remainder over further layers. It
    ''' returns ToManyLayers as soon as another layer would reach cm.maxlayers; Rebars then keeps
    ''' only the layers made so far and d is not recomputed.
    ''' </summary>
    Public Function GenerateBars(ByRef Section As clsSection) As enumRebarStatusCode
        Dim Added As Single
        Dim NoOf As Single
        Dim iLayer As Integer = 0

        Rebars.Clear()

        ' An area under 1 mm² counts as no steel; Rebars stays empty and calcd then sets d to the
        ' first layer depth.
        If Area < 0.000001 Then
            NoOfBars = 0
        Else
            If bDoNotGenerateBars Then
                NoOfBars = Area / (fi ^ 2 * System.Math.PI / 4)
                Rebars.Add(NoOfBars)
                Return enumRebarStatusCode.Ok
            End If
            If clsSecType.beam Then
                ' Adding 0.49 before rounding turns any count about 0.01 over a whole number into
                ' the next bar: 628 mm² of 16 mm bars (201 mm² each) is 3.12, which becomes 4.
                NoOfBars = Math.Max(Math.Round(Area / (fi ^ 2 * System.Math.PI / 4) + 0.49), 1)
            Else
                NoOfBars = Math.Max(Area / (fi ^ 2 * System.Math.PI / 4), 1)
            End If

            ' The width is taken at the depth of the layer, so a section whose width changes with
            ' depth gets its local width.
            NoOf = Math.Min(BarsLayer(iLayer, Section.getbw(cm.ztp(0))), NoOfBars)

            Rebars.Add(NoOf)
            iLayer += 1
            Added = NoOfBars - NoOf
            If Added > 0 Then
                ' On the bottom side a remainder no larger than the first layer becomes one second
                ' layer directly; this path does not consult cm.maxlayers.
                If cm.eSectionSide = enumSectionSide.eBottom And Added <= NoOf Then
                    Rebars.Add(Added)
                Else
                    ' The 0.0005 tolerance, together with rounding to three decimals below, keeps
                    ' fractional slab counts from leaving tiny leftover layers.
                    While Added > 0.0005
                        If iLayer >= cm.maxlayers Then
                            eRebarStatusCode = enumRebarStatusCode.ToManyLayers
                            Return eRebarStatusCode
                        End If
                        If Added > 0.0005 Then
                            NoOf = Math.Min(BarsLayer(iLayer, Section.getbw(cm.ztp(iLayer))), Added)
                            Rebars.Add(NoOf)
                            iLayer += 1
                            Added = Math.Round(Added - NoOf, 3)
                        End If
                    End While
                End If
            End If
        End If
        eRebarStatusCode = enumRebarStatusCode.Ok
        calcd()
        Return eRebarStatusCode
    End Function

    ''' <summary>
    ''' Gives the area in mm², each layer count after a slash, then d in mm, e.g. "804/3/1d=450" for
    ''' four 16 mm bars in two layers.
    ''' </summary>
    Public Function text() As String
        Dim res As String
        Dim aRebar As Single

        res = (Area * m2mm2).ToString("0")

        For Each aRebar In Rebars
            res = res & "/" & aRebar
        Next

        res = res & "d=" & (d * 1000).ToString("0")

        text = res

    End Function

    ''' <summary>
    ''' Basic required anchorage length [m] of one bar at the design stress sigmasd [MPa], Ec2 8.4.3:
    ''' lb,rqd = fi/4 · sigmasd/fbd, fbd = 2.25·η1·η2·fctd (8.4.2). η1 = 0.7 for top bars of a
    ''' section over 250 mm (poor bond), else 1.0; η2 = (132 − fi[mm])/100 for fi over 32 mm.
    ''' </summary>
    Public Function lb(ByVal sigmasd As Single) As Single
        Dim eta1 As Single = 1.0!
        Dim eta2 As Single = 1.0!
        ' Poor bond applies only to top bars in a section higher than 0.25 m.
        If meSectionSide = enumSectionSide.eTop And h > 0.25 Then eta1 = 0.7!
        ' For fi 0.040, η2 is (132 − 40)/100 = 0.92.
        If fi > 0.032 Then eta2 = (132 - fi * 1000) / 100
        ' Example: fi 0.016, sigmasd 435, fctd 1.2 and both η at 1 give fbd 2.7 and lb,rqd =
        ' 0.004·435/2.7 ≈ 0.644 m.
        Dim lbrqd As Single = fi / 4 * sigmasd / (2.25! * eta1 * eta2 * fctd)
        If islbrqd Then Return lbrqd
        ' Straight bar, 8.4.4: α2 = 1 − 0.15(cd − fi)/fi within 0.7..1.0, cd = min(a/2, c1, c);
        ' lbd ≥ lb,min = max(0.3·lb,rqd, 10fi, 100 mm).
        Dim cd As Single = Math.Min(cm.horizontel / 2, Math.Min(cm.side, cm.cnom))
        ' Example: cd 0.03 with fi 0.016 gives α2 = 1 − 0.15·0.014/0.016 ≈ 0.87, so lbd ≈ 0.56 m
        ' in the 0.644 m case, above the floor of 0.3·0.644 ≈ 0.19 m.
        Dim alfa2 As Single = Math.Max(0.7!, Math.Min(1.0!, 1 - 0.15! * (cd - fi) / fi))
        Return Math.Max(alfa2 * lbrqd, Math.Max(0.3! * lbrqd, Math.Max(10 * fi, 0.1!)))
    End Function

    ''' <summary>
    ''' Mean steel stress over all bars, from a linear strain profile with ecu at the edge and the
    ''' neutral axis at depth z. Each layer is held within ±fyd, and z must be nonzero. Also overwrites
    ''' d with the bar-weighted mean depth. With no bars it returns fyd and leaves d unchanged.
    ''' </summary>
    Public Function fst(ByRef ecu As Single, ByRef z As Single) As Single

        If NoOfBars = 0 Then Return fyd
        Dim a As Single
        Dim b As Single = 0.0!
        Dim Rebar As Single
        Dim Idx As Integer = 0
        Dim top As Boolean = True
        ' top is true when the bars lie on the side opposite the tension side. Their strain is
        ' then (z − depth)/z·ecu, otherwise (depth − z)/z·ecu. A positive stress therefore means
        ' compression for bars on the compressed side and tension for bars on the tension side.
        Select Case meSectionTension
            Case enumSectionTensionSide.eTop : top = meSectionSide = enumSectionSide.eBottom
            Case Else : top = meSectionSide = enumSectionSide.eTop
        End Select
        If top Then
            For Each Rebar In Rebars
                a += Rebar * Math.Max(Math.Min((z - cm.ztp(Idx)) / z * ecu * Es, fyd), -fyd)
                b += Rebar * cm.ztp(Idx)
                Idx += 1
            Next
        Else
            For Each Rebar In Rebars
                ' Example: z 0.1, depth 0.45, ecu 0.0035, Es 200000 give 3.5·0.0035·200000 = 2450
                ' MPa, which is held at fyd, e.g. 435.
                a += Rebar * Math.Max(Math.Min((cm.ztp(Idx) - z) / z * ecu * Es, fyd), -fyd)
                b += Rebar * cm.ztp(Idx)
                Idx += 1
            Next
        End If
        ' Bar-weighted mean depth, the same value calcd gives.
        d = b / NoOfBars
        fst = a / NoOfBars
    End Function
    ''' <summary>
    ''' Empties the layout and sets d to the first layer depth, ready for bars to be built up again.
    ''' </summary>
    Public Sub InitCalc()
        Rebars.Clear()
        NoOfBars = 0.0
        Area = 0.0
        d = cm.ztp(0)
    End Sub

    ''' <summary>
    ''' Bar-weighted mean depth of all layers, or the first layer depth with no bars. Example: 3
    ''' bars at 0.45 and 2 at 0.40 give (1.35 + 0.80)/5 = 0.43.
    ''' </summary>
    Public Sub calcd()
        Dim Sum As Single
        Dim Idx As Integer
        Dim Rebar As Single
        If NoOfBars = 0 Then
            d = cm.ztp(0)
        Else
            Sum = 0
            Idx = 0
            For Each Rebar In Rebars
                Sum += Rebar * cm.ztp(Idx)
                Idx += 1
            Next
            d = Sum / NoOfBars
        End If
    End Sub

    ''' <summary>
    ''' Recomputes Area (in m² when fi is in metres) and NoOfBars from Rebars, so both match a
    ''' layout that was set layer by layer.
    ''' </summary>
    Public Sub SetAreaNoOfBars()
        Area = 0
        NoOfBars = 0
        For Each Rebar As Single In Rebars
            Area += Rebar * System.Math.PI * (fi ^ 2) / 4
            NoOfBars += Rebar
        Next
    End Sub

    ''' <summary>The key the layer input is saved under, row i for layer i; set before initialize.</summary>
    Public eInPar As enumInPar
    ''' <summary>Input per layer (index 0 = layer 1): bars in the layer for a beam, spacing in mm for a slab; 0 is no bars.</summary>
    Public Jarn(9) As clsHelTal

    ''' <summary>
    ''' Must run before SetCalcRebars, Modifierad or the parameter methods, since these all read the
    ''' ten Jarn entries.
    ''' </summary>
    Public Sub initialize()
        For i As Integer = 0 To 9
            Jarn(i) = New clsHelTal(0, 999, 0)
        Next
    End Sub

    ''' <summary>
    ''' Rebars from Jarn up to the last layer given: the count for a beam, 1000/spacing bars per
    ''' metre for a slab (the inverse of LayerText). Then Area, NoOfBars and d follow.
    ''' </summary>
    Public Sub SetCalcRebars()
        Rebars.Clear()
        For i As Integer = 0 To 9
            If Jarn(i).num > 0 Then
                ' Padding with empty layers keeps layer i at index i, so cm.ztp(i) still gives its
                ' depth, and layers after the last given one are not added. Example: inputs 4, 0,
                ' 2 give Rebars {4, 0, 2}.
                While Rebars.Count < i
                    Rebars.Add(0)
                End While
                ' Slab example: a spacing of 150 mm gives 6.67 bars per metre.
                Rebars.Add(If(clsSecType.beam, Jarn(i).num, 1000.0! / Jarn(i).num))
            End If
        Next
        SetAreaNoOfBars()
        calcd()
    End Sub

    ''' <summary>
    ''' True when any of the ten layer inputs reports a change; Or evaluates every entry.
    ''' </summary>
    Public Function Modifierad() As Boolean
        For i As Integer = 0 To 9
            Modifierad = Jarn(i).Modifierad() Or Modifierad
        Next
    End Function

    ''' <summary>
    ''' Each Jarn value is stored under eInPar in row i; GetIndataParam reads the rows back the same
    ''' way.
    ''' </summary>
    Public Sub SetIndataParam()
        For i As Integer = 0 To 9
            cyraDex.InputParam.SetIndataParamSingle(eInPar, Jarn(i).num, i)
        Next
    End Sub

    Public Sub GetIndataParam()
        For i As Integer = 0 To 9
            Jarn(i).num = cyraDex.InputParam.GetIndataParamSingle(eInPar, i)
        Next
    End Sub

    ''' <summary>
    ''' Returns bar positions for every layer, with x measured from the section centre; an empty
    ''' Rebars gives an empty list.
    ''' </summary>
    Public Function GetListOfBars(section As clsSection) As List(Of TypeBar)
        Dim zkrd As Single
        Dim xkrd As Single
        Dim xStart As Single
        Dim xLeft As Single
        Dim xRigth As Single
        Dim Direction As Integer
        Dim Bw As Single


        Dim aBar As TypeBar
        Dim Lista As New List(Of TypeBar)


        If Rebars.Count > 0 Then
            If clsSecType.beam Then 'rational

                aBar.fi = fi

                For Layer = 0 To Rebars.Count - 1

                    zkrd = cm.ztp(Layer)
                    aBar.zkrd = zkrd
                    Bw = section.getbw(zkrd)

                    xStart = Bw / 2 - cm.side
                    xLeft = -Bw / 2 + cm.side

                    ' Direction flips between 1 and 2 on every bar, so bars alternate left and
                    ' right, working inward from the side covers. For 3 bars the first is at −Bw/2
                    ' + side, the second at Bw/2 − side, and the third one pitch (horizontel + fi)
                    ' right of the first.
                    Direction = 2
                    ' Converting to Integer rounds a fractional count to whole bars.
                    Dim Nmrod As Integer = Rebars(Layer)
                    For I = 1 To Nmrod
                        Direction = 3 - Direction
                        If Direction = 1 Then
                            xkrd = xLeft
                            xLeft += cm.horizontel + fi
                        Else
                            xkrd = xStart
                            xStart -= cm.horizontel + fi
                        End If
                        aBar.xkrd = xkrd
                        Lista.Add(aBar)
                    Next I

                Next
            Else 'komposit
                Dim lista2 As New List(Of TypeBar)
                Dim choose As New List(Of Boolean)
                Dim i As Integer
                Dim Distans As Single


                aBar.fi = fi
                ' Rebars(0) is bars per metre, so the spacing is its reciprocal. Layer 0 starts fi
                ' in from the left edge, and a count of 6.67 (spacing 0.15 m) places 7 bars.
                Distans = 1.0 / Rebars(0)
                zkrd = cm.ztp(0)
                aBar.zkrd = zkrd
                Bw = section.getbw(zkrd)
                xkrd = -Bw / 2 + fi
                i = 0
                While i < Rebars(0)
                    aBar.xkrd = xkrd
                    Lista.Add(aBar)
                    lista2.Add(aBar)
                    choose.Add(True)
                    i += 1
                    xkrd += Distans
                End While
                Dim Cnt As Integer
                For Layer = 1 To Rebars.Count - 1

                    ' Each further layer reuses the layer-0 positions. When it has fewer bars,
                    ' positions are dropped from the middle outward, alternating either side of
                    ' centre. Example: 6 bars in layer 0 and 4 here drop indices 3 and 4, and a
                    ' layer with at least as many bars as layer 0 takes every position.
                    For i = 0 To lista2.Count - 1
                        choose(i) = True
                    Next
                    If Rebars(Layer) < Rebars(0) Then
                        Cnt = Rebars(0) - Rebars(Layer)
                        Dim n1 As Integer = Rebars(0) / 2
                        Dim n2 As Integer = n1 + 1
                        While Cnt > 0
                            choose(n1) = False
                            n1 -= 1
                            Cnt -= 1
                            If Cnt = 0 Then
                                Exit While
                            End If
                            If n2 < lista2.Count Then
                                choose(n2) = False
                                n2 += 1
                            Else
                                choose(n1) = False
                                n1 -= 1
                            End If
                            Cnt -= 1
                        End While
                    End If


                    zkrd = cm.ztp(Layer)
                    For i = 0 To lista2.Count - 1
                        If choose(i) Then
                            aBar = lista2(i)
                            aBar.zkrd = zkrd
                            Lista.Add(aBar)
                        End If
                    Next i
                Next
            End If
            Return Lista
        Else
            Return Lista
        End If
    End Function

    ''' <summary>
    ''' Builds one display entry per layer. A beam shows the count right-aligned to four characters.
    ''' A slab shows the spacing in mm, 1000 over bars per metre, so 6.67 gives 150. Slab layers
    ''' with almost no bars, or a spacing of 999 mm or more, are left out, so entries then no longer
    ''' line up with layer indexes.
    ''' </summary>
    Public Function LayerText() As List(Of String)

        Dim Lista As New List(Of String)
        Dim Layer As Single
        For Each Layer In Rebars
            If clsSecType.beam Then
                Lista.Add(Format_Heltal(Layer, 4))
            Else
                If Layer > 0.01 Then
                    Dim No = Math.Round(1000 / Layer)
                    If No < 999 Then
                        Lista.Add(Format_Heltal(No, 4))
                    End If
                End If
            End If

        Next

        Return Lista
    End Function

    ''' <summary>
    ''' Pads on the left with spaces up to width w; a longer number is returned whole.
    ''' </summary>
    Private Function Format_Heltal(ByVal iTal As Integer, ByVal w As Integer) As String
        Dim S As String
        S = iTal.ToString("0")
        w = w - Len(S)
        If w > 0 Then
            Return Space(w) & S
        Else
            Return S
        End If
    End Function

    ''' <summary>
    ''' Fills a bilinear steel curve in two segments; rows 1 to 4 hold start strain, end strain,
    ''' slope and offset. It is elastic with slope Es up to the yield strain fyd/Es (0.002175 for
    ''' 435 and 200000 MPa), then flat at fyd up to a strain of 0.1. Fs needs indices up to (4, 2).
    ''' </summary>
    Public Sub GetFsCurv(ByRef Nfs As Integer, ByVal Fs(,) As Single)
        Nfs = 2
        Fs(1, 1) = 0.0! '  eps1
        Fs(2, 1) = fyd / Es
        Fs(3, 1) = Es
        Fs(4, 1) = 0.0! '   Offset
        Fs(1, 2) = fyd / Es '        eps2
        Fs(2, 2) = 0.1! ' Med tanke på de stora töjningar i armeringen vi kan få i brottläge
        Fs(3, 2) = 0.0! '   lutning
        Fs(4, 2) = fyd
    End Sub
End Class
