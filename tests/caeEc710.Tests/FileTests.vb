Imports Xunit
Imports synolor

Public Class FileTests

    <Fact>
    Public Sub SparaOchOppnaIndatafil()
        ' GetTempFileName creates both files empty: path receives the input file and csv the
        ' load-combination table, and both are deleted at the end.
        Dim path As String = IO.Path.GetTempFileName()
        Dim csv As String = IO.Path.GetTempFileName()
        Dim c As clsEc710 = CalcTests.NyModell()
        c.Lasteffekt.Stodmur.t_bpl_hk.num = 0.7!
        c.Lasteffekt.Stodmur.k0_overlast.num = 0.3!
        c.Lasteffekt.LastKomb.comb.FilePath = csv
        ' The table is written before the input file is saved, and its path is expected back after
        ' reopening.
        c.Lasteffekt.LastKomb.comb.SetValuesToCsvFile()
        c.CheckModifierad(True)
        ' The report of the changed model, kept to check that reopening reproduces it exactly.
        Dim Fore As String = CalcTests.Rapport(enumReportType.eRPT_Rapport)
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())

        ' Öppna in frmMain: the file into InputParam, then EfterLasAvIndataFil.
        c = CalcTests.NyModell()
        cyraDex.GetInputDataStd(path)
        c.EfterLasAvIndataFil()
        ' 0.7 and 0.3 are set by this test; 0.9 and 0.59 are the values NyModell gives the two
        ' fields not set here, and they survive the round trip as well.
        Assert.Equal({0.9!, 0.7!, 0.3!, 0.59!}, {c.Lasteffekt.Stodmur.t_bpl_vk.num, c.Lasteffekt.Stodmur.t_bpl_hk.num,
                                                 c.Lasteffekt.Stodmur.k0_overlast.num, c.Lasteffekt.Stodmur.k0_jordtryck.num})
        Assert.Equal(csv, c.Lasteffekt.LastKomb.comb.FilePath)
        Assert.Equal(Fore, CalcTests.Rapport(enumReportType.eRPT_Rapport))
        IO.File.Delete(path) : IO.File.Delete(csv)
    End Sub

    <Fact>
    Public Sub LastkombinationsfilSparasKopplasOchSkrivsUt()
        Dim path As String = IO.Path.GetTempFileName()
        Dim c As clsEc710 = CalcTests.NyModell()
        Dim comb As clsLoadCombBridge = c.Lasteffekt.LastKomb.comb
        ' Current 0 selects the first row, Egentyngd a, so the ULS Ba max factor set next lands in
        ' that row's third numeric column.
        comb.Current = 0
        comb.Last_Faktor_ULS_Ba_Max = 1.5!
        comb.FilePath = path
        comb.SetValuesToCsvFile()
        Assert.StartsWith("Text;EQU_Max;EQU_Min;ULS_Ba_Max;", IO.File.ReadAllLines(path)(0))
        ' Fields are separated by semicolons and written with three decimals and a decimal comma;
        ' 1,100 and 0,900 are the row's factors left as NyModell set them.
        Assert.StartsWith("Egentyngd a;1,100;0,900;1,500;", IO.File.ReadAllLines(path)(1))

        c = CalcTests.NyModell()
        c.Lasteffekt.LastKomb.comb.FilePath = path
        c.Lasteffekt.LastKomb.comb.GetValuesFromCsvFile()
        ' Reading the csv into a fresh model carries the 1.5 through to the factor that the
        ' load-combination report prints.
        Assert.Equal(1.5!, c.Lasteffekt.LastKomb.Egentyngd_ULS)
        Dim s As String = CalcTests.Rapport(enumReportType.eLastKombinationer)
        Assert.Contains("Lastkombinationer", s)
        ' The " +" in the pattern lets the test ignore the padding after the row name.
        Assert.Matches("Egentyngd a +1,10 0,90  1,50 1,00", s)
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub SnittkrafterTillKlippbordet()
        CalcTests.NyModell()
        Dim sText As String = Nothing
        ' The clipboard needs a single-threaded apartment, as in the program.
        Urklipp.Kor(Sub()
                        cyraDex.Construction.Lasteffekt.Stodmur.ConcreteDesigner()
                        sText = Windows.Forms.Clipboard.GetText()
                    End Sub)
        ' The clipboard text has CRLF between rows and tabs between cells; rows 0 and 1 are the
        ' headings checked next.
        Dim rader As String() = sText.Split({vbCrLf}, StringSplitOptions.None)
        Assert.Equal({"Mått", "Snitt" & vbTab & "xkrd" & vbTab & "h" & vbTab & "h" & vbTab & "bw" & vbTab & "nexc"}, rader.Take(2))
        ' Wall sections lie along the 5.8 m wall: 3/4 mur at 1.45 m from the top, 493 mm thick.
        Assert.Equal("2" & vbTab & "1,45" & vbTab & "493" & vbTab & "493" & vbTab & "1000" & vbTab & "-246", rader(3))
        ' 4.35 m is three quarters of the 5.8 m wall, against 1.45 m, one quarter, for section 2.
        Assert.StartsWith("4" & vbTab & "4,35", rader(5))
        ' ULS and SLS head the two blocks of section forces that follow the dimension rows.
        Assert.Equal("ULS", rader(12))
        Assert.StartsWith("5" & vbTab & "-106,", rader(18))
        Assert.Equal("SLS", rader(24))
    End Sub
End Class
