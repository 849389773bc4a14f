''' <summary>
''' The drawings of the frame program: the frame on the screen (ePaintMain: grid, bars, loads,
''' supports and nodes, the selection marked), the printed pages 1 to 3 (ePrinter: geometry, loads,
''' moment diagram) and the diagrams of frmDiagram, which clsGraphics_Frame (Snittkraft) draws.
''' Node and bar coordinates are in m with z downward; on the paper a point is at
''' (imgx + Xzero + x·Scale, imgy + Zzero + z·Scale).
''' </summary>
Public Class clsGraphics
    Inherits clsGraphics_bas

    Public Snittkraft As New clsGraphics_Frame

    Private m_diagram As enumGraphics
    Private m_diagramId As enumGraphics = enumGraphics.eMomentDiagram
    Private m_iStangId As Integer = -1
    ''' <summary>Margin round the drawing, paper units.</summary>
    Private Const Marginal As Single = 40

    Public Shadows WriteOnly Property Diagram() As enumGraphics
        Set(ByVal value As enumGraphics)
            m_diagram = value
        End Set
    End Property
    ''' <summary>The diagram ePrinterDiagram prints.</summary>
    Public WriteOnly Property DiagramId() As enumGraphics
        Set(ByVal value As enumGraphics)
            m_diagramId = value
        End Set
    End Property
    ''' <summary>The bar (zero-based) the diagrams show; -1 the whole frame.</summary>
    Public WriteOnly Property StangId() As Integer
        Set(ByVal value As Integer)
            m_iStangId = value
        End Set
    End Property
    Public Sub ResetStangId()
        m_iStangId = -1
    End Sub

    Public Overrides Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)
        Create(xwindow, zwindow, 0, 0, 1, drawObjects, clipboard)
    End Sub
    Public Overloads Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal imgx As Integer, ByVal imgy As Integer, ByVal drawObjects As List(Of clsDrawObject), ByVal clipboard As Boolean)
        Create(xwindow, zwindow, imgx, imgy, 1, drawObjects, clipboard)
    End Sub
    Public Overloads Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal imgx As Integer, ByVal imgy As Integer, ByVal zoom As Single,
                                ByVal drawObjects As List(Of clsDrawObject), ByVal clipboard As Boolean)
        drawObjects.Clear()
        If Not Valid(xwindow, zwindow) Then Exit Sub
        Dim oEc120 As clsEc120 = cyraDex.Construction
        Select Case m_diagram
            Case enumGraphics.ePaintMain
                Dim sk, x0, z0 As Single
                Skala(xwindow, zwindow, sk, x0, z0)
                oEc120.Scale = sk
                oEc120.Xzero = x0
                oEc120.Zzero = z0
                Ram(xwindow, zwindow, imgx, imgy, True, True, True, drawObjects)
            Case enumGraphics.ePrinter
                Select Case pageNumber
                    Case 1
                        Rub(xwindow, zwindow, "Geometri", drawObjects)
                        Ram(xwindow, zwindow, 0, 0, False, True, False, drawObjects)
                    Case 2
                        Rub(xwindow, zwindow, "Laster", drawObjects)
                        Ram(xwindow, zwindow, 0, 0, False, False, True, drawObjects)
                    Case 3
                        If oEc120.CalcOk Then
                            Rub(xwindow, zwindow, "Momentdiagram " & clsLoadCombFile.ULS_Text(), drawObjects)
                            Diagram_Frame(xwindow, zwindow, 0, 0, enumGraphics.eMomentDiagram, -1, drawObjects)
                        End If
                End Select
            Case enumGraphics.eMomentDiagram, enumGraphics.eTvarkraftDiagram, enumGraphics.eNedbojningDiagram
                If oEc120.CalcOk Then Diagram_Frame(xwindow, zwindow, imgx, imgy, m_diagram, m_iStangId, drawObjects)
            Case enumGraphics.ePrinterDiagram
                If oEc120.CalcOk Then Diagram_Frame(xwindow, zwindow, 0, 0, m_diagramId, m_iStangId, drawObjects)
        End Select
    End Sub

    ''' <summary>A diagram of the frame, or of bar iStang alone, through Snittkraft.</summary>
    Private Sub Diagram_Frame(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal imgx As Integer, ByVal imgy As Integer,
                              ByVal eDiagram As enumGraphics, ByVal iStang As Integer, ByVal drawObjects As List(Of clsDrawObject))
        Select Case eDiagram
            Case enumGraphics.eTvarkraftDiagram
                Snittkraft.Typ = enumGraphics_Frame.enumTvarkraftDiagram
            Case enumGraphics.eNedbojningDiagram
                Snittkraft.Typ = enumGraphics_Frame.enumNedbojningDiagram
            Case Else
                Snittkraft.Typ = enumGraphics_Frame.enumMomentDiagram
        End Select
        Snittkraft.StangId = iStang
        Snittkraft.Create(xwindow, zwindow, imgx, imgy, drawObjects)
    End Sub

    ''' <summary>
    ''' The scale and the paper place of x = 0, z = 0 that fit the drawing area into the window: the
    ''' nodes' extent when the window is automatic and there are nodes, else dxwindow by dzwindow
    ''' from the nodes' least x and z (from 0, 0 without nodes).
    ''' </summary>
    Private Sub Skala(ByVal xwindow As Integer, ByVal zwindow As Integer, ByRef sk As Single, ByRef x0 As Single, ByRef z0 As Single)
        Dim xmin, xmax, zmin, zmax As Single
        Dim oEc120 As clsEc120 = cyraDex.Construction
        Utstrackning(xmin, xmax, zmin, zmax)
        Dim dx As Single = oEc120.dxwindow.num
        Dim dz As Single = oEc120.dzwindow.num
        If oEc120.isAutoWindow.Value And clsKnutFile.List.Count > 0 Then
            dx = Math.Max(xmax - xmin, 1)
            dz = Math.Max(zmax - zmin, 1)
        End If
        ' Above the frame there is room for the loads as well.
        sk = Math.Max(Math.Min((xwindow - 2 * Marginal) / dx, (zwindow - 3 * Marginal) / dz), 1)
        x0 = Marginal - xmin * sk
        z0 = 2 * Marginal - zmin * sk
    End Sub
    Private Shared Sub Utstrackning(ByRef xmin As Single, ByRef xmax As Single, ByRef zmin As Single, ByRef zmax As Single)
        xmin = 0 : xmax = 0 : zmin = 0 : zmax = 0
        Dim bForst As Boolean = True
        For Each knut As clsKnut In clsKnutFile.List
            If bForst Then
                xmin = knut.xKrd.num : xmax = xmin : zmin = knut.zKrd.num : zmax = zmin
                bForst = False
            End If
            xmin = Math.Min(xmin, knut.xKrd.num) : xmax = Math.Max(xmax, knut.xKrd.num)
            zmin = Math.Min(zmin, knut.zKrd.num) : zmax = Math.Max(zmax, knut.zKrd.num)
        Next
    End Sub

    ''' <summary>
    ''' The frame: the grid (bSkarm, when isGrid), the bars, the loads (bLaster), the supports and
    ''' the nodes with their numbers (bNummer), drawn at paper offset imgx, imgy. On the screen the
    ''' selected bars and nodes are red and the nodes picked for a new bar yellow.
    ''' </summary>
    Private Sub Ram(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal imgx As Integer, ByVal imgy As Integer, ByVal bSkarm As Boolean, ByVal bNummer As Boolean, ByVal bLaster As Boolean,
                    ByVal drawObjects As List(Of clsDrawObject))
        Dim oEc120 As clsEc120 = cyraDex.Construction
        Dim sk, x0, z0 As Single
        If bSkarm Then
            sk = oEc120.Scale : x0 = oEc120.Xzero : z0 = oEc120.Zzero
        Else
            Skala(xwindow, zwindow, sk, x0, z0)
        End If
        Dim o As clsDrawObject

        If bSkarm And oEc120.isGrid.Value Then
            Dim xmin, xmax, zmin, zmax As Single
            Utstrackning(xmin, xmax, zmin, zmax)
            Dim dx As Single = Math.Max(oEc120.dxwindow.num, xmax - xmin)
            Dim dz As Single = Math.Max(oEc120.dzwindow.num, zmax - zmin)
            Dim x1 As Single = CSng(Math.Floor(xmin)) - 1, z1 As Single = CSng(Math.Floor(zmin)) - 1
            For x As Single = x1 To xmin + dx + 1
                o = New clsDrawObject(imgx + x0 + x * sk, imgy + z0 + z1 * sk)
                o.LineColour = enumFarg.eDarkGray
                o.Yaxel(sk, dz + 2)
                drawObjects.Add(o)
            Next
            For z As Single = z1 To zmin + dz + 1
                o = New clsDrawObject(imgx + x0 + x1 * sk, imgy + z0 + z * sk)
                o.LineColour = enumFarg.eDarkGray
                o.Xaxel(sk, dx + 2)
                drawObjects.Add(o)
            Next
        End If

        ' Bars.
        For Each stang As clsStang In clsStangFile.Lista
            Dim j As clsKnut = clsKnutFile.GetKnut_base_1s(stang.KnutJ.num)
            Dim k As clsKnut = clsKnutFile.GetKnut_base_1s(stang.KnutK.num)
            If j Is Nothing Or k Is Nothing Then Continue For
            Dim dx As Single = k.xKrd.num - j.xKrd.num
            Dim dz As Single = k.zKrd.num - j.zKrd.num
            Dim l As Single = CSng(Math.Sqrt(dx * dx + dz * dz))
            o = New clsDrawObject(imgx + x0 + j.xKrd.num * sk, imgy + z0 + j.zKrd.num * sk)
            o.LinjeTjocklek = enumLinjeTjocklek.etjock
            o.LineColour = If(bSkarm And oEc120.SelectedElements.Contains(stang.ID), enumFarg.eRed, enumFarg.eBlack)
            o.Linje(sk, l)
            o.Id = stang.ID
            o.bStangA = True
            o.Transform(Riktning(dx, dz), False)
            drawObjects.Add(o)
            If bNummer Then
                o = New clsDrawObject(imgx + x0 + (j.xKrd.num + dx / 2) * sk, imgy + z0 + (j.zKrd.num + dz / 2) * sk)
                o.AlignHorizontalText = enumAlignHorizontalText.eLeft
                o.AlignVerticalText = enumAlignVerticalText.eTop
                o.LineColour = enumFarg.eDarkBlue
                o.TextSize = 9
                o.text = "(" & stang.ID_base_1.ToString & ")"
                drawObjects.Add(o)
            End If
        Next

        If bLaster Then Laster(imgx, imgy, sk, x0, z0, drawObjects)

        ' Supports and nodes.
        For Each knut As clsKnut In clsKnutFile.List
            Dim px As Single = imgx + x0 + knut.xKrd.num * sk
            Dim pz As Single = imgy + z0 + knut.zKrd.num * sk
            If knut.Upplag Or knut.Fjader Then
                o = New clsDrawObject(px, pz)
                o.Upplag(knut.ID, UpplagTyp(knut))
                drawObjects.Add(o)
            End If
            o = New clsDrawObject(px, pz)
            If bSkarm And oEc120.SelectedDrawNodes.Contains(knut.ID) Then
                o.LineColour = enumFarg.eDarkOrange
            ElseIf bSkarm And oEc120.SelectedNodes.Contains(knut.ID) Then
                o.LineColour = enumFarg.eRed
            Else
                o.LineColour = enumFarg.eBlack
            End If
            o.Jarn(1, 8)
            o.AlignHorizontalText = enumAlignHorizontalText.eLeft
            o.AlignVerticalText = enumAlignVerticalText.eBottom
            o.TextSize = 10
            o.KlickText(knut.ID, If(bNummer, knut.ID_base_1.ToString, ""))
            o.bKnut = True
            drawObjects.Add(o)
        Next
    End Sub

    ''' <summary>The bar loads (Id = the load's row) and the node loads (Id = 100 + its row).</summary>
    Private Sub Laster(ByVal imgx As Integer, ByVal imgy As Integer, ByVal sk As Single, ByVal x0 As Single, ByVal z0 As Single,
                       ByVal drawObjects As List(Of clsDrawObject))
        Dim fMax As Single = 0
        For Each force As clsForce In clsForceFile_bas.List
            fMax = Math.Max(fMax, Math.Max(Math.Abs(force.Vanster.num), Math.Abs(force.Hoger.num)))
        Next
        ' The greatest line load is drawn 8 paper mm high.
        Dim fscale As Single = If(fMax > 0, 40 / fMax, 1)
        Dim o As clsDrawObject
        Dim nr As Integer = 0
        For Each force As clsForce In clsForceFile_bas.List
            For Each iStang As Integer In force.StangList
                Dim stang As clsStang = clsStangFile.Lista.Find(Function(s) s.ID = iStang)
                If stang Is Nothing Then Continue For
                Dim j As clsKnut = clsKnutFile.GetKnut_base_1s(stang.KnutJ.num)
                Dim k As clsKnut = clsKnutFile.GetKnut_base_1s(stang.KnutK.num)
                If j Is Nothing Or k Is Nothing Then Continue For
                Dim dx As Single = k.xKrd.num - j.xKrd.num
                Dim dz As Single = k.zKrd.num - j.zKrd.num
                Dim l As Single = CSng(Math.Sqrt(dx * dx + dz * dz))
                Dim fStart As Single = 0, fUtbr As Single = l
                Select Case force.Typ
                    Case clsForce_bas.enumForceType.Punktkraft, clsForce_bas.enumForceType.Punktmoment
                        fStart = Math.Min(force.Start.num, l)
                        fUtbr = 0
                    Case clsForce_bas.enumForceType.Trapets
                        fStart = Math.Min(force.Start.num, l)
                        fUtbr = Math.Min(force.Utbredning.num, l - fStart)
                End Select
                o = New clsDrawObject(imgx + x0 + j.xKrd.num * sk, imgy + z0 + j.zKrd.num * sk)
                o.LineColour = LastFarg(force.LoadType)
                o.TextSize = 9
                o.last(nr, sk, fscale, force, fStart, fUtbr)
                o.Transform(Riktning(dx, dz), False)
                drawObjects.Add(o)
            Next
            nr += 1
        Next
        nr = 0
        For Each nodeForce As clsNodeForce In clsNodeForceFile.List
            Dim knut As clsKnut = clsKnutFile.HittaKnut(nodeForce.Knut.num)
            If knut IsNot Nothing Then
                o = New clsDrawObject(imgx + x0 + knut.xKrd.num * sk, imgy + z0 + knut.zKrd.num * sk)
                o.LineColour = LastFarg(nodeForce.LoadType)
                o.TextSize = 9
                o.last(100 + nr, sk, 1, nodeForce, 0, 0)
                ' A force in x is turned so that its arrow points along x.
                If nodeForce.eRiktn = clsNodeForce.enumRiktn.x Then o.Transform(Riktning(0, -1), False)
                drawObjects.Add(o)
            End If
            nr += 1
        Next
    End Sub
    ''' <summary>The load type's colour; white snow is drawn dark blue on the grey picture.</summary>
    Private Shared Function LastFarg(ByVal LoadType As clsLoadType) As enumFarg
        Return If(LoadType.Farg = enumFarg.eWhite, enumFarg.eDarkBlue, LoadType.Farg)
    End Function

    ''' <summary>A transformation along (dx, dz); along x when the bar has no length.</summary>
    Private Shared Function Riktning(ByVal dx As Single, ByVal dz As Single) As clsTrnKrd
        Dim trn As New clsTrnKrd
        If dx = 0 And dz = 0 Then dx = 1
        trn.TrnMat(dx, dz)
        Return trn
    End Function

    ''' <summary>The support symbol: fixed (I) with z and rotation held, a spring (F), hinged (S) with z held, else a cross (X).</summary>
    Private Shared Function UpplagTyp(ByVal knut As clsKnut) As String
        If knut.OmUpplZ And knut.OmUpplY Then Return "I"
        If knut.OmUpplZ Then Return "S"
        If knut.Fjader Then Return "F"
        Return "X"
    End Function

End Class
