Imports Xunit
Imports synolor
Imports System.Windows.Forms

' The model keeps piles and loads in shared lists and the framework its state in cyraDex, so the
' tests of this program run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Ec702Tests
    ''' <summary>As Sub main (the Ec701 example, calculated) with three load effects at the section level.</summary>
    Friend Shared Sub Start(Optional ByVal bLaster As Boolean = True)
        cyraDex = New clscaeApp
        cyraDex.Construction.Testdata()
        cyraDex.Construction.Calc(True)
        If Not bLaster Then Exit Sub
        With cyraDex.Construction.Lasteffekt.Snittkrafter
            .Antal = 3
            .Current = 0 : .LastText = "Egentyngd_a" : .EnvelopText = "Perm" : .PlusHojd = 17.2! : .Pz = 1940 : .Px = -75 : .Py = -98 : .My_ = 685
            .Current = 1 : .LastText = "Trafik_LM1_TS" : .EnvelopText = "Max" : .PlusHojd = 17.2! : .Pz = 500 : .Mx = 100
            .Current = 2 : .LastText = "Trafik_LM1_TS" : .EnvelopText = "Min" : .PlusHojd = 17.2! : .Pz = -100 : .Mx = -100
        End With
    End Sub

    Friend Shared Function Rapport(ByVal typ As enumReportType) As List(Of String)
        cyraDex.Doc.Dispose()
        cyraDex.Construction.ReportType = typ
        cyraDex.Construction.Report()
        Dim rader As New List(Of String)
        For i As Integer = 1 To cyraDex.Doc.AntalSidor
            rader.AddRange(cyraDex.Doc.Sida(i).Select(Function(r) r.Text))
        Next
        Return rader
    End Function

    ''' <summary>Shows dlg as frmMain does and, once it is up, runs steg and presses knapp.</summary>
    Friend Shared Sub Visa(ByVal dlg As Form, ByVal knapp As Button, Optional ByVal steg As Action = Nothing)
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   If steg IsNot Nothing Then steg()
                                   knapp.PerformClick()
                               End Sub
        AddHandler dlg.Shown, Sub() timer.Start()
        cyraDex.frm.ShowDlgModal(Nothing, dlg)
        timer.Dispose()
    End Sub

    Private Shared Function Palkraft(ByVal iLast As Integer, ByVal iPale As Integer) As Integer
        Dim f As Single
        cyraDex.Construction.PalKraft(iLast, iPale, f)
        Return CInt(Math.Round(f))
    End Function

    <Fact>
    Public Sub StartExempletRitasOchEnHogerklickadPaleAndrasIDlgPale()
        Start(False)
        Dim d As New List(Of clsDrawObject)
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePaintMain
        cyraDex.Construction.Graphics.Create(800, 600, 0, 0, d, False)
        Assert.Equal(10, d.Where(Function(o) o.bGeometri).Count)
        Dim Pale As clsDrawObject = d.First(Function(o) o.bGeometri And o.Id = 0)
        Assert.True(Pale.Klickad(0, 0))
        ' frmMain: the clicked pile in dlgPale, then the piles are stored and recalculated.
        Dim dlg As New dlgPale
        dlg.pal = clsPalFile.List(Pale.Id)
        Visa(dlg, dlg.OKButton, Sub()
                                    dlg.edtx.Text = "2"
                                    dlg.ValidateChildren()
                                End Sub)
        Assert.Equal(2.0!, clsPalFile.List(0).xcrd.num)
        cyraDex.Construction.IndataModifierad = enumPalGruppData.ePalar
        Assert.True(cyraDex.Construction.Modifierad(True))
        Assert.NotEqual(-24, Palkraft(1, 1))
    End Sub

    <Fact>
    Public Sub GuidenGarFranSystemdataTillKombineradePalkrafter()
        Start()
        cyraDex.frm.BeginGuide()
        Try
            Dim d1 As New dlgSystemdata : Visa(d1, d1.OKButton)
            Dim d2 As New dlgPalData : Visa(d2, d2.OKButton)
            Dim d3 As New dlgPalar : Visa(d3, d3.OKButton)
            Dim d4 As New dlgLasteffekt : Visa(d4, d4.OKButton)
            Assert.Equal(3S, cyraDex.Construction.Lasteffekt.Snittkrafter.Antal)
            Dim d5 As New dlgCalc : Visa(d5, d5.OKButton)
            Assert.Equal("&Nästa >", d5.OKButton.Text)
            Assert.Equal(enumDialogStatus.eNext, d5.Status)
        Finally
            cyraDex.frm.EndGuide()
        End Try
        Assert.Equal(10, clsPalFile.List.Count)
        Assert.True(cyraDex.Construction.Calculated)
        ' The load effects first, then the eight unit cases (friction, second order, inclination).
        Assert.Equal(11, clsLasterFile.List.Count)
        Assert.Equal({-24, 10, 23}, {Palkraft(1, 1), Palkraft(2, 1), Palkraft(3, 1)})
        Assert.Equal(1000.0!, clsLasterFile.List(3).NEdx.num)
        ' frmMain.Modifierad after the step: the Max/Min list and graphic keep the combined forces (pile 9 as in the table).
        cyraDex.Construction.Modifierad(True)
        Assert.Equal({610, 333}, {CInt(cyraDex.Construction(8)), CInt(cyraDex.Construction.MinKraft(8))})
    End Sub

    ''' <summary>After Beräkna, Indata > Pålar adds two piles: as after Öppna, the combined results are stale (Resultat greyed) and the unit load cases' max and min come back until the next Beräkna.</summary>
    <Fact>
    Public Sub TvaNyaPalarEfterBeraknaGerEnhetslastfallensMaxMinTillNastaBerakna()
        Start()
        cyraDex.Construction.BeraknaPalKrafter()
        Dim dlg As New dlgPalar
        Visa(dlg, dlg.OKButton, Sub()
                                    For Each Rad In {10, 11} ' piles 11 and 12 at x 0, y -1 and 1
                                        dlg.GridEdit.CurrentRow = Rad
                                        dlg.GridEdit.CurrentCol = 0 : dlg.GridEdit.Txt = clsPalDataFile.GetDesc(0)
                                        dlg.GridEdit.CurrentCol = 3 : dlg.GridEdit.Num = 2 * Rad - 21.0!
                                    Next
                                End Sub)
        cyraDex.Construction.Modifierad(True) ' frmMain.Modifierad; EnableMenus follows Calculated
        Assert.False(cyraDex.Construction.Calculated)
        Using Lista As New dlgMaxMinPalkrafter
            Lista.SkrivTab()
            Dim Cell = Function(k As Integer, r As Integer) CStr(Lista.gridResultat.Item(k, r).Value)
            Assert.Equal({"1250", "-1250", "278", "-218"}, {Cell(0, 0), Cell(1, 1), Cell(0, 13), Cell(1, 13)})
        End Using
        ' Max/Min grafik: Calc, then the diagram draws all twelve piles in both views.
        cyraDex.Construction.Calc(True)
        Dim d As New List(Of clsDrawObject)
        cyraDex.Construction.Graphics.Diagram = enumGraphics.eDiagram
        cyraDex.Construction.Graphics.Create(800, 600, 0, 0, d, False)
        Assert.Equal(24, d.Where(Function(o) o.bGeometri).Count)
        ' A new Beräkna, then frmMain.Modifierad: pile 9's combined max and min (as in its table row).
        cyraDex.Construction.BeraknaPalKrafter()
        cyraDex.Construction.Modifierad(True)
        Assert.True(cyraDex.Construction.Calculated)
        Assert.Equal({506, 277}, {CInt(cyraDex.Construction(8)), CInt(cyraDex.Construction.MinKraft(8))})
    End Sub

    ''' <summary>After Beräkna, Indata > Laster (six vertical piles, G and Q rows) raises G and adds two rows: as after a pile change, the combined results are stale and the unit cases follow the new loads until the next Beräkna.</summary>
    <Fact>
    Public Sub EnLastandringEfterBeraknaGerDeNyaLasternasEnhetslastfallTillNastaBerakna()
        Assert.Equal({"LasteffektModifierad", "Modifierad"}, Anrop(GetType(frmMain), "mnuIndata_Laster_Click").SkipWhile(Function(n) n <> "ShowDlgModal").Skip(1))
        Assert.Contains("LasteffektModifierad", Anrop(GetType(frmMain), "Guiden"))
        Start(False)
        clsPalFile.List.Clear()
        For Each y In {-1.0!, 1.0!}
            For Each x In {-1.5!, 0!, 1.5!}
                cyraDex.Construction.Palfile.Add(New clsPale With {.xcrd = New clsFlyttal With {.num = x}, .ycrd = New clsFlyttal With {.num = y}})
            Next
        Next
        cyraDex.Construction.IndataModifierad = enumPalGruppData.ePalar
        With cyraDex.Construction.Lasteffekt.Snittkrafter
            .Antal = 2
            .Current = 0 : .LastText = "Egentyngd_a" : .EnvelopText = "Perm" : .PlusHojd = 17.2! : .My_ = 360 : .Pz = 2400
            .Current = 1 : .LastText = "Temperaturändring" : .EnvelopText = "Var" : .PlusHojd = 17.2! : .Mx = 150 : .Pz = 600
        End With
        cyraDex.Construction.BeraknaPalKrafter()
        Dim dlg As New dlgLasteffekt
        Visa(dlg, dlg.OKButton, Sub()
                                    dlg.GridEdit.CurrentRow = 0 : dlg.GridEdit.CurrentCol = 7 : dlg.GridEdit.Num = 3000
                                    For Each Rad In {2, 3} ' G rows Pz 200 and 300
                                        dlg.GridEdit.CurrentRow = Rad
                                        dlg.GridEdit.CurrentCol = 0 : dlg.GridEdit.Txt = "Egentyngd_a"
                                        dlg.GridEdit.CurrentCol = 1 : dlg.GridEdit.Txt = "Perm"
                                        dlg.GridEdit.CurrentCol = 2 : dlg.GridEdit.Num = 17.2!
                                        dlg.GridEdit.CurrentCol = 7 : dlg.GridEdit.Num = 100 * Rad
                                    Next
                                End Sub)
        cyraDex.Construction.LasteffektModifierad() : cyraDex.Construction.Modifierad(True) ' as frmMain
        Assert.False(cyraDex.Construction.Calculated)
        ' G: 3000/6 - 360x/(4*1,5²) at x -1,5, 0, 1,5; Q: 600/6 + 150y/(6*1²) at y -1, 1; Pz 300/6.
        Assert.Equal({560, 500, 440, 75, 125, 50}, {Palkraft(1, 1), Palkraft(1, 2), Palkraft(1, 3), Palkraft(2, 1), Palkraft(2, 4), Palkraft(4, 1)})
        Using Lista As New dlgMaxMinPalkrafter
            Lista.SkrivTab()
            Assert.Equal({"560", "-167"}, {CStr(Lista.gridResultat.Item(0, 2).Value), CStr(Lista.gridResultat.Item(1, 2).Value)})
        End Using
        ' A new Beräkna: pile 2 (x 0) Pz,max+ = 1,35 (500 + 33 + 50) + 0,9 · 75.
        cyraDex.Construction.BeraknaPalKrafter()
        Assert.True(cyraDex.Construction.Calculated)
        Assert.Contains("   2      855      855      583      583", Rapport(enumReportType.ePalkrafter_Kombinerade))
    End Sub

    <Fact>
    Public Sub KombineradePalkrafterOchDetaljenMedAndraOrdningen()
        Start()
        cyraDex.Construction.BeraknaPalKrafter()
        Assert.Contains("   9      559      610      333      362", Rapport(enumReportType.ePalkrafter_Kombinerade))
        ' Without an additional moment the second order adds nothing.
        Assert.All(Rapport(enumReportType.ePalkrafter_Kombinerade_Detalj).Where(Function(r) r.Contains("Andra ordningen")), Sub(r) Assert.EndsWith(" 0", r))

        cyraDex.Construction.Lasteffekt.Md2ordning.Metod.Index = 2 ' 10 % tilläggsmoment
        cyraDex.Construction.BeraknaPalKrafter()
        Dim Rad9 As String = Rapport(enumReportType.ePalkrafter_Kombinerade).First(Function(r) r.StartsWith("   9 "))
        Assert.Equal("   9      587      633      352      378", Rad9)
        Dim Detalj = Rapport(enumReportType.ePalkrafter_Kombinerade_Detalj)
        Assert.Contains("  9  Egentyngd_a                   386     1,00      386", Detalj)
        Assert.Contains("  9  Andra ordningen                                  28", Detalj)
        ' Per force type the detail ends in a sum equal to the table's value for the pile.
        Dim Summor = Detalj.Where(Function(r) r.StartsWith("  9  Summa")).Select(Function(r) CInt(r.Substring(46)))
        Assert.Equal(Rad9.Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Skip(1).Select(Function(x) CInt(x)), Summor)
    End Sub

    <Fact>
    Public Sub RapportenOchTabellernaPerLastOchPale()
        Start()
        cyraDex.Construction.BeraknaPalKrafter()
        Dim Hela = Rapport(enumReportType.eRapport)
        Assert.Contains("     X                      -0,10       -4,59", Hela)
        Assert.Contains("Tillägg för andra ordningens teori..@", Hela)
        Assert.Contains("   9      559      610      333      362", Hela)
        Assert.Contains("   1     1    1      0    -2     2    -24       0     0     0     3   3,2      0", Rapport(enumReportType.ePalkrafter_1))
        ' Load 4 is the unit friction case, Px 1000 kN at the bearing.
        Assert.Contains("   1   1     4       14     0    14    719       0     0     0    18   3,2      0", Rapport(enumReportType.ePalkrafter_2))
        Assert.Contains("Egentyngd_a          Perm   17,20  -75,00     0,0   -98,0   685,0  1940,0     0,0", Rapport(enumReportType.eLasteffekter))
        Assert.Contains("Egentyngd a                   1,10 0,90  1,35 1,00  1,20 1,00  1,20 1,00", Rapport(enumReportType.eLastkombinationer))
    End Sub

    <Fact>
    Public Sub AvEttMaxMinParAvSammaLastIngarEnRadPerKrafttyp()
        Start()
        cyraDex.Construction.BeraknaPalKrafter()
        Dim Detalj = Rapport(enumReportType.ePalkrafter_Kombinerade_Detalj)
        Dim Trafik = Detalj.Where(Function(r) r.StartsWith("  9  Trafik_LM1_TS")).ToList()
        ' Pz,max+ and Pz,max- take the Max row (+71/+79 kN), Pz,min+ and Pz,min- the Min row.
        Assert.Equal({"  9  Trafik_LM1_TS                  71     1,13       80",
                      "  9  Trafik_LM1_TS                  79     1,13       89",
                      "  9  Trafik_LM1_TS                 -20     1,13      -22",
                      "  9  Trafik_LM1_TS                 -21     1,13      -24"}, Trafik)
    End Sub

    ''' <summary>A pile type added by Ny and removed again: the remaining type is selected, so the next edit lands on it.</summary>
    <Fact>
    Public Sub BorttagenPaltypValjerKvarvarandeTypForNastaAndring()
        Start(False)
        Dim d As New dlgPalData
        Visa(d, d.OKButton, Sub()
                                d.btnNy.PerformClick()
                                d.btnDelete.PerformClick()
                                d.edtLengd.Focus()
                                d.edtLengd.Text = "12"
                                d.OKButton.Focus()
                            End Sub)
        Assert.Equal(1, clsPalDataFile.List.Count)
        Assert.Equal(12.0!, clsPalDataFile.List(0).lengd.num)
    End Sub
End Class
