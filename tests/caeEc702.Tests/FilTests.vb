Imports Xunit
Imports synolor

''' <summary>
''' Start, Visa and Rapport are taken from Ec702Tests, so these tests build the same model and show
''' dialogs the same way.
''' </summary>
Public Class FilTests

    <Fact>
    Public Sub LasteffekterFranCsvGenomDlgLasteffekt()
        Dim sFil As String = IO.Path.GetTempFileName()
        ' The CSV has a header and two loads, separated by semicolons, with comma decimals;
        ' Egentyngd_b sits at PlusHojd 19.2 and Egentyngd_c at 10.
        IO.File.WriteAllText(sFil, "Last;PlusHojd;Envelop;Px;Mx;Py;My;Pz;Mz" & vbCrLf &
                                   "Egentyngd_b;19,2;Perm;0;0;10;0;100;0" & vbCrLf &
                                   "Egentyngd_c;10;Perm;0;0;0;0;300;0" & vbCrLf, Text.Encoding.UTF8)
        ' Start(False) skips the three load effects, so only the two CSV rows are present.
        Ec702Tests.Start(False)
        With cyraDex.Construction.Lasteffekt
            .LasteffektFromCsv.FilePath = sFil
            .LasteffektFromCsv.Read()
            Dim dlg As New dlgLasteffekt
            Ec702Tests.Visa(dlg, dlg.OKButton)
            ' Current picks the row that LastText and EnvelopText read, here the first CSV load.
            .Snittkrafter.Current = 0
            Assert.Equal({"Egentyngd_b", "Perm"}, {.Snittkrafter.LastText, .Snittkrafter.EnvelopText})
            Assert.Equal(2S, .Snittkrafter.Antal)
        End With
        ' A load 2 m above the section gives Mx = Py * 2; a load below the section is left out.
        cyraDex.Construction.Lasteffekt.Snittkrafter.CalcPalLaster()
        Assert.Equal({10.0!, 20, 100}, {clsLasterFile.List(0).NEdy.num, clsLasterFile.List(0).MEdx.num, clsLasterFile.List(0).NEdz.num})
        ' Egentyngd_c lies below the section, so load 2 gets no NEdz from its Pz of 300.
        Assert.Equal(0.0!, clsLasterFile.List(1).NEdz.num)
        IO.File.Delete(sFil)
    End Sub

    <Fact>
    Public Sub LastkombinationsfilSparasFranDlgLastKombinationer()
        Dim sFil As String = IO.Path.GetTempFileName()
        Ec702Tests.Start()
        Dim Comb As clsLoadCombBridge = cyraDex.Construction.Lasteffekt.LastKomb.Comb
        Comb.FilePath = sFil
        Dim dlg As New dlgLastKombinationer
        ' The save menu item is pressed while the dialog is up, before OK closes it.
        Ec702Tests.Visa(dlg, dlg.OKButton, Sub() dlg.mnuArkiv_SparaLastkombinationsfil.PerformClick())
        Assert.StartsWith("Text;EQU_Max;EQU_Min;ULS_Ba_Max;", IO.File.ReadAllLines(sFil)(0))
        ' The file holds one header line plus one line for each combination.
        Assert.Equal(Comb.Antal + 1, IO.File.ReadAllLines(sFil).Length)
        IO.File.Delete(sFil)
    End Sub

    <Fact>
    Public Sub KlippbordetSkvOchDxf()
        Ec702Tests.Start()
        ' BeraknaPalKrafter must run first, because the clipboard copy lists the combined pile
        ' forces.
        cyraDex.Construction.BeraknaPalKrafter()
        Dim Text As String = Nothing
        Urklipp.Kor(Sub()
                        cyraDex.Construction.AllaPalkrafter(enumPalkrafter.eKrafter2ClipBoard)
                        Text = System.Windows.Forms.Clipboard.GetText()
                    End Sub)
        ' Lines are split on CRLF or LF with empty ones dropped, so the count does not depend on
        ' the line ending.
        Dim Rader() As String = Text.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)
        Assert.Equal("ULS_Ba", Rader(0))
        Assert.StartsWith("Påle " & vbTab & vbTab & "Påle1" & vbTab, Rader(1))
        ' Pile 9's governing max (Pz,max-, 610 kN) with every pile's force under that combination.
        Assert.Contains(Rader, Function(r) r.StartsWith("9" & vbTab & "max" & vbTab & "-23,5" & vbTab & "118,7" & vbTab) And r.Contains(vbTab & "610,1" & vbTab))
        ' The count is 22: two lines before the pile rows and two rows for each of the ten piles.
        Assert.Equal(2 + 2 * 10, Rader.Length)

        Dim sFil As String = IO.Path.GetTempFileName()
        cyraDex.Construction.WritePalkrafter2Skv(sFil)
        ' After BeraknaPalKrafter, the force table has columns for loads 1 to 11.
        Assert.Contains("Påle/Last nr;1;2;3;4;5;6;7;8;9;10;11;", IO.File.ReadAllLines(sFil))
        cyraDex.Construction.PalPlanSkiss.FilePath = sFil
        cyraDex.Construction.PalPlanSkiss.Draw()
        cyraDex.Construction.PalPlanSkiss.writefile()
        Assert.Equal("EOF", IO.File.ReadAllLines(sFil).Last())
        IO.File.Delete(sFil)
    End Sub

    <Fact>
    Public Sub SparadFilOppnasMedLasteffekterOchKombinationsfil()
        Dim sFil As String = IO.Path.GetTempFileName()
        Dim sKomb As String = IO.Path.GetTempFileName()
        Ec702Tests.Start()
        With cyraDex.Construction
            .Lasteffekt.LastKomb.Comb.FilePath = sKomb
            ' The combination file is written before the input file is saved, so the saved input
            ' can refer to sKomb.
            .Lasteffekt.LastKomb.Comb.SetValuesToCsvFile()
            .Lasteffekt.BX.num = 5.5!
            clsPalFile.List(0).xcrd.num = 1.0F
            .IndataModifierad = enumPalGruppData.ePalar
            .BeraknaPalKrafter()
        End With
        ' The combined report is captured before saving, so the reopened model's recalculation can
        ' be compared with it.
        Dim Fore = Ec702Tests.Rapport(enumReportType.ePalkrafter_Kombinerade)
        cyraDex.InputParam.SetIndataFileName(sFil)
        Assert.True(cyraDex.SaveInputfile())

        ' A new clscaeApp is created before opening, so every value asserted below comes from the
        ' saved file.
        cyraDex = New clscaeApp
        cyraDex.GetInputDataStd(sFil)
        With cyraDex.Construction
            Assert.Equal(1.0!, clsPalFile.List(0).xcrd.num)
            Assert.Equal(5.5!, .Lasteffekt.BX.num)
            Assert.Equal(sKomb, .Lasteffekt.LastKomb.Comb.FilePath)
            Assert.Equal(3S, .Lasteffekt.Snittkrafter.Antal)
            .Lasteffekt.Snittkrafter.Current = 2
            Assert.Equal({"Trafik_LM1_TS", "Min"}, {.Lasteffekt.Snittkrafter.LastText, .Lasteffekt.Snittkrafter.EnvelopText})
            ' A reopened file is not calculated; BeraknaPalKrafter must produce the same combined
            ' report as before saving.
            Assert.False(.Calculated)
            .BeraknaPalKrafter()
        End With
        Assert.Equal(Fore, Ec702Tests.Rapport(enumReportType.ePalkrafter_Kombinerade))
        IO.File.Delete(sFil) : IO.File.Delete(sKomb)
    End Sub
End Class
