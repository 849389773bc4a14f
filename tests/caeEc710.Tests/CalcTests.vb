Imports Xunit
Imports synolor

' The program keeps its state in cyraDex and in shared members of clsfrm, so its tests run one at
' a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class CalcTests

    ''' <summary>The program as Sub main starts it: default factors, the example wall, calculated.</summary>
    Friend Shared Function NyModell() As clsEc710
        clsfrm.bWindowsform = False
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        Return cyraDex.Construction
    End Function

    ''' <summary>All lines of the report of type eTyp, as the print preview writes it.</summary>
    Friend Shared Function Rapport(ByVal eTyp As enumReportType) As String
        cyraDex.Doc.Dispose()
        cyraDex.Construction.ReportType = eTyp
        cyraDex.Construction.Report()
        Dim sb As New Text.StringBuilder
        For i As Integer = 1 To cyraDex.Doc.AntalSidor
            For Each r As clscaeDocument.clsRad In cyraDex.Doc.Sida(i)
                sb.AppendLine(r.Text)
            Next
            sb.AppendLine("--- sida " & i)
        Next
        Return sb.ToString()
    End Function

    <Fact>
    Public Sub StartRitarMurenMedMattlinjer()
        Dim c As clsEc710 = NyModell()
        Dim drawObjects As New List(Of clsDrawObject)
        c.Graphics.Diagram = enumGraphics.ePaintMain
        c.Graphics.Create(1000, 800, drawObjects, False)
        Assert.Equal(3, drawObjects.Count)
        Assert.Equal(enumFarg.eGreen, drawObjects(0).FillColour)
        Assert.True(drawObjects(0).bGeometri)
        ' The width dimension starts at the left end of the wall, 30 % into the window.
        Assert.Equal(300.0!, drawObjects(1).xstartpaper)
    End Sub

    <Fact>
    Public Sub RapportMedIndataLasterGrundtryckOchSnittkrafter()
        NyModell()
        Dim s As String = Rapport(enumReportType.eRPT_Rapport)
        Assert.Contains("Totalhöjd....................................    6,70 m", s)
        Assert.Contains("Egentyngd jord          0     329    -625    0,90    1,35    1,00", s)
        Assert.Contains("Jordtryck             238       0     532    1,10    1,15    1,05", s)
        Assert.Contains("EQU                   299     454      26    0,54     846     249    0,66", s)
        Assert.Contains("ULS                   303     681    -317    1,58     431     593    0,44", s)
        Assert.Contains("SLS                   250     504    -199    1,44     350     484", s)
        Assert.Contains("ULS Uk mur           -107    -468     230", s)
        Assert.Contains("ULS 0/4 bpl             0    -893     487", s)
        ' The SLS section forces start a new page.
        Assert.Matches("--- sida 1\s+Snittkrafter mur och bottenplatta@[\s\S]*SLS Uk mur            -79    -363     188", s)
    End Sub

    <Theory>
    <InlineData(enumReportType.eRPT_Indata, "Tunghet jord under gvy", "Kombinerade laster")>
    <InlineData(enumReportType.eRPT_Resultat, "SLS 3/4 bpl", "Totalhöjd")>
    <InlineData(enumReportType.eRPT_Grundtryck, "ULS                   303", "Snittkrafter")>
    <InlineData(enumReportType.eRPT_Laster, "Jordtryck               238         0       532       1,1       1,2       1,0", "Grundtryck")>
    Public Sub RapportdelarVarForSig(ByVal eTyp As enumReportType, ByVal sMed As String, ByVal sUtan As String)
        NyModell()
        Dim s As String = Rapport(eTyp)
        Assert.Contains(sMed, s)
        Assert.DoesNotContain(sUtan, s)
    End Sub

    <Fact>
    Public Sub JordkilBaraForMurSomSmalnarUppat()
        Dim c As clsEc710 = NyModell()
        Dim n As Integer = 0
        c.Lasteffekt.Stodmur.InitListaKrafter()
        While c.Lasteffekt.Stodmur.ListaKrafter() : n += 1 : End While
        Assert.Equal(8, n)
        c.Lasteffekt.Stodmur.t_mur_ok.num = 0.65!
        c.CheckModifierad()
        n = 0
        c.Lasteffekt.Stodmur.InitListaKrafter()
        While c.Lasteffekt.Stodmur.ListaKrafter()
            Assert.NotEqual("Egentyngd jordkil", c.Lasteffekt.Stodmur.Beskrivning)
            n += 1
        End While
        Assert.Equal(7, n)
    End Sub

    <Fact>
    Public Sub GrundvattenUnderPlattanGerLyftkraft()
        Dim c As clsEc710 = NyModell()
        ' Below the slab the concrete weighs 25 - 10 kN/m³: 0.9 * 15 * 3.8 m = 51.3 kN. Water 0.5 m
        ' up into the 0.9 m slab lifts only that part: (0.9 * 25 - 0.5 * 10) * 3.8 m = 66.5 kN.
        For Each fall In {({-1, 51.3!}), ({-0.5!, 66.5!})}
            c.Lasteffekt.Stodmur.Zgvy.num = fall(0)
            c.CheckModifierad()
            c.Lasteffekt.Stodmur.InitListaKrafter()
            c.Lasteffekt.Stodmur.ListaKrafter()
            Assert.Equal("Egentyngd bottenplatta", c.Lasteffekt.Stodmur.Beskrivning)
            Assert.Equal(fall(1), c.Lasteffekt.Stodmur.PEdz, 3)
        Next
    End Sub

    <Fact>
    Public Sub SmalnandeBottenplattaGerTriangeldelensMomentOchTvarkraft()
        ' Set up as clsStodMur.Calc does the slab self-weight: 20 kN/m at the wall, 10 at the free
        ' end 3 m away. Uniform 10: M = -45, V = 30; triangle 10 to 0: M = -10 * 3² / 6 = -15,
        ' V = 10 * 3 / 2 = 15.
        Dim last As New clsLasteffektStodMur
        last.Last = enumLaster.eEgentyngd_bpl
        last.q1 = 20 : last.q2 = 10
        last.X1 = 0 : last.X2 = 3 : last.xm = 0 : last.xtass = 0
        last.Genx(0, 3)
        last.Calc()
        last.CurrentSnitt = enumSnitt.eSnitt_bpl_0
        Assert.Equal(-60.0!, last.MEd, 3)
        Assert.Equal(45.0!, last.VEd, 3)
    End Sub
End Class
