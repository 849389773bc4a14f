Imports Xunit
Imports synolor
Imports System.Windows.Forms

' Every test replaces the module variable cyraDex, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class SnittTests

    ''' <summary>A new program as Sub main starts it, with the section forces {NEd, MyEd, MzEd, VEd}.</summary>
    Friend Shared Function NyttSnitt(ParamArray krafter()() As Single) As clsEc501
        clsfrm.bWindowsform = False
        cyraDex = New clscaeApp
        For Each k As Single() In krafter
            cyraDex.Construction.SectionForce.items.Add(New clsSectionForce(k(0), k(1), k(2), k(3)))
        Next
        cyraDex.Construction.Initialize()
        Return cyraDex.Construction
    End Function

    ''' <summary>The log row nr ("LOAD") or the governing row (nr 0, "GMAX"): NRd, MyRd, utilisation, equation.</summary>
    Friend Shared Function LogM(ByVal nr As Integer) As Tuple(Of Single, Single, Single, String)
        Dim NEd, NRd, kMy, MyEd, MyRd, kMz, MzEd, MzRd, Utn As Single, sFormel As String = ""
        cyraDex.Construction.Section.Log.Ec_Log_M(nr, NEd, NRd, kMy, MyEd, MyRd, kMz, MzEd, MzRd, Utn, sFormel, If(nr = 0, "GMAX", "LOAD"))
        Return Tuple.Create(NRd, MyRd, Utn, sFormel)
    End Function

    Friend Shared Function Rapport() As List(Of String)
        cyraDex.Doc.Dispose()
        cyraDex.Construction.Typ = enumRapportTyp.eRapport_Standard
        cyraDex.Construction.Report()
        Dim lista As New List(Of String)
        For i As Integer = 1 To cyraDex.Doc.AntalSidor
            lista.AddRange(cyraDex.Doc.Sida(i).Select(Function(r) r.Text))
        Next
        Return lista
    End Function

    ''' <summary>Shows dlg modally as frmMain does and runs act once it is up.</summary>
    Private Shared Sub Visa(ByVal dlg As Form, ByVal act As Action)
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               act()
                           End Sub
        Dim visad As EventHandler = Sub() t.Start()
        AddHandler dlg.Shown, visad
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        RemoveHandler dlg.Shown, visad
        t.Dispose()
    End Sub

    ''' <summary>Start: no section forces, 45x220 C24, Lcr,y 3 m, Lcr,z 1 m, nothing logged.</summary>
    <Fact>
    Public Sub StartMedTomLista()
        Dim c As clsEc501 = NyttSnitt()
        Assert.Equal(0, c.AntalSnitt)
        Assert.Equal({220.0!, 45.0!}, {c.Section.Height.nummm, c.Section.Bredd.nummm})
        Assert.Equal("C24 (K24)", c.Section.Material.text)
        Assert.Equal({3.0!, 1.0!}, {c.Section.Lky.num, c.Section.Lkz.num})
        Assert.Equal(0!, LogM(0).Item3)
    End Sub

    ''' <summary>
    ''' Bending about y, class 2: kmod 0.8, MyRd = 0.8·24/1.3·45·220²/6 = 5.36 kNm (6.11);
    ''' shear VRd = kcr 0.67 · 0.8·4.0/1.3 · 45·220/1.5 = 10.88 kN (6.13(a)).
    ''' </summary>
    <Fact>
    Public Sub BojningOchTvarkraft()
        NyttSnitt({0, 3, 0, 6})
        Dim m = LogM(0)
        Assert.Equal(5.361!, m.Item2, 3)
        Assert.Equal(3 / 5.3612!, m.Item3, 3)
        Assert.Equal("6.11", m.Item4)
        Dim VEd, VRd, Utn As Single, sFormel As String = ""
        cyraDex.Construction.Section.Log.Ec_Log_V(0, VEd, VRd, Utn, sFormel, "GMAX")
        Assert.Equal({6.0!, 10.885!, 0.551!}, {VEd, CSng(Math.Round(VRd, 3)), CSng(Math.Round(Utn, 3))})
        Assert.Equal("6.13(a)", sFormel)
    End Sub

    ''' <summary>
    ''' Tension: NRd = 0.8·14.5/1.3·A = 88.3 kN, 6.17 = 20/88.3 + 3/5.36 = 0.786. Compression with
    ''' buckling about z (λrel,z 1.31, kc,z 0.479): 6.24 = 30/61.2 + 0.7·2/5.36 = 0.751.
    ''' </summary>
    <Fact>
    Public Sub DragOchTryckMedKnackning()
        NyttSnitt({20, 3, 0, 0}, {-30, 2, 0, 2})
        Dim drag = LogM(1), tryck = LogM(2)
        Assert.Equal(88.34!, drag.Item1, 2)
        Assert.Equal(0.786!, drag.Item3, 3)
        Assert.Equal("6.17", drag.Item4)
        Assert.Equal(61.23!, tryck.Item1, 2)
        Assert.Equal(0.751!, tryck.Item3, 3)
        Assert.Equal("6.24", tryck.Item4)
        Assert.Equal(drag.Item3, LogM(0).Item3)
    End Sub

    ''' <summary>
    ''' Braced: positive MyEd takes the top distance (0.5 m, no lateral buckling), negative the
    ''' bottom one (4 m: It = h b³/3 (1 - 0.63 b/h), λrel,m 1.44, kcrit 1/λ² = 0.484, 6.35 =
    ''' (0.746/0.484)² = 2.38).
    ''' </summary>
    <Fact>
    Public Sub StagningEfterMomentetsTecken()
        Dim c As clsEc501 = NyttSnitt({0, 4, 0, 0}, {0, -4, 0, 0})
        c.Section.StagadVeka.Value = True
        c.Section.Lvok.num = 0.5
        c.Section.Lvuk.num = 4
        c.CheckModifierad(False)
        Assert.Equal(0.746!, LogM(1).Item3, 3)
        Assert.Equal("6.11", LogM(1).Item4)
        Assert.Equal(2.379!, LogM(2).Item3, 3)
        Assert.Equal("6.35", LogM(2).Item4)
    End Sub

    ''' <summary>Spara, then Öppna in a new program: forces and section come back, same result.</summary>
    <Fact>
    Public Sub SparaOchOppna()
        Dim path As String = IO.Path.GetTempFileName()
        Dim c As clsEc501 = NyttSnitt({-30, 2, 0.5, 2}, {10, -1, 0, 4})
        c.Section.CurrentBalkDimension = c.Section.BalkDimensioner.FindIndex(Function(d) d.text = "Limträ 90x360 GL30c")
        c.Section.SetBalkDimension()
        c.Section.Klimatklass.Index = 0
        c.Section.Lvok.num = 1.2
        c.Section.Lvuk.num = 2.4
        c.Section.Lky.num = 4.5
        c.Section.Lkz.num = 2
        c.CheckModifierad()
        Dim fore = LogM(0)
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())

        cyraDex = New clscaeApp
        cyraDex.GetInputDataStd(path)
        c = cyraDex.Construction
        c.CheckModifierad()
        IO.File.Delete(path)
        Assert.Equal(2, c.AntalSnitt)
        Assert.Equal({10.0!, -1.0!, 0!, 4.0!}, {c.SectionForce.items(1).NEd.num, c.SectionForce.items(1).MyEd.num, c.SectionForce.items(1).MzEd.num, c.SectionForce.items(1).VEd.num})
        Assert.Equal("GL30c", c.Section.Material.text)
        Assert.Equal({360.0!, 90.0!}, {c.Section.Height.nummm, c.Section.Bredd.nummm})
        Assert.Equal(0, c.Section.Klimatklass.Index)
        Assert.Equal({1.2!, 2.4!, 4.5!, 2.0!}, {c.Section.Lvok.num, c.Section.Lvuk.num, c.Section.Lky.num, c.Section.Lkz.num})
        Assert.Equal(fore, LogM(0))
    End Sub

    ''' <summary>
    ''' The guide: dlgTra, dlgSnittkrafter (one row typed in), dlgEc5Dim; ">" there steps 220 to
    ''' 245 mm and recalculates (6.11: 3/6.65 = 0.45).
    ''' </summary>
    <Fact>
    Public Sub GuidenTillDimensionera()
        Dim c As clsEc501 = NyttSnitt()
        Dim sUtn As String = "", sUtn245 As String = ""
        Dim d1 As New dlgTra, d2 As New dlgSnittkrafter, d3 As New dlgEc5Dim
        cyraDex.frm.BeginGuide()
        Try
            d1.tra = c.Section
            Visa(d1, Sub() d1.OKButton.PerformClick())
            Assert.Equal(enumDialogStatus.eNext, d1.Status)
            Assert.False(d1.frameSvikt.Visible)

            Visa(d2, Sub()
                         d2.GridEdit.Rows(0).Cells(1).Value = "3"
                         d2.GridEdit.Rows(0).Cells(3).Value = "6"
                         d2.OKButton.PerformClick()
                     End Sub)
            Assert.Equal(enumDialogStatus.eNext, d2.Status)
            c.CheckModifierad()

            d3.Tra = c.Section
            Visa(d3, Sub()
                         sUtn = d3.gridResultat(3, 4).Value
                         d3.btnOkaHojd.PerformClick()
                         sUtn245 = d3.gridResultat(3, 4).Value
                         d3.btnBacka.PerformClick()
                     End Sub)
            Assert.Equal(enumDialogStatus.ePrevious, d3.Status)
        Finally
            cyraDex.frm.EndGuide()
        End Try
        Assert.Equal(1, c.AntalSnitt)
        Assert.Equal({0!, 3.0!, 0!, 6.0!}, {c.SectionForce.items(0).NEd.num, c.SectionForce.items(0).MyEd.num, c.SectionForce.items(0).MzEd.num, c.SectionForce.items(0).VEd.num})
        Assert.Equal((0.56).ToString("0.00"), sUtn)
        Assert.Equal(245.0!, c.Section.Height.nummm)
        Assert.Equal((0.45).ToString("0.00"), sUtn245)
    End Sub

    ''' <summary>"&gt;&gt;": choosing a standard size sets height, width and grade.</summary>
    <Fact>
    Public Sub BalkdimensionerValjerStorlek()
        Dim c As clsEc501 = NyttSnitt()
        Dim i As Integer = c.Section.BalkDimensioner.FindIndex(Function(d) d.text = "Kerto 51x300")
        Dim dlg As New dlgBalkDimensioner
        Visa(dlg, Sub()
                      dlg.listBalkDimensioner.SelectedIndex = i
                      dlg.OKButton.PerformClick()
                  End Sub)
        Assert.Equal({300.0!, 51.0!}, {c.Section.Height.nummm, c.Section.Bredd.nummm})
        Assert.Equal("Kerto S", c.Section.Material.text)
    End Sub

    ''' <summary>Rapport: the parameters, one interaction row per section force, shear rows where VEd is not 0.</summary>
    <Fact>
    Public Sub RapportEnRadPerSnittkraft()
        NyttSnitt({20, 3, 0, 0}, {0, 3, 0, 6})
        Dim r As List(Of String) = Rapport()
        Assert.StartsWith("Analys av pelar- och balkelement enligt SS EN 1995-1-1:2005", r.First(Function(s) s <> ""))
        Assert.Contains(r, Function(s) s.StartsWith("Kvalitet") And s.EndsWith("C24 (K24)"))
        Assert.Contains(r, Function(s) s.StartsWith("kmod") And s.EndsWith((0.8).ToString("0.00")))
        Dim iInt As Integer = r.FindIndex(Function(s) s.StartsWith("Interaktion"))
        Dim iTv As Integer = r.FindIndex(Function(s) s.StartsWith("Tvärkraft"))
        Dim rader = r.Skip(iInt).Take(iTv - iInt).Where(Function(s) s.EndsWith("6.17") Or s.EndsWith("6.11")).ToList()
        Assert.Equal(2, rader.Count)
        Assert.StartsWith("  1   88,3", rader(0))
        Assert.EndsWith((0.79).ToString("0.00") & "  6.17", rader(0))
        Dim tv = r.Skip(iTv).Where(Function(s) s.EndsWith("6.13(a)")).ToList()
        Assert.Single(tv)
        Assert.StartsWith("   2", tv(0))
    End Sub
End Class
