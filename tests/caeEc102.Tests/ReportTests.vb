Imports Xunit
Imports synolor
Imports System.Windows.Forms

Public Class ReportTests

    ''' <summary>
    ''' Text joins the text of every row on every page of cyraDex.Doc, with pages counted from 1 and
    ''' one line per row, so a report line can be found with Contains.
    ''' </summary>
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
    Public Sub RapporternaIRapportmenyn()
        Dim c As clsEc102 = CalcTests.NyModell("Egentyngd_a", 0, 0, 100)
        ' Each report type maps to one line its output must contain. The Pz-max figures follow the
        ' combination row 10,8 / -2,7 / 0 / -60,75 / 135, each rounded as its report prints it. My
        ' grows to -64,8 in the L0/NCr report.
        Dim Rader As New Dictionary(Of enumReportType, String) From {
            {enumReportType.eIndata, "Typ.......................................  Ensidigt"},
            {enumReportType.eLasteffekter, "Egentyngd_a          Perm   17,20    0,00"},
            {enumReportType.eLastkombinationer, "Egentyngd a                   1,10 0,90  1,35 1,00"},
            {enumReportType.eLastkomb, "Pz max         11      -3       0     -61     135       0"},
            {enumReportType.eLastkomb_e0, "Pz max                 10,8      -2,7       0,0     -60,8     135,0"},
            {enumReportType.eLastkomb_L0_NCr, "Pz max                 10,8      -2,7       0,0     -64,8     135,0"},
            {enumReportType.eLagerkrafter, "Pz max                  11        0       67       68"},
            {enumReportType.eGrundplatta, "Pz max               0,08    0,45   -0,02    3,10     7,5     5,8"},
            {enumReportType.eBottenplattaSnittkrafter, "Pz max                 0,0     44,3      0,0     18,1"}}
        For Each t As enumReportType In Rader.Keys
            ' The document is disposed before each report, so the text searched holds only that
            ' report.
            cyraDex.Doc.Dispose()
            c.ReportType = t
            c.Report()
            Assert.Contains(Rader(t), Text())
        Next
    End Sub

    ''' <summary>The toolbar's copies go to the clipboard, which wants a single-threaded apartment.</summary>
    <Fact>
    Public Sub OverforingarTillUrklipp()
        Dim s As New List(Of String)
        Dim fel As Exception = Nothing
        ' Exceptions inside the clipboard work are caught into fel and checked once Kor returns,
        ' so a failure there still fails the test.
        Urklipp.Kor(
            Sub()
                Try
                    Dim c As clsEc102 = CalcTests.NyModell("Egentyngd_a", 0, 0, 100)
                    c.LastEffekt2ec712()
                    s.Add(Clipboard.GetText())
                    c.Skevbojning2ec225()
                    s.Add(Clipboard.GetText())
                    ' Switching to quasi-permanent SLS and recalculating makes the next ec712 copy
                    ' start with Bruksgräns instead of Brottstadie.
                    c.Lasteffekt.LastKomb.Comb.Lista.Index = clsLoadCombBridge.enumLastKombLista.eLastKombLista_SLS_QP
                    c.Modifierad()
                    c.LastEffekt2ec712()
                    s.Add(Clipboard.GetText())
                    c.Snittkrafter2Cd()
                    s.Add(Clipboard.GetText())
                Catch ex As Exception
                    fel = ex
                End Try
            End Sub)
        Assert.Null(fel)
        ' The first copy starts with the ULS label, followed by tab-separated values with decimal
        ' commas; zero is written as ",0".
        Assert.StartsWith("Brottstadie" & vbTab & "10,8" & vbTab & ",0" & vbTab & "135,0", s(0))
        ' -Pz, My (with e0 in ULS), Mx for ULS_Ba, then for the quasi-permanent SLS pass.
        Assert.Equal({-135, -64.8, -2.7, -100, -40, 0}, Array.ConvertAll(Split(Split(s(1), vbCrLf)(0), vbTab), Function(x) Math.Round(CDbl(x), 1)))
        Assert.StartsWith("Bruksgräns" & vbTab, s(2))
        ' The Cd copy starts with a header row, and a later header carries NEdmin and MEdmin.
        Assert.StartsWith("Snitt" & vbTab & "xkrd", s(3))
        Assert.Contains("Snitt" & vbTab & "NEdmin" & vbTab & "MEdmin", s(3))
    End Sub
End Class
