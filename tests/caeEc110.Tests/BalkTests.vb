Imports Xunit

' The model keeps its nodes, loads and combinations in shared lists, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class BalkTests

    ''' <summary>A new program as Sub main starts it (the default beam is calculated), on spans lengder.</summary>
    Friend Shared Function NyBalk(Optional ByVal eTyp As enumBeamLoadTypes = enumBeamLoadTypes.RoofBeam, Optional ByVal lengder() As Single = Nothing) As clsBeam
        clsfrm.bWindowsform = False
        clsNodeFile.List.Clear()
        clsForceFile_bas.List.Clear()
        clsMaterial.Clear()
        clsLoadCombFile.list.Clear()
        cyraDex = New clscaeApp
        cyraDex.Construction.ElementTyp = enumElement.eStatikElement
        cyraDex.Construction.Load.BeamLoadTypes = eTyp
        If lengder IsNot Nothing Then cyraDex.Construction.NodeList.SetFaltLengder(lengder.ToList())
        cyraDex.Construction.CheckModifierad(True)
        Return cyraDex.Construction
    End Function

    ''' <summary>A load as the toolbar adds it (frmMain.mnuAddKraft_Click), in load case iLast.</summary>
    Friend Shared Function Last(ByVal typ As clsForce_bas.enumForceType, ByVal v As Single, ByVal x As Single, Optional ByVal iLast As Integer = 1, Optional ByVal h As Single = 0, Optional ByVal utbr As Single = 0) As clsForce
        Dim f As New clsForce
        f.Typ = typ
        f.LoadType.Typ = CType(iLast, clsLoadType.enumStandard)
        f.Vanster.num = v : f.Hoger.num = h : f.Start.num = x : f.Utbredning.num = utbr
        cyraDex.Construction.Load.ForceList.Add(f)
        Assert.True(cyraDex.Construction.CheckModifierad(False))
        Return f
    End Function

    Friend Shared Function EI() As Double
        Dim Em, Gm, Iy, Ar As Single
        clsMaterial.CalcIyArea(1, Em, Gm, Iy, Ar)
        Return CDbl(Em) * Iy
    End Function

    Friend Shared Function MV(ByVal lf As clsBeam_bas.clsLastfall, ByVal iFalt As Integer, ByVal x As Single) As Single()
        Dim M, V As Single
        cyraDex.Construction.Snitt(lf, iFalt, x, M, V)
        Return {M, V}
    End Function

    ''' <summary>Start: the default 4 m roof beam, 400x400 concrete, is analysed and drawn with its loads.</summary>
    <Fact>
    Public Sub StartRaknarOchRitarStandardbalken()
        Dim b As clsBeam = NyBalk()
        Assert.True(b.StatikOk)
        Assert.Equal(400, b.Section.h.nummm, 3)
        Dim g As clsBeam_bas.clsLastfall = b.Lastfall(0)
        ' 1.2 m · 0.4 kN/m² + 0.1 kN/m, M = qL²/8 at midspan.
        Assert.Equal(0.58!, g.q(0), 4)
        Assert.Equal(0.58! * 16 / 8, g.M(5), 3)
        ' w = 5qL⁴/384EI with E = 20 GPa and I = 0.4⁴/12 (summed over strips by clsMaterial).
        Assert.Equal(1, EI() / (2.0E+7 * 0.4 ^ 4 / 12), 3)
        Assert.Equal(5 * 0.58 * 256 / (384 * EI()), g.w(5), 6)
        Dim objs As New List(Of clsDrawObject)
        b.Graphics.Diagram = enumGraphics.eBeam
        b.Graphics.Create(800, 500, objs)
        Assert.Equal(1, objs.Where(Function(o) o.bBalk).Count)
        Assert.Equal(2, objs.Where(Function(o) o.bUpplag).Count)
        Assert.True(b.ReDrawGraphics)
    End Sub

    ''' <summary>Indata > Tvärsnitt: a T-section goes to clsMaterial by Data2For; its Iy about the centroid carries the statics.</summary>
    <Fact>
    Public Sub TvarsnittGerStyvhet()
        Dim b As clsBeam = NyBalk()
        With b.Section
            .Typ = enumTvarSnittsTyper.eT_tvarsnitt
            .h.num = 0.6 : .bw.num = 0.2 : .bfok.num = 1.0 : .tfok.num = 0.1
        End With
        Assert.True(b.CheckModifierad(False))
        ' Flange 1.0x0.1 and web 0.2x0.5, centroid 0.4 m up: I = 6.667E-3 m4.
        Assert.Equal(1, EI() / (2.0E+7 * 0.0066667), 2)
        Dim g As clsBeam_bas.clsLastfall = b.Lastfall(0)
        Assert.Equal(5 * g.q(0) * 256 / (384 * EI()), g.w(5), 7)
    End Sub

    ''' <summary>Toolbar Punktlast: P at a on a simply supported span, M = Pab/L, R = Pb/L, and its deflection.</summary>
    <Fact>
    Public Sub PunktlastGerMomentReaktionOchNedbojning()
        Dim b As clsBeam = NyBalk(enumBeamLoadTypes.Travers)
        Last(clsForce_bas.enumForceType.Punktkraft, 10, 1)
        Dim q As clsBeam_bas.clsLastfall = b.Lastfall(1)
        Assert.Equal(7.5!, MV(q, 0, 1)(0), 3)
        Assert.Equal(7.5!, q.R(0), 3)
        Assert.Equal(2.5!, q.R(1), 3)
        ' x = 2 right of the load: w = Pa(L - x)(2Lx - x² - a²)/6LEI.
        Assert.Equal(10 * 1 * 2 * (16 - 4 - 1) / (24 * EI()), q.w(5), 7)
        ' The drawing shows it as a load of the list: a right click finds Id 0.
        Dim objs As New List(Of clsDrawObject)
        b.Graphics.Diagram = enumGraphics.eBeam
        b.Graphics.Create(800, 500, objs)
        Dim o As clsDrawObject = objs.Single(Function(d) d.bLast)
        Assert.Equal(0, o.Id)
    End Sub

    ''' <summary>Two equal spans with P at both midspans: support moment -3PL/16, reactions 5P/16, 22P/16.</summary>
    <Fact>
    Public Sub TvaFackMedPunktlaster()
        Dim b As clsBeam = NyBalk(enumBeamLoadTypes.Travers, {4, 4})
        Last(clsForce_bas.enumForceType.Punktkraft, 16, 2)
        Last(clsForce_bas.enumForceType.Punktkraft, 16, 6)
        Dim q As clsBeam_bas.clsLastfall = b.Lastfall(1)
        Assert.Equal(-3 * 16 * 4 / 16.0!, q.M(clsBeam_bas.AntalSnittPerFalt - 1), 3)
        Assert.Equal(5.0!, q.R(0), 3)
        Assert.Equal(22.0!, q.R(1), 3)
        Assert.Equal(0, q.w(clsBeam_bas.AntalSnittPerFalt - 1), 7)
    End Sub

    ''' <summary>Punktmoment C clockwise at a: R = ∓C/L, M jumps from -Ca/L to C(1 - a/L).</summary>
    <Fact>
    Public Sub PunktmomentGerHopp()
        Dim b As clsBeam = NyBalk(enumBeamLoadTypes.Travers)
        Last(clsForce_bas.enumForceType.Punktmoment, 8, 1)
        Dim q As clsBeam_bas.clsLastfall = b.Lastfall(1)
        Assert.Equal(-2.0!, q.R(0), 3)
        Assert.Equal(2.0!, q.R(1), 3)
        Assert.Equal(-1.0!, MV(q, 0, 0.5!)(0), 3)
        Assert.Equal(6.0!, MV(q, 0, 1)(0), 3)
    End Sub

    ''' <summary>A trapezoidal load over a support is split on the spans: the reactions balance its resultant and moment.</summary>
    <Fact>
    Public Sub TrapetslastOverStodIJamvikt()
        Dim b As clsBeam = NyBalk(enumBeamLoadTypes.Bridge, {4, 4})
        Last(clsForce_bas.enumForceType.Trapets, 2, 2, 1, 6, 4)
        Dim q As clsBeam_bas.clsLastfall = b.Lastfall(1)
        Assert.Equal(2, q.Laster.Count)
        Assert.Equal(16, q.R.Sum(), 3)
        ' ∫q(x)·x dx from 2 to 6 with q = x.
        Assert.Equal(208 / 3.0!, q.R(1) * 4 + q.R(2) * 8, 2)
    End Sub
End Class
