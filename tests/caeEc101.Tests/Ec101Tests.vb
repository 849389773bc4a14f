Imports Xunit
Imports synolor
Imports System.Windows.Forms

' The program keeps cyraDex, the annex and the project-unique loads in shared state, so the tests
' run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Ec101Tests

    ''' <summary>A new program as Sub main makes it, with no storeys.</summary>
    Private Shared Function Ny() As clsLastnedrakning
        clsfrm.bWindowsform = False
        cyraDex = New clscaeApp
        Return cyraDex.Construction.Lastnedrakning
    End Function

    ''' <summary>Adds a storey with one dead-load row and, when sLast is given, one imposed-load row.</summary>
    Private Shared Sub Vaning(l As clsLastnedrakning, namn As String, InfYta As String, Qinp As String,
                              Optional sLast As String = Nothing, Optional NyttigYta As String = "", Optional BelYta As String = "")
        l.Add()
        l.LastVaning.text = namn
        l.LastVaning.EgentyngdRad_Current = 0
        l.LastVaning.EgentyngdRad.InfYta = InfYta
        l.LastVaning.EgentyngdRad.Qinp = Qinp
        If sLast Is Nothing Then Exit Sub
        l.LastVaning.NyttigLastRad_Current = 0
        With l.LastVaning.NyttigLastRad
            .text = sLast
            .InfYta = NyttigYta
            .BelYta = BelYta
        End With
    End Sub

    ''' <summary>Pz of storey i in 6.10a, 6.10b and SLS characteristic, frequent, quasi-permanent.</summary>
    Private Shared Function Pz(l As clsLastnedrakning, i As Int16) As Single()
        l.CurrentVaning = i
        Return {l.Pz_ULS_STR_610a, l.Pz_ULS_STR_610b, l.Pz_SLS_Karakteristisk, l.Pz_SLS_Frekvent, l.Pz_SLS_Kvasipermanent}.Select(Function(v) CSng(Math.Round(v, 3))).ToArray()
    End Function

    ''' <summary>A finished cell edit, as the user's typing ends it.</summary>
    Private Shared Sub CellEndEdit(grid As DataGridView)
        GetType(DataGridView).GetMethod("OnCellEndEdit", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(0, 0)})
    End Sub

    ''' <summary>Ny in the load dialog: a new storey with its first dead-weight row typed in.</summary>
    Private Shared Sub NyVaning(dlg As dlgLaster, namn As String, text As String, InfYta As String, Qinp As String)
        dlg.edtVaning.Text = namn
        dlg.btnNy.PerformClick()
        With dlg.gridEgenvikt
            .CurrentRow = 0
            .CurrentCol = 0 : .Txt = text
            .CurrentCol = 1 : .Txt = InfYta
            .CurrentCol = 2 : .Txt = Qinp
        End With
    End Sub

    ''' <summary>Shows dlg modally and runs jobb once it is up.</summary>
    Private Shared Sub Visa(dlg As Form, jobb As Action)
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   jobb()
                               End Sub
        AddHandler dlg.Shown, Sub() timer.Start()
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        timer.Dispose()
    End Sub

    <Fact>
    Public Sub VaningBarSigSjalvOchAllaVaningarOvanfor()
        Dim l As clsLastnedrakning = Ny()
        Vaning(l, "Plan 1", "1", "10")
        Vaning(l, "Plan 2", "2", "10")
        Vaning(l, "Tak", "3*10", "1")
        cyraDex.Construction.Modifierad()
        Assert.Equal({81.0!, 72, 60, 60, 60}, Pz(l, 0))
        Assert.Equal({67.5!, 60, 50, 50, 50}, Pz(l, 1))
        Assert.Equal({40.5!, 36, 30, 30, 30}, Pz(l, 2))
        ' The expressions are calculated, with "." read as a decimal comma.
        l.LastVaning.EgentyngdRad.InfYta = "5*6"
        l.LastVaning.EgentyngdRad.Qinp = "0.25*24"
        l.Calc()
        Assert.Equal(180, l.Gk)
    End Sub

    <Fact>
    Public Sub SakerhetsklassOchNationellBilagaGerLastkombination610a()
        Dim l As clsLastnedrakning = Ny()
        ' B: qk 2,5 kN/m², psi0 0,7; no loaded area, so no alpha_a.
        Vaning(l, "Plan 1", "10", "10", "B Kontorslokaler", "20")
        cyraDex.Construction.Modifierad()
        Assert.Equal({100.0!, 50, 35}, {l.Gk, l.Qk, l.Qk_psi0})
        ' BFS 2024:6 takes 6.10a as 1,35 Gk alone, EKS 10 adds 1,5 psi0 Qk.
        Assert.Equal(135, l.Pz_ULS_STR_610a, 3)
        clsEcNad.Nad = enumEcNad.eSweden_EKS10
        cyraDex.Construction.Modifierad()
        Assert.Equal(187.5, l.Pz_ULS_STR_610a, 3)
        l.SafetyClass.Lista.Index = 0
        cyraDex.Construction.Modifierad()
        Assert.Equal(0.83 * 187.5, l.Pz_ULS_STR_610a, 2)
        ' 6.10b with the imposed load leading: 0,83 (1,2 Gk + 1,5 Qk).
        Assert.Equal(0.83 * (120 + 75), l.Pz_ULS_STR_610b, 2)
    End Sub

    <Fact>
    Public Sub AlfaAMinskarLastenPaStorBelastadYta()
        Dim l As clsLastnedrakning = Ny()
        Vaning(l, "B", "0", "0", "B Kontorslokaler", "20", "50")
        Vaning(l, "C", "0", "0", "C1 Utrymmen med bord", "20", "200")
        cyraDex.Construction.Modifierad()
        l.CurrentVaning = 0
        ' 5/7·0,7 + 10/50 = 0,7: Qk0 = 2,5·20 = 50 becomes 35.
        Assert.Equal(0.7, l.alhpa_a, 4)
        Assert.Equal(35, l.Qk, 3)
        ' C and D do not go below 0,6 (the formula gives 0,55).
        l.CurrentVaning = 1
        Assert.Equal(0.6, l.alhpa_a, 4)
        l.omAlpha_a.Value = False
        l.Calc()
        Assert.Equal(1, l.alhpa_a)
    End Sub

    <Fact>
    Public Sub AlfaNMinskarLastenMedAntalVaningarAvSammaKategori()
        Dim l As clsLastnedrakning = Ny()
        For i As Integer = 1 To 5
            Vaning(l, "Plan " & i, "0", "0", "A Bjälklag", "10")
        Next
        cyraDex.Construction.Modifierad()
        ' (2 + 3·0,7)/5 = 0,82 below five storeys, the top storey alone gets 1.
        l.CurrentVaning = 0
        Assert.Equal(0.82, l.alhpa_n, 4)
        Assert.Equal(0.82 * 100, l.Pz_SLS_Karakteristisk, 3)
        l.CurrentVaning = 4
        Assert.Equal(1, l.alhpa_n)
        l.omAlpha_n.Value = False
        l.Calc()
        l.CurrentVaning = 0
        Assert.Equal(1, l.alhpa_n)
        Assert.Equal(100, l.Pz_SLS_Karakteristisk, 3)
    End Sub

    <Fact>
    Public Sub SnolastLederKombinationenMedSinaPsiFaktorer()
        Dim l As clsLastnedrakning = Ny()
        ' Snow zone 2,0: s = 0,8·2,0 = 1,6 kN/m², psi 0,7/0,4/0,2.
        Vaning(l, "Tak", "0", "0", "Snözon 2,0", "10")
        cyraDex.Construction.Modifierad()
        Assert.Equal({16.0!, 11.2!, 6.4!, 3.2!}, {l.Qk, l.Qk_psi0, l.Qk_psi1, l.Qk_psi2}.Select(Function(v) CSng(Math.Round(v, 3))))
        ' 6.10b and the characteristic and frequent SLS take the snow as leading action.
        Assert.Equal({0.0!, 24, 16, 6.4!, 3.2!}, Pz(l, 0))
    End Sub

    <Fact>
    Public Sub LasterDialogNyKopieraTaBortOchStang()
        Dim l As clsLastnedrakning = Ny()
        Dim dlg As New dlgLaster
        Visa(dlg, Sub()
                      NyVaning(dlg, "Plan 1", "Bjälklag", "5*6", "0.25*24")
                      With dlg.gridNyttiglast
                          .CurrentRow = 0
                          .CurrentCol = 0 : .Num = 1
                          .CurrentCol = 1 : .Txt = "B Kontorslokaler"
                          .CurrentCol = 2 : .Txt = "20"
                          .CurrentCol = 3 : .Txt = "50"
                      End With
                      CellEndEdit(dlg.gridNyttiglast)
                      dlg.btnKopiera.PerformClick()
                      Assert.Equal({"Plan 1", "KopieraPlan 1"}, dlg.listVaningar.Items.Cast(Of String)())
                      dlg.edtVaning.Text = "Plan 3"
                      dlg.btnNy.PerformClick()
                      ' Ta bort deletes the current storey; the later ones move up.
                      dlg.listVaningar.SelectedIndex = 1
                      dlg.edtBorttag.PerformClick()
                      Assert.Equal({"Plan 1", "Plan 3"}, dlg.listVaningar.Items.Cast(Of String)())
                      dlg.chkAlpha_n.Checked = False
                      dlg.btnStang.PerformClick()
                  End Sub)
        cyraDex.Construction.Modifierad()
        Assert.Equal(2S, l.antal)
        Assert.False(l.omAlpha_n.Value)
        l.CurrentVaning = 0
        Assert.Equal({180.0!, 35}, {l.Gk, l.Qk})
        l.CurrentVaning = 1
        Assert.Equal("Plan 3", l.LastVaning.text)
        ' The copy of Plan 1 went with Ta bort; Plan 1 carries itself only.
        Assert.Equal(0, l.Gk)
        Assert.Equal(243, Pz(l, 0)(0))
    End Sub

    <Fact>
    Public Sub TaBortSistaVaningenLamnarKvarvarandeVaningsRaderOrorda()
        Dim l As clsLastnedrakning = Ny()
        Dim dlg As New dlgLaster
        Visa(dlg, Sub()
                      NyVaning(dlg, "Plan 1", "Bjälklag", "5*6", "0.25*24")
                      CellEndEdit(dlg.gridEgenvikt)
                      NyVaning(dlg, "Tak", "Tak", "2", "10")
                      CellEndEdit(dlg.gridEgenvikt)
                      ' Ta bort on the last storey: its rows must not be written into Plan 1.
                      dlg.edtBorttag.PerformClick()
                      Assert.Equal({"Plan 1"}, dlg.listVaningar.Items.Cast(Of String)())
                      dlg.btnStang.PerformClick()
                  End Sub)
        cyraDex.Construction.Modifierad()
        Assert.Equal(1S, l.antal)
        l.CurrentVaning = 0
        Assert.Equal({"Plan 1", "5*6", "0.25*24"}, {l.LastVaning.text, l.LastVaning.EgentyngdRad.InfYta, l.LastVaning.EgentyngdRad.Qinp})
        Assert.Equal(180, l.Gk)
    End Sub

    <Fact>
    Public Sub ListanVisarVarjeNyttigLastMedQOchPsi()
        Ny()
        Dim dlg As New lstNyttigaLaster
        Dim rader As New List(Of String())
        Visa(dlg, Sub()
                      For Each item As ListViewItem In dlg.listLaster.Items
                          rader.Add(item.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray())
                      Next
                      dlg.btnStang.PerformClick()
                  End Sub)
        Assert.Equal(34, rader.Count)
        Assert.Equal({"Snözon 2,0", "1,60", "0,70", "0,40", "0,20"}, rader(2))
        Assert.Equal({"A Bjälklag", "2,00", "0,70", "0,50", "0,30"}, rader(9))
        Assert.Equal({"E Lagerutrymmen", "5,00", "1,00", "0,90", "0,80"}, rader(26))
        Assert.Equal("Projektunik last c", rader(33)(0))
    End Sub

    <Fact>
    Public Sub ProjektunikLastSparasILastradOchIndatafil()
        Dim l As clsLastnedrakning = Ny()
        Vaning(l, "Plan 1", "10", "10", "A Bjälklag", "10")
        Vaning(l, "Plan 2", "2*3", "0.5", "B Kontorslokaler", "20", "50")
        l.SafetyClass.Lista.Index = 1
        l.omAlpha_a.Value = False
        clsEcNad.Nad = enumEcNad.eSweden_EKS10
        ' dlgProjektuniklast on OK: the fields go to load b (position 32) of the current row.
        Dim dlg As New dlgProjektuniklast
        Visa(dlg, Sub()
                      dlg.listNyttiglast.SelectedIndex = 1
                      ' What the fields' Validating handlers store.
                      l.LastVaning.NyttigLastRad.q_inp.num = 4
                      l.LastVaning.NyttigLastRad.psi0_inp.num = 0.8
                      l.LastVaning.NyttigLastRad.Kategori_inp.Index = 4
                      dlg.OKButton.PerformClick()
                  End Sub)
        l.LastVaning.NyttigLastRad.GetInput(1)
        Assert.Equal({4.0!, 0.8!}, {l.LastVaning.NyttigLastRad.q_inp.num, l.LastVaning.NyttigLastRad.psi0_inp.num})
        Assert.Equal(4, l.LastVaning.NyttigLastRad.Kategori_inp.Index)
        cyraDex.Construction.Modifierad()
        l.CurrentVaning = 1
        Dim vantat As Single() = {l.Gk, l.Qk, l.Qk_psi0, l.Pz_ULS_STR_610a}
        Assert.Equal({3.0!, 80, 64}, vantat.Take(3))

        Dim path As String = IO.Path.GetTempFileName()
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())
        l = Ny()
        ' Empties the shared project-unique loads, so that they come from the file.
        l.FloorLoad.GetIndataParam()
        cyraDex.GetInputDataStd(path)
        IO.File.Delete(path)
        Assert.Equal(2S, l.antal)
        Assert.Equal({1, 0}, {l.SafetyClass.Lista.Index, CInt(l.omAlpha_a.Value)})
        Assert.Equal(enumEcNad.eSweden_EKS10, clsEcNad.Nad)
        l.CurrentVaning = 1
        Assert.Equal({"Plan 2", "2*3", "0.5", "Projektunik last b", "20", "50"},
                     {l.LastVaning.text, l.LastVaning.EgentyngdRad.InfYta, l.LastVaning.EgentyngdRad.Qinp,
                      l.LastVaning.NyttigLastRad.text, l.LastVaning.NyttigLastRad.InfYta, l.LastVaning.NyttigLastRad.BelYta})
        Assert.Equal(vantat, {l.Gk, l.Qk, l.Qk_psi0, l.Pz_ULS_STR_610a})
    End Sub

    <Fact>
    Public Sub RapportenVisarIndataOchLasterPerVaning()
        Dim l As clsLastnedrakning = Ny()
        Vaning(l, "Plan 1", "1", "10")
        Vaning(l, "Tak", "2", "10", "Snözon 2,0", "10")
        cyraDex.Construction.Modifierad()
        l.Report.RapportTyp = enumRapportTyp.eRPT_Indata_Resultat
        Dim p As New synolorPrintPreviewDialog
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   p.Close()
                               End Sub
        AddHandler p.Shown, Sub() timer.Start()
        p.PreViewReport(Nothing, 10)
        timer.Dispose()
        Dim rader As List(Of String) = cyraDex.Doc.Sida(1).Select(Function(r) r.Text).ToList()
        Assert.Contains("Våning 2: Tak@", rader)
        Assert.Contains(rader, Function(r) r.StartsWith("  1  Snözon 2,0"))
        ' Tak: Gk 20, Qk 16. Plan 1 carries Tak: 6.10a 1,35·30 = 40,5, 6.10b with the snow leading
        ' 1,2·30 + 1,5·16 = 60, characteristic 30 + 16 = 46.
        Assert.Contains(rader, Function(r) r.StartsWith("Tak") AndAlso r.Contains("20,00    16,00    11,20     6,40     3,20"))
        Assert.Contains(rader, Function(r) r.StartsWith("Plan 1") AndAlso r.Contains("40,50       60,00       46,00"))
    End Sub

End Class
