''' <summary>
''' The drawings of the continuous beam (Construction.Graphics of a beam program): the beam with
''' its supports, spans and loads (PaintMain), and the moment, shear and deflection diagrams of the
''' combination chosen (Diagrammen, from Construction.SnittKrafter), with a heading for a printed
''' page (Rub). The program's clsGraphicsBeam.Create picks the drawing by Diagram and pageNumber.
''' </summary>
Public Class clsGraphicsBeam_bas
    Inherits clsGraphics_bas

    Protected m_diagram As enumGraphics = enumGraphics.eBeam
    ''' <summary>The diagram a printed diagram page (ePrinterDiagram) shows.</summary>
    Protected m_eDiagramId As enumGraphics = enumGraphics.eMomentDiagram
    ''' <summary>The scales of the diagrams last drawn (value times Skala = drawn height).</summary>
    Public Snittkraft As New clsSkalor
    ' The offset of a zoomed and moved diagram window (frmDiagram).
    Private m_imgx, m_imgy As Integer
    ''' <summary>The origin of a drawing that the program's Create places itself (the section sketch).</summary>
    Protected xstart, zstart As Single

    Public Class clsSkalor
        Public Moment As New clsSkalan
        Public Tvarkraft As New clsSkalan
        Public Nebojning As New clsSkalan
    End Class

    ''' <summary>A distributed load as clsDrawObject.last draws it (Typ, Vanster).</summary>
    Public Class clsBalkLast
        Public Typ As String = "Jamtutbredd"
        Public Vanster As New clsFlyttal(-9999, 9999, "0.00")
        Public Hoger As New clsFlyttal(-9999, 9999, "0.00")
    End Class

    Public Shadows WriteOnly Property Diagram() As enumGraphics
        Set(ByVal value As enumGraphics)
            m_diagram = value
        End Set
    End Property

    Public WriteOnly Property DiagramId() As enumGraphics
        Set(ByVal value As enumGraphics)
            m_eDiagramId = value
        End Set
    End Property

    ''' <summary>
    ''' The diagram window of frmDiagram: drawn moved by imgx, imgy (the window's zoom is applied
    ''' when it is painted).
    ''' </summary>
    Public Overloads Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal imgx As Integer, ByVal imgy As Integer, ByVal zoom As Single,
                                ByVal drawObjects As List(Of clsDrawObject), ByVal clipboard As Boolean)
        m_imgx = imgx
        m_imgy = imgy
        Create(xwindow, zwindow, drawObjects, clipboard)
        m_imgx = 0
        m_imgy = 0
    End Sub

    Private ReadOnly Property Beam() As clsBeam_bas
        Get
            Return cyraDex.Construction
        End Get
    End Property

    ''' <summary>The beam over the window's width: from x0, scale pixels per m.</summary>
    Private Sub Skala(ByVal xwindow As Integer, ByRef x0 As Single, ByRef scale As Single, ByRef x As List(Of Single))
        x = New List(Of Single)
        For Each n As clsNode In clsNodeFile.List
            x.Add(n.x)
        Next
        x0 = xwindow * 0.08! + m_imgx
        scale = xwindow * 0.84! / Math.Max(0.1!, x(x.Count - 1))
    End Sub

    ''' <summary>
    ''' The beam in its colour (bBalk), each support (bUpplag, Id = node), the span lengths and the
    ''' load cases over the beam; the section above. The picture for the clipboard is the same.
    ''' </summary>
    Protected Sub PaintMain(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject), ByVal clipboard As Boolean)
        If clsNodeFile.List.Count < 2 Then Exit Sub
        Dim x0, scale As Single
        Dim x As List(Of Single) = Nothing
        Skala(xwindow, x0, scale, x)
        Dim hb As Single = Math.Max(8, zwindow * 0.03!)
        Dim zb As Single = zwindow * 0.6!

        Dim balk As New clsDrawObject(x0, zb - hb / 2)
        balk.bBalk = True
        balk.FillColour = Beam.BalkFargLiv
        balk.Geometri(0, scale, {{0, x(x.Count - 1), x(x.Count - 1), 0}, {0, 0, hb / scale, hb / scale}}, 4)
        drawObjects.Add(balk)

        For k As Integer = 0 To x.Count - 1
            Dim upplag As New clsDrawObject(x0 + x(k) * scale, zb + hb / 2)
            Select Case clsNodeFile.List(k).Typ
                Case enumNodeType.eFastinspänd : upplag.Upplag(k, "I")
                Case enumNodeType.eFriande : upplag.Upplag(k, "F")
                Case Else : upplag.Upplag(k, "S")
            End Select
            drawObjects.Add(upplag)
            If k > 0 Then
                Dim matt As New clsDrawObject(x0 + x(k - 1) * scale, zb + hb / 2 + 45)
                matt.Mattlinje(scale, x(k) - x(k - 1))
                drawObjects.Add(matt)
            End If
        Next

        ' The load cases, one row each above the beam.
        Dim qMax As Single = 0
        For Each lf As clsBeam_bas.clsLastfall In Beam.Lastfall
            For Each q As Single In lf.q
                qMax = Math.Max(qMax, Math.Abs(q))
            Next
            For Each fl As clsBeam_bas.clsFaltLast In lf.Laster
                If fl.Typ = clsBeam_bas.clsFaltLast.enumTyp.eLinjelast Then qMax = Math.Max(qMax, Math.Max(Math.Abs(fl.q1), Math.Abs(fl.q2)))
            Next
        Next
        Dim fscale As Single = If(qMax > 0, zwindow * 0.04! / qMax, 0)
        Dim z As Single = zb - hb / 2 - 8
        For Each lf As clsBeam_bas.clsLastfall In Beam.Lastfall
            If lf.q.All(Function(q) q = 0) And lf.Laster.Count = 0 Then Continue For
            For f As Integer = 0 To lf.q.Length - 1
                If lf.q(f) = 0 Then Continue For
                Dim last As New clsDrawObject(x0, z)
                Dim kraft As New clsBalkLast
                kraft.Vanster.num = lf.q(f)
                last.last(f, scale, fscale, kraft, x(f), x(f + 1) - x(f))
                ' A generated load is no load of the program's list: the right click passes it by.
                last.bLast = False
                drawObjects.Add(last)
            Next
            ' The part loads: bLast with Id = the load's place in the program's list (-1 generated).
            For Each fl As clsBeam_bas.clsFaltLast In lf.Laster
                Dim last As New clsDrawObject(x0, z)
                Dim kraft As New clsBalkLast
                kraft.Typ = If(fl.Typ = clsBeam_bas.clsFaltLast.enumTyp.ePunktkraft, "Punktkraft", If(fl.Typ = clsBeam_bas.clsFaltLast.enumTyp.ePunktmoment, "Punktmoment", "Trapets"))
                kraft.Vanster.num = fl.q1
                kraft.Hoger.num = fl.q2
                ' Point loads are drawn at a fixed length (scale 0), distributed ones to the scale of q.
                last.last(fl.Id, scale, If(kraft.Typ = "Trapets", fscale, 0), kraft, x(fl.Falt) + fl.a, fl.b - fl.a)
                last.bLast = fl.Id >= 0
                drawObjects.Add(last)
            Next
            Dim namn As New clsDrawObject(x0, z - lf.q.Max(Function(q) Math.Abs(q)) * fscale - 4)
            namn.text = lf.Namn
            namn.AlignVerticalText = enumAlignVerticalText.eBottom
            drawObjects.Add(namn)
            z -= zwindow * 0.04! + 25
        Next

        Dim sDesc As String = Nothing, eTyp As enumMaterialType, Em, Gm As Single, tvr() As Single = Nothing
        If clsMaterial.load(1, sDesc, eTyp, Em, Gm, tvr) Then
            Dim rub As New clsDrawObject(x0, 20)
            rub.TextSize = 14
            rub.text = If(Beam.Load.BeamLoadTypes = enumBeamLoadTypes.FloorBeam, "Bjälklagsbalk", "Takbalk") & "  " &
                       (tvr(2) * 1000).ToString("0") & "x" & (tvr(1) * 1000).ToString("0") & " " & sDesc & If(Beam.Limtra, " (limträ)", "")
            drawObjects.Add(rub)
        End If
    End Sub

    ''' <summary>
    ''' The diagram diag (moment, shear, both, or deflection) of the combination in SnittKrafter
    ''' over the window, with the largest values written out.
    ''' </summary>
    Protected Sub Diagrammen(ByVal diag As enumGraphics, ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject))
        Dim sk As clsBeam_bas.clsSnittKrafter = Beam.SnittKrafter
        If sk.x.Length = 0 OrElse sk.M.Length <> sk.x.Length Then Exit Sub
        Select Case diag
            Case enumGraphics.eMomentDiagram
                EttDiagram(enumDiagramTyp.emoment, Snittkraft.Moment, sk.x, sk.M, sk.Mmin, 1, "kNm", xwindow, zwindow * 0.5!, zwindow * 0.6!, drawObjects)
            Case enumGraphics.eTvarkraftDiagram
                EttDiagram(enumDiagramTyp.eTvarkraft, Snittkraft.Tvarkraft, sk.x, sk.V, sk.Vmin, -1, "kN", xwindow, zwindow * 0.5!, zwindow * 0.6!, drawObjects)
            Case enumGraphics.eMomentTvarDiagram
                EttDiagram(enumDiagramTyp.emoment, Snittkraft.Moment, sk.x, sk.M, sk.Mmin, 1, "kNm", xwindow, zwindow * 0.3!, zwindow * 0.35!, drawObjects)
                EttDiagram(enumDiagramTyp.eTvarkraft, Snittkraft.Tvarkraft, sk.x, sk.V, sk.Vmin, -1, "kN", xwindow, zwindow * 0.75!, zwindow * 0.35!, drawObjects)
            Case enumGraphics.eNedbojningDiagram
                EttDiagram(enumDiagramTyp.eNedbojning, Snittkraft.Nebojning, sk.x, sk.w.Select(Function(w) w * 1000).ToArray(),
                           sk.wmin.Select(Function(w) w * 1000).ToArray(), 1, "mm", xwindow, zwindow * 0.5!, zwindow * 0.6!, drawObjects)
        End Select
    End Sub

    ''' <summary>The diagram diag moved startx, starty in the window.</summary>
    Protected Sub Diagrammen(ByVal diag As enumGraphics, ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject), ByVal startx As Integer, ByVal starty As Integer)
        m_imgx += startx
        m_imgy += starty
        Diagrammen(diag, xwindow, zwindow, drawObjects)
        m_imgx -= startx
        m_imgy -= starty
    End Sub

    ''' <summary>
    ''' One diagram: the axis at z0, the curves of vMax and (where free loads make it differ) vMin,
    ''' drawn downward for positive values times riktning and scaled to the height hojd, the
    ''' supports on the axis and the largest and smallest value.
    ''' </summary>
    Private Sub EttDiagram(ByVal eTyp As enumDiagramTyp, ByVal skalan As clsSkalan, ByVal xs() As Single, ByVal vMax() As Single, ByVal vMin() As Single, ByVal riktning As Single, ByVal sEnhet As String,
                           ByVal xwindow As Integer, ByVal z0 As Single, ByVal hojd As Single, ByVal drawObjects As List(Of clsDrawObject))
        Dim x0, scale As Single
        Dim xn As List(Of Single) = Nothing
        Skala(xwindow, x0, scale, xn)
        z0 += m_imgy
        skalan.DiagramTyp = eTyp
        skalan.SetSkala(hojd, vMax.Length * 2, vMax.Concat(vMin).ToArray())

        Dim axel As New clsDrawObject(x0, z0)
        axel.Xaxel(scale, xn(xn.Count - 1))
        drawObjects.Add(axel)
        For k As Integer = 0 To xn.Count - 1
            Dim upplag As New clsDrawObject(x0 + xn(k) * scale, z0)
            upplag.Kryss()
            drawObjects.Add(upplag)
        Next

        For Each v() As Single In If(vMin.SequenceEqual(vMax), {vMax}, {vMax, vMin})
            Dim xl As New List(Of Single) From {xs(0)}
            Dim zl As New List(Of Single) From {0}
            For i As Integer = 0 To xs.Length - 1
                xl.Add(xs(i))
                zl.Add(riktning * v(i))
            Next
            xl.Add(xs(xs.Length - 1))
            zl.Add(0)
            Dim kurva As New clsDrawObject(x0, z0)
            kurva.LineColour = enumFarg.eBlue
            kurva.Diagram(eTyp, scale, skalan.Skala, xl, zl)
            drawObjects.Add(kurva)
        Next

        For Each iv As KeyValuePair(Of Integer, Single) In {New KeyValuePair(Of Integer, Single)(Array.IndexOf(vMax, vMax.Max()), vMax.Max()),
                                                             New KeyValuePair(Of Integer, Single)(Array.IndexOf(vMin, vMin.Min()), vMin.Min())}
            If iv.Value = 0 Then Continue For
            Dim txt As New clsDrawObject(x0 + xs(iv.Key) * scale, z0 + riktning * iv.Value * skalan.Skala)
            txt.text = iv.Value.ToString("0.0") & " " & sEnhet
            txt.AlignHorizontalText = enumAlignHorizontalText.eCenter
            txt.AlignVerticalText = If(riktning * iv.Value > 0, enumAlignVerticalText.eTop, enumAlignVerticalText.eBottom)
            drawObjects.Add(txt)
        Next
    End Sub

    ''' <summary>The heading of a printed diagram page: the diagram and its combination.</summary>
    Protected Overloads Sub Rub(ByVal diag As enumGraphics, ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject))
        Dim sRub As String
        Select Case diag
            Case enumGraphics.eNedbojningDiagram
                sRub = "Nedböjning, " & clsLoadCombFile.SLS_Text()
            Case enumGraphics.eTvarkraftDiagram
                sRub = "Tvärkraftsdiagram, " & clsLoadCombFile.ULS_Text()
            Case enumGraphics.eMomentDiagram
                sRub = "Momentdiagram, " & clsLoadCombFile.ULS_Text()
            Case Else
                sRub = "Moment- och tvärkraftsdiagram, " & clsLoadCombFile.ULS_Text()
        End Select
        Dim rubrik As New clsDrawObject(0, 20)
        rubrik.TextSize = 14
        rubrik.text = sRub
        drawObjects.Add(rubrik)
    End Sub
End Class
