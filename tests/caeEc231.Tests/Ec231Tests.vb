Imports Xunit
Imports synolor

' The model keeps nodes, bars, loads and combinations in shared lists, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Ec231Tests
    ''' <summary>The program as Sub main makes it: the default slab, calculated.</summary>
    Private Shared Function Ny() As clsEc231
        clsfrm.bWindowsform = False
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        Return cyraDex.Construction
    End Function
    ''' <summary>Column (x, y) to be calculated, as a right click in frmMain adds it.</summary>
    Private Shared Sub Pelare(m As clsEc231, x As Integer, y As Integer)
        Dim p As New clsPelarDim
        p.Radx.num = x : p.Rady.num = y : p.bCalc = True
        p.SetPelarPlassering(x, y, m.Xstrimlalista.Items.Count, m.Ystrimlalista.Items.Count)
        m.PelarDimLista.Add(p)
        m.CheckModifierad(True)
    End Sub
    ''' <summary>VD, MS, X0H1, X0V1, MF1 and XF1 of column 1 in direction r.</summary>
    Private Shared Function Statik(m As clsEc231, r As enumStrimleRiktning) As Single()
        Dim v(10) As Single
        m.ResultatStatik.DataAccess(1, r, v(0), v(1), v(2), v(3), v(4), v(5), v(6), v(7), v(8), v(9), v(10), "LOAD")
        Return v
    End Function
    Private Shared Function Text() As String
        Dim sb As New Text.StringBuilder
        For i As Integer = 1 To cyraDex.Doc.AntalSidor
            For Each r In cyraDex.Doc.Sida(i)
                sb.AppendLine(r.Text)
            Next
        Next
        Return sb.ToString
    End Function

    <Fact>
    Public Sub StartGeneratesAndDrawsTheDefaultSlab()
        Dim m As clsEc231 = Ny()
        Assert.Equal(5, m.Xstrimlalista.Items.Count)
        Assert.Equal(15, m.Xstrimlalista.Items(3).Krd.num)
        Assert.Equal(4, m.Ystrimlalista.Items.Count)
        Dim last As clsYtLast = m.Load.YtlastList.Items.Single
        Assert.Equal(6, last.Gk.num)
        Assert.Equal(1.5 * m.Load.Roof.Snow.q(), last.Qkf.num, 3)
        Dim objs As New List(Of clsDrawObject)
        m.Graphics.Diagram = enumGraphics.ePaintMain
        m.Graphics.Create(1000, 750, objs, False)
        Assert.Equal(20, objs.Where(Function(o) o.bGeometri).Count)
        Assert.Equal(1, objs.Where(Function(o) o.bYtLast).Count)
        Assert.Equal(9, objs.Where(Function(o) o.bKlickText).Count)
    End Sub

    <Fact>
    Public Sub InnerColumnGetsTheStatisOfContinuousStrips()
        Dim m As clsEc231 = Ny()
        Pelare(m, 2, 2)
        Dim w As Single = 6 + m.Load.YtlastList.Items(0).Qkf.num
        ' X: four spans of 5 m, second support: -0.1071 wL², reaction 1.1429 wL, end-span field
        ' moment 0.0772 wL² at 0.393 L, moment zero 2·0.393 L from the end.
        Dim x() As Single = Statik(m, enumStrimleRiktning.Xriktning)
        Assert.Equal(1.1429 * w * 5, x(0), 0)
        Assert.Equal(-0.1071 * w * 25, x(1), 1)
        Assert.Equal(0.0772 * w * 25, x(7), 1)
        Assert.Equal(5 - 0.393 * 5, x(8), 1)
        Assert.Equal(5 - 2 * 0.393 * 5, x(2), 1)
        ' Y: three spans of 5 m: -0.1 wL² and 1.1 wL.
        Dim y() As Single = Statik(m, enumStrimleRiktning.Yriktning)
        Assert.Equal(1.1 * w * 5, y(0), 0)
        Assert.Equal(-0.1 * w * 25, y(1), 1)
        ' Punching and reinforcement follow: the column load is the mean of VD times width.
        Dim Vd, d, Cx, Cy, qdx, qdy, Asx, Asy, a, b As Single
        m.ResultatGenomstansning.DataAccess(1, Vd, d, Cx, Cy, qdx, qdy, Asx, Asy, a, b, "LOAD")
        Assert.Equal((x(0) * (y(8) + y(10)) + y(0) * (x(8) + x(10))) / 2, Vd, 0)
        Assert.True(Asx > 0 And Asy > 0)
        ' At the corner crossing (1;4) a corner column, punched over the width Bx + By/2.
        Pelare(m, 1, 4)
        Assert.Equal("H", m.PelarDimLista.Fetch(1, 4).Plass.Value)
        ' frmMain's right click (behind the licence check, so read from its compiled body) places it so too.
        Assert.Contains("SetPelarPlassering", Anrop(GetType(frmMain), "pictGrafik_MouseDown"))
        m.ResultatGenomstansning.DataAccess(2, Vd, d, Cx, Cy, qdx, qdy, Asx, Asy, a, b, "LOAD")
        Assert.Equal(0.25 + 0.25 / 2, Cx, 3)
    End Sub

    <Fact>
    Public Sub FixityOfTheStripLinesGivesEndMoments()
        Dim m As clsEc231 = Ny()
        Dim Mj As New List(Of Single)
        For Each id As String In {"S", "P", "I"}
            m.Xstrimlalista.Items(0).Id = id
            m.GenStatikStrimla(0, m.Xstrimlalista.Items, 2, m.Plattjocklek.num, 2.5, 2.5, m.VaningsHojd.num)
            Dim P(6, 4) As Single
            m.Frame.SectionForces.MOMEXT(True, 1, 1, P, 4, 6)
            Mj.Add(-P(3, 3))
        Next
        ' A free support takes no moment, a column (rotational spring) some, a fixed end the most.
        Assert.Equal(0, Mj(0), 2)
        Assert.True(Mj(1) > 0.1 And Mj(1) < Mj(2))
    End Sub

    <Fact>
    Public Sub EdgeColumnMomentInYFollowsTheFixityOfItsYLine()
        Dim m As clsEc231 = Ny()
        ' The edge Y line 1 is a column line fixed downward only; X line 2 keeps its default.
        m.Ystrimlalista.Items(0).Id = "P"
        m.Ystrimlalista.Items(0).eInspanning = enumInspanning.eFastNertil
        Pelare(m, 2, 1)
        Dim y() As Single = Statik(m, enumStrimleRiktning.Yriktning)
        ' The column at the edge takes half the support moment.
        Assert.True(y(1) < -0.1)
        Assert.Equal(-y(1) / 2, y(6), 3)
    End Sub

    <Fact>
    Public Sub ThickerTopCoverNeedsMoreSupportReinforcement()
        Dim m As clsEc231 = Ny()
        Pelare(m, 2, 2)
        Dim a(7), b(7) As Single
        m.ResultatArm.DataAccess(1, enumStrimleRiktning.Xriktning, a(0), a(1), a(2), a(3), a(4), a(5), a(6), a(7), "LOAD")
        m.BetongMaterial.CmOk.num = m.BetongMaterial.CmOk.num + 0.03
        m.CheckModifierad(True)
        m.ResultatArm.DataAccess(1, enumStrimleRiktning.Xriktning, b(0), b(1), b(2), b(3), b(4), b(5), b(6), b(7), "LOAD")
        Assert.True(b(2) > a(2) * 1.1)
    End Sub

    <Fact>
    Public Sub RoofOrFloorRegeneratesTheAreaLoad()
        Dim m As clsEc231 = Ny()
        m.Load.BeamLoadTypes = enumBeamLoadTypes.FloorBeam
        m.Load.Floor.Egentyngd.num = 5
        m.Load.Floor.Q.num = 2
        m.CheckModifierad(True)
        Dim last As clsYtLast = m.Load.YtlastList.Items.Single
        Assert.Equal(5, last.Gk.num)
        Assert.Equal(3, last.Qkf.num, 3)
        ' A new strip count regenerates the grid and the load over it.
        m.Xstrimlalista.Antal.num = 6
        m.CheckModifierad(True)
        Assert.Equal(6, m.Xstrimlalista.Items.Count)
        Assert.Equal(6, m.Load.YtlastList.Items.Single.Radx2.num)
    End Sub

    <Fact>
    Public Sub AnAddedAreaLoadActsOnTheStripsItCovers()
        Dim m As clsEc231 = Ny()
        Pelare(m, 2, 2)
        Dim MS As Single = Statik(m, enumStrimleRiktning.Xriktning)(1)
        Dim last As New clsYtLast
        last.Radx1.num = 1 : last.Radx2.num = 3 : last.Rady1.num = 1 : last.Rady2.num = 4
        last.Qkb.num = 0 : last.Qkf.num = 0
        ' Gk from the self-weight list as dlgYtlast.btnListaEgenvikter takes it: 400 mm · 25 kN/m³ = 10.
        Dim dlg As New dlgEgenviktBetong
        Dim t As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               dlg.edtTjocklek.Text = "400"
                               dlg.ValidateChildren()
                               dlg.OKButton.PerformClick()
                           End Sub
        AddHandler dlg.Shown, Sub() t.Start()
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        last.Gk.num = m.Load.Floor.Egentyngd.num
        m.Load.YtlastList.Items.Add(last)
        m.CheckModifierad(True)
        Assert.Equal(10.0!, m.Load.YtlastList.Items.Last.Gk.num)
        Assert.True(Statik(m, enumStrimleRiktning.Xriktning)(1) < MS - 1)
        ' Only the two spans under it carry it; the other two keep the roof load w. Three-moment
        ' equation, four 5 m spans, 10 on the first two, w on the last two: MS = -25·(13·10 - w)/112.
        Dim w As Single = 6 + m.Load.YtlastList.Items(0).Qkf.num
        Assert.Equal(-25 * (13 * 10 - w) / 112, Statik(m, enumStrimleRiktning.Xriktning)(1), 1)
    End Sub

    <Fact>
    Public Sub ShearReinforcementIsCountedInLegsOfTheStirrupDiameter()
        Dim m As clsEc231 = Ny()
        Pelare(m, 2, 4)
        m.Load.YtlastList.Items(0).Qkf.num = 45
        Dim n As New List(Of Single)
        For Each fi As Single In {0.012, 0.01}
            m.BetongMaterial.ArmeringByg.diam.num = fi
            m.CheckModifierad(True)
            Dim Vd, d, Cx, Cy, qdx, qdy, Asx, Asy, a, b As Single
            m.ResultatGenomstansning.DataAccess(1, Vd, d, Cx, Cy, qdx, qdy, Asx, Asy, a, b, "LOAD")
            n.Add(a + b)
            cyraDex.Doc.Dispose()
            m.eReportType = enumReportType.eStd
            m.report()
            Assert.Contains("Summa vertikal skjuvarmering  = " & (a + b).ToString("#") & " antal skär", Text())
        Next
        ' The legs of Byg Φ12 (113 mm² each) and of Φ10 (78,5 mm²) carry the same area: 6,97 and 10,0.
        Assert.Equal(6.97, n(0), 2)
        Assert.Equal(n(0) * 1.44, n(1), 2)
    End Sub

    <Fact>
    Public Sub FewerStripsLeaveOutTheColumnsBeyondTheGrid()
        Dim m As clsEc231 = Ny()
        Pelare(m, 2, 4)
        Pelare(m, 3, 2)
        ' Grunddata: three Y strips in place of four, so line 4 and its column are gone.
        m.Ystrimlalista.Antal.num = 3
        m.CheckModifierad(True)
        Assert.False(m.PelarDimLista.Fetch(2, 4).bCalc)
        Assert.True(m.PelarDimLista.Fetch(3, 2).bCalc)
        Dim objs As New List(Of clsDrawObject)
        m.Graphics.Diagram = enumGraphics.ePaintMain
        m.Graphics.Create(1000, 750, objs, False)
        Assert.Equal(1, objs.Where(Function(o) o.bGeometri And o.FillColour = enumFarg.eMagenta).Count)
    End Sub

    <Fact>
    Public Sub ReportAndStripReport()
        Dim m As clsEc231 = Ny()
        Pelare(m, 2, 2)
        cyraDex.Doc.Dispose()
        m.eReportType = enumReportType.eStd
        m.report()
        Dim s As String = Text()
        Assert.Contains("Pelardäck enligt BH kap 6.5:34", s)
        Assert.Contains("avser pelare nummer 4 (2/2)", s)
        Assert.DoesNotContain("Infinity", s)
        cyraDex.Doc.Dispose()
        m.eReportType = enumReportType.eStrimla_x
        m.CalcStrimla(1, 2)
        m.report()
        s = Text()
        Assert.Contains("Pelardäck statik strimla", s)
        Assert.Contains("Nyttig last", s)
        Assert.Equal(4, s.Split({"Redovisning för stång nummer"}, StringSplitOptions.None).Length - 1)
    End Sub

    <Fact>
    Public Sub MouseMoveNamesWhatIsUnderTheCursor()
        Dim m As clsEc231 = Ny()
        Dim objs As New List(Of clsDrawObject)
        m.Graphics.Diagram = enumGraphics.ePaintMain
        m.Graphics.Create(1000, 750, objs, False)
        Dim texter As New HashSet(Of String)
        For x As Integer = 0 To 1000 Step 4
            For y As Integer = 0 To 750 Step 4
                texter.Add(m.MouseMove(x, y, objs))
            Next
        Next
        Assert.Contains("Standard innerpelare", texter)
        Assert.Contains("Standard hörnpelare", texter)
        Assert.Contains("Statik för strimlan", texter)
        Assert.Contains("Ytlast nr 1 " & m.Load.YtlastList.Items(0).Beskrivning, texter)
    End Sub

    <Fact>
    Public Sub SavedInputIsReadBack()
        Dim m As clsEc231 = Ny()
        Pelare(m, 3, 2)
        m.Plattjocklek.num = 0.3
        m.Load.YtlastList.Items(0).Gk.num = 7.5
        m.PelarDimLista.GetDefaultPelare(enumStdPelare.eStdKantPelare).Bx.num = 0.55
        m.CheckModifierad(True)
        Dim fil As String = IO.Path.Combine(IO.Path.GetTempPath(), "caeEc231_test.xml")
        cyraDex.InputParam.SetIndataFileName(fil)
        Assert.True(cyraDex.SaveInputfile())
        Dim m2 As clsEc231 = Ny()
        cyraDex.GetInputDataStd(fil)
        m2.CheckModifierad(True)
        Assert.Equal(0.3, m2.Plattjocklek.num, 3)
        Assert.Equal(7.5, m2.Load.YtlastList.Items.Single.Gk.num)
        Assert.True(m2.PelarDimLista.Fetch(3, 2).bCalc)
        ' The three templates come back as themselves, once each.
        Assert.Equal(4, m2.PelarDimLista.Items.Count)
        Assert.Equal(0.55, m2.PelarDimLista.GetDefaultPelare(enumStdPelare.eStdKantPelare).Bx.num, 3)
        Assert.Equal(5, m2.Xstrimlalista.Items.Count)
        IO.File.Delete(fil)
    End Sub
End Class
