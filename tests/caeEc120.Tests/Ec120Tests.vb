Imports Xunit
Imports synolor

' The model keeps nodes, bars, loads and combinations in shared lists, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Ec120Tests
    ''' <summary>A new program as Sub main makes it, with no loads and no combinations.</summary>
    Private Shared Function Ny() As clsEc120
        clsfrm.bWindowsform = False
        cyraDex = New clscaeApp
        clsForceFile_bas.List.Clear()
        clsNodeForceFile.List.Clear()
        clsLoadCombFile.list.Clear()
        cyraDex.Construction.Initiera()
        Return cyraDex.Construction
    End Function
    Private Shared Sub Knut(m As clsEc120, x As Single, z As Single, Optional upplag As String = "")
        Dim k As New clsKnut
        k.xKrd.num = x : k.zKrd.num = z : k.szUpplag = upplag
        m.knutFile.Add(k)
    End Sub
    Private Shared Sub Stang(m As clsEc120, j As Integer, k As Integer, Optional typ As enumStangTypLista = enumStangTypLista.eBjalklag)
        Dim s As New clsStang
        s.KnutJ.num = j : s.KnutK.num = k : s.eStangTypKey = typ
        m.StangFile.Add(s)
    End Sub
    ''' <summary>A uniform gravity load q on the bars (zero-based) of load type typ, and a combination with factor 1.</summary>
    Private Shared Sub Last(m As clsEc120, q As Single, typ As clsLoadType.enumStandard, ParamArray stanger() As Integer)
        Dim f As New clsForce
        f.Typ = clsForce_bas.enumForceType.Jamtutbredd
        f.LoadType.Typ = typ
        f.Vanster.num = q
        f.AddStangRange(stanger)
        m.Load.ForceList.Add(f)
    End Sub
    ''' <summary>A roof truss on two 6 m columns: 10 m span, ridge 1.5 m above the column tops.</summary>
    Private Shared Sub Takstol(m As clsEc120)
        Knut(m, 0, 6, "XZY") : Knut(m, 0, 0) : Knut(m, 5, -1.5) : Knut(m, 10, 0) : Knut(m, 10, 6, "XZY")
        Stang(m, 1, 2, enumStangTypLista.ePelarea) : Stang(m, 2, 3, enumStangTypLista.eTaksidaa)
        Stang(m, 3, 4, enumStangTypLista.eTaksidab) : Stang(m, 4, 5, enumStangTypLista.ePelareb)
    End Sub
    Private Shared Sub Komb(typ As clsLoadType.enumStandard)
        Dim c As New clsLoadComb(clsLoadComb.enumType.ULS, "ULS")
        c.Add(typ, 1)
        clsLoadCombFile.list.Add(c)
    End Sub

    <Fact>
    Public Sub SimplySupportedBeamGivesReactionsFieldMomentAndDeflection()
        Dim m As clsEc120 = Ny()
        Knut(m, 0, 0, "XZ") : Knut(m, 6, 0, "Z")
        Stang(m, 1, 2)
        Last(m, 10, clsLoadType.enumStandard.eDeadweight, 0)
        Komb(clsLoadType.enumStandard.eDeadweight)
        m.CheckModifierad(False)
        Assert.True(m.CalcOk)
        Dim R(6, 4), P(6, 4) As Single
        clsFrame.SectionForces.MOMEXT(False, 1, 1, R, 4, 6)
        Assert.Equal(30, R(2, 1), 2)
        clsFrame.SectionForces.MOMEXT(True, 1, 1, P, 4, 6)
        Dim ipos As Integer, bFalt As Boolean, MEdf, XMF As Single
        clsFrame.SectionForces.MFALT(1, ipos, False, 1, 0, P(2, 3), P(3, 3), bFalt, MEdf, XMF)
        Assert.True(bFalt)
        Assert.Equal(45, MEdf, 1)
        Assert.Equal(3, XMF, 1)
        ' 5qL^4/384EI with the default section 400 x 400 mm, E 20 GPa.
        Dim DEF, ROTJ, ROTK As Single
        clsFrame.SectionForces.CalcMaxStangDef(1, 1, DEF, ROTJ, ROTK)
        Assert.Equal(5 * 10 * 6 ^ 4 / (384 * 20000000.0 * 0.4 ^ 4 / 12), DEF, 4)
        ' The diagrams' extremes (deflection in mm) and the sections handed to caeEc210.
        Dim Nmax, Nmin, Vmax, Vmin, Mmax, Mmin, Dmax As Single
        m.SnittKrafter.GetMaxNVMBalk(Nmax, Nmin, Vmax, Vmin, Mmax, Mmin, Dmax)
        Assert.Equal({30, -30, 45, 0}, {Vmax, Vmin, Mmax, Mmin}.Select(Function(v) Math.Round(v, 1)))
        Assert.InRange(Dmax, DEF * 990, DEF * 1010)
        Dim x(9), M1(9), N1(9), V1(9), M2(9), N2(9), V2(9) As Single
        clsFrame.SectionForces.GetSnittkrafter(1, 3, 1, 1, 9, x, M1, N1, V1, M2, N2, V2)
        Assert.Equal(3, x(5), 3)
        Assert.Equal(45, M1(5), 1)
    End Sub

    <Fact>
    Public Sub PointLoadAlongABarGoesMostlyToItsNearerEnd()
        ' A column held at both ends, L = 4, with a gravity point load P at 1 m below its top j:
        ' the top takes P (L - a) / L and the bottom P a / L, for a load down or up.
        For Each P As Single In {10, -10}
            Dim m As clsEc120 = Ny()
            Knut(m, 0, 0, "XZY") : Knut(m, 0, 4, "XZY")
            Stang(m, 1, 2, enumStangTypLista.ePelarea)
            Dim f As New clsForce
            f.Typ = clsForce_bas.enumForceType.Punktkraft
            f.LoadType.Typ = clsLoadType.enumStandard.eDeadweight
            f.Vanster.num = P : f.Start.num = 1
            f.AddStangRange({0})
            m.Load.ForceList.Add(f)
            Komb(clsLoadType.enumStandard.eDeadweight)
            m.CheckModifierad(False)
            Dim R1(6, 4), R2(6, 4) As Single
            clsFrame.SectionForces.MOMEXT(False, 1, 1, R1, 4, 6)
            clsFrame.SectionForces.MOMEXT(False, 2, 1, R2, 4, 6)
            Assert.Equal({0.75 * P, 0.25 * P}, {Math.Round(R1(2, 1), 2), Math.Round(R2(2, 1), 2)})
        Next
    End Sub

    <Fact>
    Public Sub FreeLoadIsTakenOnlyWhereItMakesTheMomentWorse()
        ' Two equal spans with the imposed load on both: bound gives qL^2/8 at the middle support and
        ' 9qL^2/128 in the spans; free, the span's own load alone gives the field moment 49qL^2/512.
        Dim m As clsEc120 = Ny()
        Knut(m, 0, 0, "XZ") : Knut(m, 5, 0, "Z") : Knut(m, 10, 0, "Z")
        Stang(m, 1, 2) : Stang(m, 2, 3)
        Last(m, 8, clsLoadType.enumStandard.eFloorLoad, 0, 1)
        Komb(clsLoadType.enumStandard.eFloorLoad)
        Dim P(6, 4) As Single
        Dim ipos As Integer, bFalt As Boolean, MEdf, XMF As Single
        For Each bFri As Boolean In {False, True}
            clsLoadType_Base.Lista(clsLoadType.enumStandard.eFloorLoad).Modifierad(bFri)
            m.CheckModifierad(True)
            clsFrame.SectionForces.MOMEXT(True, 1, 1, P, 4, 6)
            Assert.Equal(bFri, clsLoadCombFile.OMLKBFRI(1))
            Assert.Equal(-8 * 25 / 8, P(6, 4), 1)
            clsFrame.SectionForces.MFALT(1, ipos, True, 1, 0, P(2, 2), P(3, 2), bFalt, MEdf, XMF)
            Assert.Equal(If(bFri, 49 * 8 * 25 / 512, 9 * 8 * 25 / 128), MEdf, 1)
        Next
    End Sub

    <Fact>
    Public Sub CoincidentNodesStopTheCalculation()
        Dim m As clsEc120 = Ny()
        Knut(m, 0, 0, "XZY") : Knut(m, 0, 0)
        Stang(m, 1, 2)
        m.CheckModifierad(True)
        Assert.False(m.CalcOk)
        m.DisplayErrorMsg()
    End Sub

    <Fact>
    Public Sub TrussLoadsAndCombinationsFromRoofAndFloor()
        Dim m As clsEc120 = Ny()
        Takstol(m)
        m.Load.Roof.Snow.Finns.Value = True
        m.GenLastTakstol()
        m.CheckModifierad(False)
        Assert.True(m.CalcOk)
        ' Roof 0.4 kN/m2 x 5 m + beam 0.4 kN/m; snow 0.8 x 2.0 kN/m2 x 5 m on each slope.
        Dim egen = clsForceFile_bas.List.FindAll(Function(f) f.LoadType.Typ = clsLoadType.enumStandard.eDeadweight)
        Assert.Equal(2, egen.Count)
        Assert.Equal(2.4!, egen(0).Vanster.num, 3)
        Dim sno = clsForceFile_bas.List.Find(Function(f) f.LoadType.Typ = clsLoadType.enumStandard.eSnowLoadLeft)
        Assert.Equal(8, sno.Vanster.num, 3)
        Assert.Equal("Z", sno.Riktning)
        Assert.Equal(12, clsLoadCombFile.list.Count)
        Assert.Equal(1.35 * 0.89, clsLoadCombFile.LoadFaktors(5)(clsLoadType.enumStandard.eDeadweight), 3)
    End Sub

    <Fact>
    Public Sub MultiSpanRoofWithoutFloorBarsGetsTheSnowRampOnEachOneBarSlope()
        Dim m As clsEc120 = Ny()
        Takstol(m)
        m.Load.Roof.Snow.Finns.Value = True
        m.Load.Roof.Snow.GenLastTakTyp.Value = True
        m.Load.Roof.Type.Lista.Index = 2
        ' An installation point load with no floor bar to carry it.
        m.Load.Floor.InstPunktLast.num = 3
        m.GenLastTakstol()
        ' The valley ramp of figure 5.3 spans the whole slope, here a single bar on each side.
        Dim ramp = clsForceFile_bas.List.FindAll(Function(f) f.Typ = clsForce_bas.enumForceType.Trapets)
        Assert.Equal({1, 2}, ramp.Select(Function(f) f.StangList(0)))
    End Sub

    <Fact>
    Public Sub FloorLoadIsAccompanyingWithPsi0InEquation610a()
        Dim m As clsEc120 = Ny()
        Knut(m, 0, 0, "XZ") : Knut(m, 6, 0, "Z")
        Stang(m, 1, 2)
        m.Load.Floor.Q.num = 2.5!
        m.GenLastTakstol()
        Assert.EndsWith("6.10a", clsLoadCombFile.list(3).desc)
        Assert.Equal(1.5 * 0.7 * m.Load.SafetyClass.Gammad, clsLoadCombFile.LoadFaktors(4)(clsLoadType.enumStandard.eFloorLoad), 2)
    End Sub

    <Fact>
    Public Sub MinBandBreddRenumbersNodesToANarrowerBand()
        Dim m As clsEc120 = Ny()
        For i As Integer = 0 To 4
            Knut(m, i, 0, If(i = 0, "XZY", ""))
        Next
        ' A chain 1-5-2-4-3 has a band of 4; numbered along the chain it is 1.
        Stang(m, 1, 5) : Stang(m, 5, 2) : Stang(m, 2, 4) : Stang(m, 4, 3)
        m.MinBandBredd()
        For Each s As clsStang In clsStangFile.Lista
            Assert.Equal(1, Math.Abs(s.KnutK.num - s.KnutJ.num))
        Next
        ' The bars still join the same points.
        Assert.Equal(4.0!, clsKnutFile.GetKnut_base_1s(clsStangFile.Lista(0).KnutK.num).xKrd.num)
    End Sub

    <Fact>
    Public Sub RemovingANodeRemovesItsBarsAndLoadsAndRenumbers()
        Dim m As clsEc120 = Ny()
        Knut(m, 0, 0, "XZ") : Knut(m, 3, 0) : Knut(m, 6, 0, "Z")
        Stang(m, 1, 2) : Stang(m, 2, 3) : Stang(m, 1, 3)
        Last(m, 5, clsLoadType.enumStandard.eDeadweight, 0)
        Last(m, 5, clsLoadType.enumStandard.eDeadweight, 2)
        m.RemoveNodes(New List(Of Integer) From {1})
        Assert.Equal(2, clsKnutFile.List.Count)
        Assert.Single(clsStangFile.Lista)
        Assert.Equal(2, clsStangFile.Lista(0).KnutK.num)
        Assert.Single(clsForceFile_bas.List)
        Assert.Equal(0, clsForceFile_bas.List(0).StangList(0))
    End Sub

    <Fact>
    Public Sub InputFileKeepsNodesBarsAndLoads()
        Dim path As String = IO.Path.GetTempFileName()
        Dim m As clsEc120 = Ny()
        Knut(m, 0, 0, "XZ") : Knut(m, 6, 0, "Z")
        Stang(m, 1, 2)
        Last(m, 10, clsLoadType.enumStandard.eSnowLoadLeft, 0)
        m.Load.Floor.Q.num = 2.5!
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())
        m = Ny()
        cyraDex.GetInputDataStd(path)
        Assert.Equal(2, clsKnutFile.List.Count)
        Assert.Equal("Z", clsKnutFile.List(1).szUpplag)
        Assert.Single(clsStangFile.Lista)
        Assert.Single(clsForceFile_bas.List)
        Assert.Equal(clsLoadType.enumStandard.eSnowLoadLeft, clsForceFile_bas.List(0).LoadType.Typ)
        Assert.Equal(0, clsForceFile_bas.List(0).StangList(0))
        Assert.Equal(2.5!, m.Load.Floor.Q.num)
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub DrawingHasTheFrameAndTheTooltipFindsANode()
        Dim m As clsEc120 = Ny()
        Knut(m, 0, 0, "XZ") : Knut(m, 6, 0, "Z")
        Stang(m, 1, 2)
        Dim objs As New List(Of clsDrawObject)
        m.Graphics.Diagram = enumGraphics.ePaintMain
        m.Graphics.Create(800, 600, 0, 0, objs, False)
        Assert.Single(objs.FindAll(Function(o) o.bStangA))
        Assert.Equal(2, objs.FindAll(Function(o) o.bKnut).Count)
        Assert.Equal(2, objs.FindAll(Function(o) o.bUpplag).Count)
        Dim x, z As Single
        m.GetKnutxz(1, x, z)
        Assert.StartsWith("Knut 2", m.MouseMove(x, z, objs))
    End Sub
End Class
