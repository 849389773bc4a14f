Imports Xunit
Imports synolor

' The model keeps its nodes, sections and combinations in shared lists, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class BalkTests

    ''' <summary>A new program as Sub main starts it: the timber defaults, then the first calculation.</summary>
    Friend Shared Function NyBalk(Optional ByVal eTyp As enumBeamLoadTypes = enumBeamLoadTypes.RoofBeam, Optional ByVal lengder() As Single = Nothing) As clsBeam
        clsfrm.bWindowsform = False
        clsNodeFile.List.Clear()
        clsMaterial.Clear()
        cyraDex = New clscaeApp
        cyraDex.Construction.ElementTyp = enumElement.eTraElement
        cyraDex.Construction.Load.BeamLoadTypes = eTyp
        If lengder IsNot Nothing Then cyraDex.Construction.NodeList.SetFaltLengder(lengder.ToList())
        Assert.True(cyraDex.Construction.CheckModifierad(True))
        Return cyraDex.Construction
    End Function

    Friend Shared Function Rapport(ByVal eTyp As enumReportType) As String
        cyraDex.Doc.Dispose()
        cyraDex.Construction.Calculate.ReportType = eTyp
        cyraDex.Construction.Report()
        Dim sb As New Text.StringBuilder
        For i As Integer = 1 To cyraDex.Doc.AntalSidor
            For Each r In cyraDex.Doc.Sida(i)
                sb.AppendLine(r.Text)
            Next
        Next
        Return sb.ToString()
    End Function

    ''' <summary>Start: 45x220 C24 roof beam, 4 m, snow zone 2.0: M = (1.2·0.58 + 1.5·1.92)·4²/8.</summary>
    <Fact>
    Public Sub StartRaknarStandardbalken()
        Dim b As clsBeam = NyBalk()
        Assert.Equal(220, b.Section.Height.nummm, 3)
        Assert.Equal(45, b.Section.Bredd.nummm, 3)
        Assert.Equal(1.2!, b.Load.Roof.Delning.num)
        Assert.Equal(0.6!, b.Load.Floor.Delning.num)
        Dim NEd, NRd, kMy, MyEd, MyRd, kMz, MzEd, MzRd, Utn As Single, sFormel As String = ""
        b.Section.Log.Ec_Log_M(0, NEd, NRd, kMy, MyEd, MyRd, kMz, MzEd, MzRd, Utn, sFormel, "GMAX")
        Assert.Equal(7.152!, MyEd, 2)
        ' kmod 0.8 (medium-term, class 2) · 24 MPa / 1.3 · 45·220²/6 mm³.
        Assert.Equal(5.36!, MyRd, 2)
        ' u,fin = u,G(1 + kdef) + u,S(1 + psi2·kdef), kdef 0.8, E0,mean 11 GPa.
        Assert.Equal(24.8!, clsDeflection.mm(), 1)
        Dim objs As New List(Of clsDrawObject)
        b.Graphics.Diagram = enumGraphics.eBeam
        b.Graphics.Create(800, 500, objs)
        Assert.Equal(1, objs.Where(Function(o) o.bBalk).Count)
        Assert.Equal(2, objs.Where(Function(o) o.bUpplag).Count)
        Assert.Equal(enumFarg.eYellow, b.BalkFargLiv)
    End Sub

    ''' <summary>Two equal spans under q: support moment -qL²/8, reactions 3qL/8, 10qL/8, 3qL/8.</summary>
    <Fact>
    Public Sub KontinuerligBalkOverTvaFack()
        Dim b As clsBeam = NyBalk(, {3, 3})
        Dim g As clsBeam_bas.clsLastfall = b.Lastfall(0)
        Dim q As Single = g.q(0)
        Assert.Equal(-q * 9 / 8, g.M(clsBeam_bas.AntalSnittPerFalt - 1), 3)
        Assert.Equal(3 * q * 3 / 8, g.R(0), 3)
        Assert.Equal(10 * q * 3 / 8, g.R(1), 3)
        Assert.Equal(0, g.w(clsBeam_bas.AntalSnittPerFalt - 1), 6)
    End Sub

    ''' <summary>Right click on a support: a free end makes the last span a cantilever, M = -qa²/2 at the support.</summary>
    <Fact>
    Public Sub FriAndeGerKonsol()
        Dim b As clsBeam = NyBalk(, {4, 1.5!})
        clsNodeFile.List(2).UpplagIndex = Array.IndexOf(clsNode.UpplagTyper, enumNodeType.eFriande)
        b.NodeList.Modifierad = clsNodeFile.List(2).Modifierad
        Assert.True(b.CheckModifierad(False))
        Dim g As clsBeam_bas.clsLastfall = b.Lastfall(0)
        Assert.Equal(-g.q(1) * 1.5! ^ 2 / 2, g.M(clsBeam_bas.AntalSnittPerFalt), 3)
        Assert.Equal(0, g.R(2), 6)
        ' With every node free the beam is a mechanism: no statics.
        For Each n As clsNode In clsNodeFile.List
            n.Typ = enumNodeType.eFriande
        Next
        Assert.False(b.Statik())
        Assert.False(b.StatikOk)
    End Sub

    ''' <summary>Floor: the free imposed load on one span gives a larger span moment than on both; Svikt u.</summary>
    <Fact>
    Public Sub BjalklagFriLastOchSvikt()
        Dim b As clsBeam = NyBalk(enumBeamLoadTypes.FloorBeam, {4, 4})
        Assert.True(b.visaEfP1KN())
        Assert.Equal(4, b.Lastfall.Count)
        Dim iLkb As Integer = clsLoadCombFile.ULS_too_base_1
        Dim Mmax(), Mmin() As Single
        b.Kombinera(iLkb, clsBeam_bas.enumStorhet.eMoment, Mmax, Mmin)
        Dim qG As Single = 1.2! * b.Lastfall(0).q(0) + 1.5! * b.Lastfall(1).q(0)
        Dim qQ As Single = 1.5! * b.Lastfall(2).q(0)
        ' At 0.4L of the end span: both spans loaded give 0.4·0.6/2·qL² - 0.4·qL²/8 = 0.07qL²,
        ' the free load on that span alone 0.12 - 0.4/16 = 0.095qL².
        Assert.Equal((0.07! * qG + 0.095! * qQ) * 16, Mmax(4), 2)
        ' Svikt: the deflection for 1 kN, factor 0.4..1 on L³/48EI, below it.
        Assert.InRange(b.Section.u, 0.1! * 4 ^ 3 / (48 * 11000000.0! * 0.045! * 0.22! ^ 3 / 12), 4 ^ 3 / (48 * 11000000.0! * 0.045! * 0.22! ^ 3 / 12))
        ' With the 22 mm board acting (3 GPa, 0.6 m wide, centroid 11 mm above the beam's top), I of
        ' the composite section about its centroid z, in C24's 11 GPa.
        b.Section.SviktStyvhet.SamvMedSpanskiva.Value = True
        b.Calculate.Analys()
        Dim n As Single = 3 / 11, A2 As Single = n * 0.022! * 0.6!
        Dim z As Single = (A2 * 0.231! + 0.045! * 0.22! * 0.11!) / (A2 + 0.045! * 0.22!)
        Dim Is1 As Single = 0.045! * 0.22! ^ 3 / 12 + 0.045! * 0.22! * (z - 0.11!) ^ 2 + n * 0.6! * 0.022! ^ 3 / 12 + A2 * (0.231! - z) ^ 2
        Assert.Equal(b.Section.SviktStyvhet.u(11000000.0!, Is1, b.NodeList.FaltLengder, 0.6!), b.Section.u, 7)
    End Sub

    ''' <summary>dlgEc5Dim ">": 25 mm higher sawn timber, recalculated, lower utilisation.</summary>
    <Fact>
    Public Sub OkaHojdRaknarOm()
        Dim b As clsBeam = NyBalk()
        Dim v(8) As Single, s As String = ""
        b.Section.Log.Ec_Log_V(0, v(0), v(1), v(2), s, "GMAX")
        b.Section.OkaHojd()
        Assert.Equal(245, b.Section.Height.nummm, 3)
        Assert.True(b.CheckModifierad(False))
        b.Calculate.Analys()
        b.Section.Log.Ec_Log_V(0, v(3), v(4), v(5), s, "GMAX")
        Assert.True(v(5) < v(2))
        Assert.False(b.CheckModifierad(False))
    End Sub

    ''' <summary>Spara, then Öppna: beam type, spans, supports, loads and section come back.</summary>
    <Fact>
    Public Sub SparaOchOppna()
        Dim path As String = IO.Path.GetTempFileName()
        Dim b As clsBeam = NyBalk(enumBeamLoadTypes.FloorBeam, {3.5!, 2})
        clsNodeFile.List(0).Typ = enumNodeType.eFastinspänd
        b.Load.Floor.Nyttig.num = 2.5!
        b.Load.Roof.Beamweight.num = 0.2!
        b.Section.Height.num = 0.27!
        b.Section.Material.text = "GL32h"
        b.Section.SviktStyvhet.SetStyvhet(4)
        b.CheckModifierad(False)
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())
        b = NyBalk()
        cyraDex.GetInputDataStd(path)
        Assert.Equal(enumBeamLoadTypes.FloorBeam, b.Load.BeamLoadTypes)
        Assert.Equal({3.5!, 2}, b.NodeList.FaltLengder.ToArray())
        Assert.Equal(enumNodeType.eFastinspänd, clsNodeFile.List(0).Typ)
        Assert.Equal({2.5!, 0.2!, 4.6!}, {b.Load.Floor.Nyttig.num, b.Load.Roof.Beamweight.num, b.Section.SviktStyvhet.Styvhet.num})
        Assert.Equal(270, b.Section.Height.nummm, 3)
        Assert.Equal("GL32h", b.Section.Material.text)
        Assert.True(b.CheckModifierad(False))
        ' The table's last glulam, L40c, can be chosen too.
        b.Section.Material.text = "L40c"
        Assert.Equal("L40c", b.Section.Material.text)
        IO.File.Delete(path)
    End Sub

    ''' <summary>Trä dialog, Svikt "&gt;&gt;": the chosen board's stiffness shows in the box and stays.</summary>
    <Fact>
    Public Sub SviktStyvhetVisasEfterVal()
        Dim b As clsBeam = NyBalk(enumBeamLoadTypes.FloorBeam)
        Dim dlg As New dlgTra With {.tra = b.Section}
        Dim visad As String = ""
        Dim t As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim f = Windows.Forms.Application.OpenForms.OfType(Of dlgSviktStyvhet)().FirstOrDefault()
                               If f Is Nothing Then Exit Sub
                               t.Stop()
                               f.listSviktStyvhet.SelectedIndex = 3
                               f.OKButton.PerformClick()
                           End Sub
        AddHandler dlg.Shown, Sub()
                                  t.Start()
                                  dlg.btnSviktStyvhet.PerformClick()
                                  visad = dlg.edtStyvhetVinkelrat.Text
                                  dlg.ValidateChildren()
                                  dlg.OKButton.PerformClick()
                              End Sub
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        t.Dispose()
        ' Glespanel 28x95 c/c 0,4 m.
        Assert.Equal("3,50", visad)
        Assert.Equal(3.5!, b.Section.SviktStyvhet.Styvhet.num)
    End Sub

    ''' <summary>Rapport, Rapport statik and Rapport trä print their parts.</summary>
    <Fact>
    Public Sub Rapporterna()
        NyBalk(enumBeamLoadTypes.FloorBeam)
        Dim s As String = Rapport(enumReportType.eRapport)
        Assert.Contains("Kontinuerlig balk, statik", s)
        Assert.Contains("Interaktion", s)
        Assert.Contains("Nedböjning, " & clsLoadCombFile.SLS_Text(), s)
        Assert.Contains("Svikt för 1.0 kN Punktlast", s)
        s = Rapport(enumReportType.eStatikRapport)
        Assert.Contains("Upplagsreaktioner", s)
        Assert.DoesNotContain("Interaktion", s)
        s = Rapport(enumReportType.eTraRapport)
        Assert.Contains("Homogent trä", s)
        Assert.DoesNotContain("Kontinuerlig balk, statik", s)
        ' The printed pages: the beam, moment and shear, deflection.
        Dim objs As New List(Of clsDrawObject)
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePrinter
        For Each p As Integer In {2, 3}
            cyraDex.Construction.Graphics.pageNumber = p
            cyraDex.Construction.Graphics.Create(700, 1000, objs)
            Assert.Contains(objs, Function(o) o.DiagramTyp = If(p = 2, enumDiagramTyp.eTvarkraft, enumDiagramTyp.eNedbojning))
        Next
        ' frmDiagram's print: the diagram chosen, as one page.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePrinterDiagram
        cyraDex.Construction.Graphics.DiagramId = enumGraphics.eTvarkraftDiagram
        cyraDex.Construction.Graphics.Create(700, 1000, objs)
        Assert.Contains(objs, Function(o) o.DiagramTyp = enumDiagramTyp.eTvarkraft)
    End Sub

    ''' <summary>Pelarlaster (hidden while visaPelare is False): dlgColumnLoad shows Load.Column.</summary>
    <Fact>
    Public Sub PelarlasterVisarLoadColumn()
        Dim b As clsBeam = NyBalk()
        Using dlg As New dlgColumnLoad
            dlg.Show()
            Windows.Forms.Application.DoEvents()
            Assert.Equal(b.Load.Column.Forces.NEd_ULS.txt, dlg.edtNEd.Text)
            Assert.Equal(b.Load.Column.Delning.txt, dlg.edtDelning.Text)
            Assert.False(dlg.FrameVindlast.Visible)
        End Using
    End Sub

    ''' <summary>The clsEc_Log commands the timber check and dlgEc5Dim use.</summary>
    <Fact>
    Public Sub LoggSmaxLoadGmax()
        Dim log As New clsEc_Log
        Dim a() As Single = {1, 2, 3, 4, 5, 6, 7, 8, 0.5}
        Dim f As String = "6.11"
        log.Ec_Log_M(1, a(0), a(1), a(2), a(3), a(4), a(5), a(6), a(7), a(8), f, "SMAX")
        a(8) = 0.4 : f = "6.12"
        log.Ec_Log_M(1, a(0), a(1), a(2), a(3), a(4), a(5), a(6), a(7), a(8), f, "SMAX")
        a(8) = 0.9 : f = "6.35"
        log.Ec_Log_M(2, a(0), a(1), a(2), a(3), a(4), a(5), a(6), a(7), a(8), f, "SMAX")
        log.Ec_Log_M(1, a(0), a(1), a(2), a(3), a(4), a(5), a(6), a(7), a(8), f, "LOAD")
        Assert.Equal({0.5!, "6.11"}, {CObj(a(8)), f})
        log.Ec_Log_M(0, a(0), a(1), a(2), a(3), a(4), a(5), a(6), a(7), a(8), f, "GMAX")
        Assert.Equal({0.9!, "6.35"}, {CObj(a(8)), f})
        log.Init()
        log.Ec_Log_M(2, a(0), a(1), a(2), a(3), a(4), a(5), a(6), a(7), a(8), f, "LOAD")
        Assert.Equal({0!, ""}, {CObj(a(8)), f})
    End Sub
End Class
