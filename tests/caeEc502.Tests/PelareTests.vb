Imports Xunit
Imports synolor
Imports System.Windows.Forms

' Every test replaces the module variable cyraDex, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class PelareTests
    Private Shared ReadOnly tan11 As Double = Math.Tan(11 * Math.PI / 180)

    ''' <summary>A new program as Sub main starts it, with the section forces {NEd, MyEd, MzEd, VEd}.</summary>
    Private Shared Function NyHall(ParamArray krafter()() As Single) As clsEc502
        clsfrm.bWindowsform = False
        cyraDex = New clscaeApp
        For Each k As Single() In krafter
            cyraDex.Construction.SectionForce.items.Add(New clsSectionForce(k(0), k(1), k(2), k(3)))
        Next
        cyraDex.Construction.Initialize()
        Return cyraDex.Construction
    End Function

    Private Shared Function Pelare(ByVal id As String) As typeColumn
        Return cyraDex.Construction.Pelare.Lista.Find(Function(c) c.id = id)
    End Function
    Private Shared Function Index(ByVal id As String) As Integer
        Return cyraDex.Construction.Pelare.Lista.FindIndex(Function(c) c.id = id)
    End Function

    ''' <summary>The main window's drawing of the hall.</summary>
    Private Shared Function Ritning() As List(Of clsDrawObject)
        Dim objs As New List(Of clsDrawObject)
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePaintMain
        cyraDex.Construction.Graphics.Create(900, 530, objs)
        Return objs
    End Function

    Private Shared Function Rapport(ByVal eTyp As clsEc502.enumRapportTyp) As List(Of String)
        cyraDex.Doc.Dispose()
        cyraDex.Construction.Typ = eTyp
        cyraDex.Construction.Report()
        Dim lista As New List(Of String)
        For i As Integer = 1 To cyraDex.Doc.AntalSidor
            lista.AddRange(cyraDex.Doc.Sida(i).Select(Function(r) r.Text))
        Next
        Return lista
    End Function

    ''' <summary>
    ''' Start: hall 12 x 7.2 m, spacing 1.2 m: 2 x 11 long-side and 2 x 5 gable columns, the
    ''' gable ones up to the roof (11°); the end bays of each wall are braced; Lcr = 3 m (Pendel).
    ''' The drawing has one object per column, Id its index.
    ''' </summary>
    <Fact>
    Public Sub StartGenererarHallen()
        Dim h As clsEc502 = NyHall()
        Assert.Equal(32, h.Pelare.Lista.Count)
        Assert.Equal(-1, h.PelarId)
        Assert.Equal(3.0!, Pelare("L11").Length)
        Assert.Equal(12.0!, Pelare("L11").distance)
        Assert.Equal(CSng(3 + 3.6 * tan11), Pelare("G3").Length, 4)
        Assert.Equal({"L1", "L2", "L10", "L11", "L12", "L13", "L21", "L22", "G1", "G5", "G6", "G10"},
                     h.Pelare.Lista.Where(Function(c) c.Kryss).Select(Function(c) c.id).ToArray())
        Assert.Equal({3.0!, 3.0!}, {h.Section.Lky.num, h.Section.Lkz.num})
        Dim pelarObj = Ritning().Where(Function(o) o.bGeometri).ToList()
        Assert.Equal(Enumerable.Range(0, 32), pelarObj.Select(Function(o) o.Id))
    End Sub

    ''' <summary>Mouse over a column names it, over a braced one "vid kryss", elsewhere the hint.</summary>
    <Fact>
    Public Sub MusenVisarPelaren()
        NyHall()
        Dim objs As List(Of clsDrawObject) = Ritning()
        Dim l3 As clsDrawObject = objs.Find(Function(o) o.bGeometri And o.Id = Index("L3"))
        Dim l2 As clsDrawObject = objs.Find(Function(o) o.bGeometri And o.Id = Index("L2"))
        Assert.Equal("Pelare L3", cyraDex.Construction.MouseMove(l3.lxstart + 2, l3.lzstart - 2, objs))
        Assert.Equal("Pelare vid kryss L2", cyraDex.Construction.MouseMove(l2.lxstart, l2.lzstart, objs))
        Assert.Equal("Flytta markören över det du vill ändra", cyraDex.Construction.MouseMove(5, 5, objs))
    End Sub

    ''' <summary>
    ''' A click on the gable column G3 chooses it: roof width 1.2 x 3.6 m, its length to the roof,
    ''' Lcr = L, checked again; buckling case Konsol (2.1 L) follows on the next check: pure
    ''' compression, buckling about z (λz ≈ 600) far beyond the resistance.
    ''' </summary>
    <Fact>
    Public Sub KlickValjerPelaren()
        Dim h As clsEc502 = NyHall({-20, 0, 0, 0})
        Dim l As Single = CSng(3 + 3.6 * tan11)
        Using f As New frmMain
            f.ValjPelare(Index("G3"))
        End Using
        Assert.Equal("G3", h.szPelarId)
        Assert.True(h.Pelare.Load.Taklaster.Value)
        Assert.Equal({1.2!, 3.6!}, {h.Pelare.Load.Tak_bx.num, h.Pelare.Load.Tak_by.num})
        Assert.Equal(l, h.Pelare.Langd.num, 4)
        Assert.Equal(l, h.Section.Lky.num, 4)
        h.Pelare.Euler.Index = 2
        h.CheckModifierad()
        Assert.Equal(2.1 * l, h.Section.Lky.num, 4)
        Assert.Equal(2.1 * l, h.Section.Lkz.num, 4)
        Dim NEd, NRd, kMy, MyEd, MyRd, kMz, MzEd, MzRd, Utn As Single, sFormel As String = ""
        h.Section.Log.Ec_Log_M(1, NEd, NRd, kMy, MyEd, MyRd, kMz, MzEd, MzRd, Utn, sFormel, "LOAD")
        Assert.Equal("6.2z", sFormel)
        Assert.True(Utn > 1)
    End Sub

    ''' <summary>Euler cases 0, 1, 2 of a 3 m column: Lcr 3.0, 2.4 and 6.3 m.</summary>
    <Fact>
    Public Sub EulerfallGerKnacklangden()
        Dim h As clsEc502 = NyHall()
        For Each t In {Tuple.Create(1, 2.4!), Tuple.Create(2, 6.3!), Tuple.Create(0, 3.0!)}
            h.Pelare.Euler.Index = t.Item1
            h.CheckModifierad()
            Assert.Equal(t.Item2, h.Section.Lky.num, 4)
            Assert.Equal(t.Item2, h.Section.Lkz.num, 4)
        Next
    End Sub

    ''' <summary>
    ''' Hall type D has inner columns at twice the spacings (roof 2.4 x 2.4 m each); type B a
    ''' mono-pitch roof, the high long side 7.2 tan 11° longer. A new geometry regenerates the
    ''' columns and drops the choice.
    ''' </summary>
    <Fact>
    Public Sub HalltyperBOchD()
        Dim h As clsEc502 = NyHall()
        h.PelarId = 0
        h.Pelare.Halltyp.Value = "D"
        h.CheckModifierad()
        Assert.Equal(-1, h.PelarId)
        Assert.Equal(8, h.Pelare.Lista.Where(Function(c) c.id.StartsWith("I")).Count)
        Assert.Equal(CSng(3 + 2.4 * tan11), Pelare("I1").Length, 4)
        h.Pelare.Inner_Tak(Pelare("I1"))
        Assert.Equal({2.4!, 2.4!}, {h.Pelare.Load.Tak_bx.num, h.Pelare.Load.Tak_by.num})
        h.Pelare.Halltyp.Value = "B"
        h.CheckModifierad()
        Assert.Equal(32, h.Pelare.Lista.Count)
        Assert.Equal(CSng(3 + 7.2 * tan11), Pelare("L12").Length, 4)
        h.Pelare.Halltyp.Value = "C"
        Assert.Equal("B", h.Pelare.Halltyp.Value)
    End Sub

    ''' <summary>Hall type D, an inner column chosen first: Rapport vindlaster gives it the form factors 0.3 and -0.3 over its 1.2 m.</summary>
    <Fact>
    Public Sub HalltypDInnerpelareFarVindensFormfaktorer()
        Dim h As clsEc502 = NyHall()
        h.Pelare.Halltyp.Value = "D"
        h.CheckModifierad()
        Using f As New frmMain
            f.ValjPelare(Index("I1"))
        End Using
        Dim r As List(Of String) = Rapport(clsEc502.enumRapportTyp.eRapport_Vindlaster)
        Assert.Contains(r, Function(s) s.StartsWith("Formfaktor tryck") And s.EndsWith((0.3).ToString("0.00")))
        Assert.Contains(r, Function(s) s.StartsWith("Formfaktor sug") And s.EndsWith((-0.3).ToString("0.00")))
        Assert.Contains(r, Function(s) s.StartsWith("Vindlast tryck per m pelare") And s.EndsWith((0.36).ToString("0.00") & " · qp kN/m"))
    End Sub

    ''' <summary>A hall with floor loads: the chosen column carries a floor 1.2 x 3.6 m and no roof.</summary>
    <Fact>
    Public Sub BjalklagsPelare()
        Dim h As clsEc502 = NyHall()
        h.Pelare.Load.Bjalklagslaster.Value = True
        Using f As New frmMain
            f.ValjPelare(Index("L3"))
        End Using
        Assert.False(h.Pelare.Load.Taklaster.Value)
        Assert.Equal({0!, 1.2!, 3.6!}, {h.Pelare.Load.Tak_bx.num, h.Pelare.Load.Bjl_bx.num, h.Pelare.Load.Bjl_by.num})
    End Sub

    ''' <summary>Spara, then Öppna in a new program: section and hall come back, the columns follow.</summary>
    <Fact>
    Public Sub SparaOchOppna()
        Dim path As String = IO.Path.GetTempFileName()
        Dim h As clsEc502 = NyHall()
        h.Pelare.Halltyp.Value = "D"
        h.Pelare.Delning_x.num = 1.5
        h.Pelare.Taklutning.Lista.Index = 20
        h.Pelare.Euler.Index = 1
        h.Pelare.Load.Stagn_Tak_by.num = 9
        h.Section.Height.num = 0.27
        h.CheckModifierad()
        Dim n As Integer = h.Pelare.Lista.Count
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())

        h = NyHall()
        cyraDex.GetInputDataStd(path)
        h.CheckModifierad()
        IO.File.Delete(path)
        Assert.Equal("D", h.Pelare.Halltyp.Value)
        Assert.Equal({1.5!, 9.0!, 20.0!}, {h.Pelare.Delning_x.num, h.Pelare.Load.Stagn_Tak_by.num, h.Pelare.Taklutning.Lista.num})
        Assert.Equal(n, h.Pelare.Lista.Count)
        Assert.Equal(0.27!, h.Section.Height.num)
        Assert.Equal(2.4!, h.Section.Lky.num, 4)
    End Sub

    ''' <summary>
    ''' Rapport: the loads on the chosen column (roof 1.2 x 3.6 = 4.32 m²), the EC5 check and the
    ''' load combinations with their utilisation; Rapport vindlaster: the wind and all columns.
    ''' </summary>
    <Fact>
    Public Sub Rapporter()
        Dim h As clsEc502 = NyHall({-20, 2, 0, 3})
        Using f As New frmMain
            f.ValjPelare(Index("L3"))
        End Using
        Dim r As List(Of String) = Rapport(clsEc502.enumRapportTyp.eRapport_Standard)
        Assert.Contains(r, Function(s) s.StartsWith("Laster på pelare L3"))
        Assert.Contains(r, Function(s) s.StartsWith("Takyta på pelaren") And s.EndsWith((4.32).ToString("0.00") & " m²"))
        Assert.Contains(r, Function(s) s.StartsWith("Analys av pelar- och balkelement"))
        Dim i As Integer = r.FindIndex(Function(s) s.StartsWith("Lastkombinationer"))
        Assert.StartsWith(String.Format("   1{0,8:0.0}{1,8:0.0}{2,8:0.0}{3,8:0.0}", -20, 2, 0, 3), r(i + 4))
        Dim NEd, NRd, kMy, MyEd, MyRd, kMz, MzEd, MzRd, Utn As Single, sFormel As String = ""
        h.Section.Log.Ec_Log_M(1, NEd, NRd, kMy, MyEd, MyRd, kMz, MzEd, MzRd, Utn, sFormel, "LOAD")
        Assert.Contains(Utn.ToString("0.00"), r(i + 4))

        r = Rapport(clsEc502.enumRapportTyp.eRapport_Vindlaster)
        Assert.Contains(r, Function(s) s.StartsWith("Vindbredd") And s.EndsWith((1.2).ToString("0.00") & " m"))
        Assert.Contains(r, Function(s) s.StartsWith("Avstånd till lovartsidan") And s.EndsWith((2.4).ToString("0.00") & " m"))
        i = r.FindIndex(Function(s) s.StartsWith("Pelare och vindstagning"))
        Assert.StartsWith("L1", r(i + 4))
        Assert.EndsWith("J", r(i + 4))
        Assert.DoesNotContain(r, Function(s) s.StartsWith("Analys av pelar-"))
    End Sub

    ''' <summary>dlgEc5Dim shows the buckling lengths of the column (Konsol: 2.1 x 3 m).</summary>
    <Fact>
    Public Sub DimensioneraVisarKnacklangd()
        Dim h As clsEc502 = NyHall({-20, 0, 0, 0})
        h.Pelare.Euler.Index = 2
        h.CheckModifierad()
        Dim dlg As New dlgEc5Dim
        dlg.Tra = h.Section
        Dim sLky As String = "", bVisad As Boolean
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               sLky = dlg.edtLky.Text
                               bVisad = dlg.frameKnacklangd.Visible
                               dlg.OKButton.PerformClick()
                           End Sub
        AddHandler dlg.Shown, Sub() t.Start()
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        t.Dispose()
        Assert.True(bVisad)
        Assert.Equal((6.3).ToString("###0.0"), sLky)
    End Sub
End Class
