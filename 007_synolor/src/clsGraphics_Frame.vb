' Builds drawing objects for a frame diagram: moment, eTvarkraft or eNedbojning, as chosen by Typ,
' for all members or for the one set through StangId. Create first gets the geometry scale and
' offsets from GetSkalaDiagram and the maximum section values from GetMaxNVMBalk, then sizes the
' three clsSkalan scales. For each member it adds a thick line for the member and then its diagram
' curves, and finally it adds three axis objects. Objects are appended to the caller's list, which
' is never cleared here, so callers set Typ and StangId before calling Create.
Imports System.Math
Imports System.Drawing.Drawing2D

Public Class clsGraphics_Frame

    Public Moment As New clsSkalan
    Public Tvarkraft As New clsSkalan
    Public Nebojning As New clsSkalan

    Private m_diagram As enumGraphics_Frame
    ''' <summary>
    ''' The value -1 selects all members; any other value is a 0-based member index.
    ''' </summary>
    Private m_iStangId As Integer = CInt(-1)

    Private xyscalegeom As Single
    ''' <summary>
    ''' Copied into PixelPerPappersmm of every object that Create makes.
    ''' </summary>
    Private m_Pixelmm As Single = CInt(5)

    Public Property Pixelmm() As Integer
        Get
            Return m_Pixelmm
        End Get
        Set(ByVal Value As Integer)
            m_Pixelmm = Value
        End Set
    End Property

    ''' <summary>
    ''' Takes a 0-based index. Create loops from m_iStangId + 1 and calls GetStang with i - 1, so it
    ''' reaches the same member.
    ''' </summary>
    Public WriteOnly Property StangId() As Short
        Set(ByVal Value As Short)
            m_iStangId = Value
        End Set
    End Property

    Public WriteOnly Property Typ() As enumGraphics_Frame
        Set(ByVal Value As enumGraphics_Frame)
            m_diagram = Value
        End Set
    End Property

    ''' <summary>
    ''' Uses offsets 0, 0 and scale 1.
    ''' </summary>
    Public Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject))

        Create(xwindow, zwindow, 0, 0, 1, drawObjects)

    End Sub
    Public Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal xstart As Integer, ByVal zstart As Integer, ByVal drawObjects As List(Of clsDrawObject))
        Create(xwindow, zwindow, xstart, zstart, 1, drawObjects)
    End Sub

    Public Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal xstart As Integer, ByVal zstart As Integer, ByVal scale As Single, ByVal drawObjects As List(Of clsDrawObject))
        Dim xsnitt(0 To 40) As Single
        Dim zsnitt(0 To 40) As Single
        Dim Antsnitt As Integer
        Dim c As Single
        Dim d As Single
        Dim xgeomKrft As Single
        Dim zgeomKrft As Single
        Dim lengd As Single
        Dim v As Single
        Dim xkrd As Single
        Dim zkrd As Single
        Dim iStang As Single
        Dim nStang As Single

        Dim dObj As clsDrawObject

        ' Passed to every Diagram call as the point count. xsnitt and zsnitt have 41 entries,
        ' indexes 0 to 40.
        Antsnitt = cyraDex.Construction.SnittKrafter.Antalsnitt

        Dim M(1) As Single
        Dim N(1) As Single
        Dim V1(1) As Single
        Dim NEBJNING(1) As Single

        Call cyraDex.Construction.GetSkalaDiagram(xwindow, zwindow, xyscalegeom, xgeomKrft, zgeomKrft)
        Call cyraDex.Construction.SnittKrafter.GetMaxNVMBalk(M(0), M(1), N(0), N(1), V1(0), V1(1), NEBJNING(0))

        ' Each scale is given half the window height and a two-element array filled by
        ' GetMaxNVMBalk.
        With Moment
            .DiagramTyp = enumDiagramTyp.emoment
            .SetSkala(zwindow * 0.5, 2, V1)
        End With
        With Tvarkraft
            .DiagramTyp = enumDiagramTyp.eTvarkraft
            .SetSkala(zwindow * 0.5, 2, N)
        End With
        With Nebojning
            .DiagramTyp = enumDiagramTyp.eNedbojning
            .SetSkala(zwindow * 0.5, 1, NEBJNING)
        End With

        ' Loops from 1 to StangFile.Antal for all members, or runs exactly one pass for the chosen
        ' member.
        If m_iStangId = -1 Then
            iStang = 1
            nStang = cyraDex.Construction.StangFile.Antal
        Else
            iStang = m_iStangId + 1
            nStang = m_iStangId + 1
        End If
        Select Case m_diagram
            Case enumGraphics_Frame.enumMomentDiagram, enumGraphics_Frame.enumTvarkraftDiagram
                'Allt inom index
                For i As Integer = iStang To nStang
                    If m_iStangId = -1 Then
                        Call cyraDex.Construction.Getxz(cyraDex.Construction.StangFile.GetStang(i - 1), xkrd, zkrd, c, d, lengd, False)
                    Else
                        Call cyraDex.Construction.Getxz(cyraDex.Construction.StangFile.GetStang(i - 1), xkrd, zkrd, c, d, lengd, True)
                        ' When a single member is drawn, it is scaled to 80 percent of the window
                        ' width and centred. For example, xwindow = 1000 and lengd = 5 give a
                        ' scale of 160 and an x offset of 500 - 400 = 100, so the member spans 100
                        ' to 900.
                        xyscalegeom = 0.8 * xwindow / lengd
                        xgeomKrft = xwindow * 0.5 - 0.5 * lengd * xyscalegeom
                        zgeomKrft = zwindow * 0.5
                    End If

                    cyraDex.Construction.SnittKrafter.GenNMVVektor(i, lengd)
                    dObj = Nothing
                    dObj = New clsDrawObject
                    With dObj
                        .PixelPerPappersmm = Me.Pixelmm
                        .xwindow = xwindow
                        ' Start point = caller offset + diagram offset + node coordinate times the
                        ' scale. The curve objects below use the same start, so they line up with
                        ' the member line.
                        .xstartpaper = xstart + xgeomKrft + xkrd * xyscalegeom
                        .zstartpaper = zstart + zgeomKrft + zkrd * xyscalegeom
                        .LinjeTjocklek = enumLinjeTjocklek.etjock
                        .Linje(xyscalegeom, lengd)
                        .Transform(cyraDex.Construction.TrnKrd, False)
                    End With
                    drawObjects.Add(dObj)

                    cyraDex.Construction.SnittKrafter.GenNMVVektor(i, lengd)
                    Select Case m_diagram
                        Case enumGraphics_Frame.enumMomentDiagram
                            ' Moment draws four curves per member from GetMx, and eTvarkraft draws
                            ' two from GetVx.
                            For i1 As Short = 1 To 4
                                cyraDex.Construction.SnittKrafter.GetMx(i, i1, xsnitt, zsnitt)
                                dObj = Nothing
                                dObj = New clsDrawObject
                                With dObj
                                    .PixelPerPappersmm = Me.Pixelmm
                                    .xwindow = xwindow
                                    .xstartpaper = xstart + xgeomKrft + xkrd * xyscalegeom
                                    .zstartpaper = zstart + zgeomKrft + zkrd * xyscalegeom
                                    .Diagram(enumDiagramTyp.emoment, xyscalegeom, Moment.Skala, Antsnitt, xsnitt, zsnitt)
                                    .Transform(cyraDex.Construction.TrnKrd, False)
                                End With
                                drawObjects.Add(dObj)
                            Next
                        Case enumGraphics_Frame.enumTvarkraftDiagram
                            For i1 As Short = 1 To 2
                                cyraDex.Construction.SnittKrafter.GetVx(i, i1, xsnitt, zsnitt)
                                dObj = Nothing
                                dObj = New clsDrawObject
                                With dObj
                                    .PixelPerPappersmm = Me.Pixelmm
                                    .xwindow = xwindow
                                    .xstartpaper = xstart + xgeomKrft + xkrd * xyscalegeom
                                    .zstartpaper = zstart + zgeomKrft + zkrd * xyscalegeom
                                    .Diagram(enumDiagramTyp.eTvarkraft, xyscalegeom, Tvarkraft.Skala, Antsnitt, xsnitt, zsnitt)
                                    .Transform(cyraDex.Construction.TrnKrd, False)
                                End With
                                drawObjects.Add(dObj)
                            Next
                    End Select
                Next i
                '2 Axlar
                For i As Integer = 0 To 2
                    'Xaxel
                    dObj = Nothing
                    dObj = New clsDrawObject
                    With dObj
                        .PixelPerPappersmm = Me.Pixelmm
                        .xwindow = xwindow
                        .xstartpaper = xstart + xgeomKrft - xkrd * xyscalegeom
                        .zstartpaper = zstart + zgeomKrft + zkrd * xyscalegeom
                        .m_eAlignZMattLinjeText = enumAlignZMattLinjeText.eLeft
                        Select Case m_diagram
                            Case enumGraphics_Frame.enumMomentDiagram
                                .Zaxel(Moment.Skala, Moment.Tic, If(i = 0, Moment.Lengd, -Moment.Lengd))
                            Case enumGraphics_Frame.enumTvarkraftDiagram
                                .Zaxel(Tvarkraft.Skala, Tvarkraft.Tic, If(i = 0, Tvarkraft.Lengd, -Tvarkraft.Lengd))
                        End Select
                    End With
                    drawObjects.Add(dObj)
                Next

            Case enumGraphics_Frame.enumNedbojningDiagram
                'Allt inom index
                For i As Short = iStang To nStang
                    If m_iStangId = -1 Then
                        Call cyraDex.Construction.Getxz(cyraDex.Construction.StangFile.GetStang(i - 1), xkrd, zkrd, c, d, lengd, False)
                    Else
                        Call cyraDex.Construction.Getxz(cyraDex.Construction.StangFile.GetStang(i - 1), xkrd, zkrd, c, d, lengd, True)
                        xyscalegeom = 0.8 * xwindow / lengd
                        xgeomKrft = xwindow * 0.5 - 0.5 * lengd * xyscalegeom
                        zgeomKrft = zwindow * 0.5
                    End If

                    ' Generera, GenDefxVektor and GetDefxRam run in this order before the curve is
                    ' read into xsnitt and zsnitt.
                    cyraDex.Construction.SnittKrafter.Generera(i, lengd)

                    dObj = Nothing
                    dObj = New clsDrawObject
                    With dObj
                        .PixelPerPappersmm = Me.Pixelmm
                        .xwindow = xwindow
                        .xstartpaper = xstart + xgeomKrft + xkrd * xyscalegeom
                        .zstartpaper = zstart + zgeomKrft + zkrd * xyscalegeom
                        .LinjeTjocklek = enumLinjeTjocklek.etjock
                        .Linje(xyscalegeom, lengd)
                        .Transform(cyraDex.Construction.TrnKrd, False)
                    End With
                    drawObjects.Add(dObj)

                    cyraDex.Construction.SnittKrafter.GenDefxVektor(i, lengd)
                    ' GetDefxRam receives the geometry and deflection scales, and Diagram then
                    ' gets 1 in place of xyscalegeom.
                    cyraDex.Construction.SnittKrafter.GetDefxRam(i, xyscalegeom, Nebojning.Skala, xsnitt, zsnitt)

                    dObj = Nothing
                    dObj = New clsDrawObject
                    With dObj
                        .PixelPerPappersmm = Me.Pixelmm
                        .xwindow = xwindow
                        .xstartpaper = xstart + xgeomKrft + xkrd * xyscalegeom
                        .zstartpaper = zstart + zgeomKrft + zkrd * xyscalegeom
                        .Diagram(enumDiagramTyp.eNedbojning, 1, Nebojning.Skala, Antsnitt, xsnitt, zsnitt)
                        .Transform(cyraDex.Construction.TrnKrd, False)
                    End With
                    drawObjects.Add(dObj)
                Next
                For i As Integer = 0 To 2
                    'Xaxel
                    dObj = Nothing
                    dObj = New clsDrawObject
                    With dObj
                        .PixelPerPappersmm = Me.Pixelmm
                        .xwindow = xwindow
                        .xstartpaper = xstart + xgeomKrft - xkrd * xyscalegeom
                        .zstartpaper = zstart + zgeomKrft + zkrd * xyscalegeom
                        ' Only the deflection axes set a text size.
                        .TextSize = 6
                        .m_eAlignZMattLinjeText = enumAlignZMattLinjeText.eLeft
                        .Zaxel(Nebojning.Skala, Nebojning.Tic, If(i = 0, Nebojning.Lengd, -Nebojning.Lengd))
                    End With
                    drawObjects.Add(dObj)
                Next
        End Select
    End Sub

End Class
