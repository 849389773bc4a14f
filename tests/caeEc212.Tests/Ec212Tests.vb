Imports Xunit
Imports synolor

' cyraDex and the shared force list are program-wide, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Ec212Tests
    Private Shared Function Ny() As clsEc212
        ' Swedish is set because later asserts match Swedish report rows, and no-window mode is
        ' set before a fresh cyraDex replaces any earlier state.
        clsfrm.bWindowsform = False
        clsfrm.CurrentLanguage = enumLanguage.Sv
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        Return cyraDex.Construction
    End Function

    Private Shared Function Rader() As List(Of String)
        Dim r As New List(Of String)
        ' Pages are numbered from 1 to AntalSidor; the rows of every page go into one list.
        For i As Integer = 1 To cyraDex.Doc.AntalSidor
            r.AddRange(cyraDex.Doc.Sida(i).Select(Function(x) x.Text))
        Next
        Return r
    End Function

    <Fact>
    Public Sub StartDrawsTheDefaultSkiva()
        Dim ec As clsEc212 = Ny()
        Dim obj As New List(Of clsDrawObject)
        ec.Graphics.Diagram = enumGraphics.ePaintMain
        ec.Graphics.Create(1000, 600, obj)
        ' Two outlines, four supports (both outer ends "Balk"), three dimension lines, one load.
        Assert.Equal(10, obj.Count)
        ' Exactly one drawn object carries bLast: the single load.
        Assert.Equal(1, obj.Where(Function(o) o.bLast).Count)
        ' Index 2 ("Fri ände") removes two objects, 10 to 8, once CheckIndata has run before the
        ' redraw.
        ec.Skiva.RandVillkorV.Index = 2
        ec.Skiva.CheckIndata()
        ec.Graphics.Create(1000, 600, obj)
        Assert.Equal(8, obj.Count)
    End Sub

    ''' <summary>L = 8, h = 4, q = 10 kN/m in uk, stödmoment 20 + 20 kNm, K500C-T: fst = 500/1,15.</summary>
    <Fact>
    Public Sub CalcOfTheDefaultSkiva()
        Dim ec As clsEc212 = Ny()
        ' fst = 500 / 1,15 = 434,8 MPa.
        Assert.Equal(500 / 1.15, ec.fst, 1)
        ' Quk = 10 kN/m · 8 m = 80 kN.
        Assert.Equal(80, ec.Quk, 2)
        Assert.Equal(80 / (ec.fst * 1000), ec.AsUpp, 7)
        ' 60 kNm equals 10 · 8² / 8 = 80 less the mean support moment of 20.
        Assert.Equal(60, ec.Mf, 1)
        ' The same 2,8 m comes out of zInre(6, 4, False) = 0,2 · (6 + 2 · 4) in LeverArmRules.
        Assert.Equal(2.8, ec.Zf, 3)
        Assert.Equal(60 / (2.8 * ec.fst * 1000), ec.Asf, 7)
        Assert.Equal(20 / (2.8 * ec.fst * 1000), ec.AssV, 7)
        ' AsHor is in m²: 0,0005 m² is 500 mm².
        Assert.Equal(0.0005, ec.AsHor, 6)
        ' Innerstöd: 40 kN från facket och 20 kN tvärkraft från andra sidan, k = 1,0.
        Assert.Equal(60, ec.StodV.R, 2)
        Assert.Equal(1.0!, ec.StodV.k)
        Assert.True(ec.StodV.OK)
    End Sub

    <Fact>
    Public Sub NodeLoadOnTopAddsToMomentButNotToHangingReinforcement()
        Dim ec As clsEc212 = Ny()
        ' A 100 kN node load leaves Quk at 80 but adds P · L / 4 = 100 · 8 / 4 = 200 to Mf.
        ec.HighBeamFileInfo.CurrentHighBeam.CCC.NodeForce.num = 100
        Assert.True(ec.CheckModifierad())
        Assert.Equal(80, ec.Quk, 2)
        Assert.Equal(60 + 100 * 8 / 4, ec.Mf, 1)
        ' a1 far too short: the bearing stress exceeds k·ν'·fcd.
        ec.HighBeamFileInfo.CurrentHighBeam.CCC.lupplag.num = 0.001
        ec.CheckModifierad()
        Assert.False(ec.LastNod.OK)
        Assert.True(ec.LastNod.a1erf > ec.LastNod.a1)
    End Sub

    <Fact>
    Public Sub LeverArmRules()
        ' Four cases: a span shorter than the height gives 0,6 L, or 0,5 L when the flag is set; 6
        ' against 4 gives 0,2 (L + 2h); 20 against 4 gives 0,8 h.
        Assert.Equal(0.6 * 3, clsEc212.zInre(3, 4, False), 4)
        Assert.Equal(0.5 * 3, clsEc212.zInre(3, 4, True), 4)
        Assert.Equal(0.2 * (6 + 8), clsEc212.zInre(6, 4, False), 4)
        Assert.Equal(0.8 * 4, clsEc212.zInre(20, 4, True), 4)
    End Sub

    <Fact>
    Public Sub SaveAndOpenKeepSkivaMaterialAndHighBeam()
        Dim path As String = IO.Path.GetTempFileName()
        Dim ec As clsEc212 = Ny()
        ec.Skiva.RandVillkorV.Index = 2
        ec.Skiva.CheckIndata()
        ec.Skiva.SmdH.num = 35
        ec.Skiva.hskiva.num = 3
        ' Only the description is set; after reopening, fck reads 30.
        ec.BetongMaterial.Betong.Desc = "C30"
        With ec.HighBeamFileInfo.CurrentHighBeam
            .CCC.NodeForce.num = 50
            .CCT.Calca.Value = False
            .Geometry.z.num = 2.5
        End With
        ec.CheckModifierad()
        ' Asf is kept so the reopened model can be checked to give the same result.
        Dim fAsf As Single = ec.Asf
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())

        ec = Ny()
        ' Ny gives a new cyraDex, and the file is read into that program.
        cyraDex.GetInputDataStd(path)
        ' "Fri ände" gives the left side no length, moment or shear.
        Assert.Equal(2, ec.Skiva.RandVillkorV.Index)
        Assert.Equal(0!, ec.Skiva.LengdV.num)
        Assert.Equal(0!, ec.Skiva.SmdV.num)
        Assert.Equal(35!, ec.Skiva.SmdH.num)
        Assert.Equal(3!, ec.Skiva.hskiva.num)
        Assert.Equal(30, ec.BetongMaterial.Betong.fck)
        Assert.Equal(50!, ec.HighBeamFileInfo.CurrentHighBeam.CCC.NodeForce.num)
        Assert.False(ec.HighBeamFileInfo.CurrentHighBeam.CCT.Calca.Value)
        ' Reading the file leaves one entry in the shared force list.
        Assert.Equal(1, clsForceFile_bas.List.Count)
        Assert.Equal(fAsf, ec.Asf, 7)
        ' After reopening with the free left end, StodV.k is 0,85, against 1,0 for the default
        ' inner support.
        Assert.Equal(0.85!, ec.StodV.k)
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub ReportHoldsInputMaterialAndResultsInTheLanguage()
        Dim ec As clsEc212 = Ny()
        ' Dispose empties the document, so Rader sees only this report's rows.
        cyraDex.Doc.Dispose()
        ec.Report()
        Dim r As List(Of String) = Rader()
        Assert.Contains("Hög balk@", r)
        Assert.Contains(r, Function(s) s.StartsWith("Materialparametrar brottstadie"))
        ' Asf is in m² and is compared in mm² without decimals.
        Assert.Contains(r, Function(s) s.StartsWith("Asf ") And s.Contains(Format(ec.Asf * 1000000.0, "0")))
        clsfrm.CurrentLanguage = enumLanguage.En
        cyraDex.Doc.Dispose()
        ec.Report()
        Assert.Contains(Rader(), Function(s) s.StartsWith("Material properties ULS"))
        ' The language is shared on clsfrm, so Swedish is restored for the tests that follow.
        clsfrm.CurrentLanguage = enumLanguage.Sv
    End Sub

    <Fact>
    Public Sub AboutTextHasRowsZeroToSixteenOnce()
        Dim app As New clscaeApp
        Dim sz As String = "", b As Boolean
        Assert.True(app.GetAboutText(0, sz, b))
        ' Row 0 must contain "Programmet dimensionerar" exactly once: Split gives one piece more
        ' than the number of matches.
        Assert.Equal(1, Split(sz, "Programmet dimensionerar").Length - 1)
        Assert.True(app.GetAboutText(16, sz, b))
        ' Rows 0 to 16 exist, so row 17 returns False.
        Assert.False(app.GetAboutText(17, sz, b))
    End Sub
End Class
