Imports Xunit
Imports synolor

''' <summary>
''' Each test starts from a new clscaeApp in cyraDex, either directly or through CalcTests.NyModell,
''' so no model state from an earlier test reaches its assertions.
''' </summary>
Public Class FileTests

    <Fact>
    Public Sub LasteffekterFranCsvFil()
        Dim path As String = IO.Path.GetTempFileName()
        ' The file is semicolon-separated with decimal commas. The header is followed by two rows,
        ' so the reader should give two load rows, and row index 1 should hold the traffic load
        ' with PlusHojd 17,2, Py 10 and Pz 50.
        IO.File.WriteAllText(path, "Last;PlusHojd;Envelop;Px;Mx;Py;My;Pz;Mz" & vbCrLf &
                                   "Egentyngd_a;17,2;Perm;1;2;3;4;100;6" & vbCrLf &
                                   "Trafik_LM1_TS;17,2;Max;0;0;10;0;50;0" & vbCrLf, Text.Encoding.UTF8)
        cyraDex = New clscaeApp
        With cyraDex.Construction.Lasteffekt
            .LasteffektFromCsv.FilePath = path
            .LasteffektFromCsv.Read()
            ' Antal is a Short, hence the 2S literal. Current chooses which row the following
            ' Snittkrafter properties read, so index 1 is the second data row.
            Assert.Equal(2S, .Snittkrafter.Antal)
            .Snittkrafter.Current = 1
            Assert.Equal({"Trafik_LM1_TS", "Max"}, {.Snittkrafter.LastText, .Snittkrafter.EnvelopText})
            Assert.Equal({17.2!, 10, 50}, {.Snittkrafter.PlusHojd, .Snittkrafter.Py, .Snittkrafter.Pz})
        End With
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub ResultatfilFranBrigadeMedLandfaste()
        ' The .txt extension is added so that the csv written beside the report can be found by
        ' replacing the last three characters of the path.
        Dim path As String = IO.Path.GetTempFileName() & ".txt"
        ' The report has two bearings, each with one dead-weight case and one Value row of six
        ' numbers. ReadBearing should collect bearing numbers 1 and 2 as the keys.
        IO.File.WriteAllText(path, "Bearing    1 upplag" & vbCrLf &
                                   "   Load Case: Dead Weight - perm" & vbCrLf &
                                   "    Value   1.0  2.0  -100.0  3.0  4.0  5.0" & vbCrLf &
                                   "Bearing    2 upplag" & vbCrLf &
                                   "   Load Case: Dead Weight - perm" & vbCrLf &
                                   "    Value   9.0  9.0  -900.0  9.0  9.0  9.0" & vbCrLf)
        cyraDex = New clscaeApp
        With cyraDex.Construction.Lasteffekt
            .Brigade.FilePath = path
            .Brigade.ReadBearing()
            Assert.Equal({1, 2}, .Brigade.Bearing.Keys)
            ' dlgLasteffektOppna: OK reads the chosen bearing, then adds the abutment loads.
            .Brigade.ReadFile(1)
            ' Reading bearing 1 alone gives one load row, so the 9 and -900 values of bearing 2
            ' must not appear.
            Assert.Equal(1S, .Snittkrafter.Antal)
            .Snittkrafter.Current = 0
            Assert.Equal(clsLoadType.enumStandard.eDeadweight, .Snittkrafter.Last)
            ' Px and My keep the report's sign, the others are turned.
            Assert.Equal({1, -3, -2, 4, 100, -5}, {.Snittkrafter.Px, .Snittkrafter.Mx, .Snittkrafter.Py, .Snittkrafter.My_, .Snittkrafter.Pz, .Snittkrafter.Mz})
            ' ReadFile also writes the converted loads as a .csv next to the report file.
            Assert.True(IO.File.Exists(Left(path, Len(path) - 3) & "csv"))
            ' Landfaste(0) adds the abutment loads to the one row read from the report, which
            ' takes the count from 1 to 6.
            .Landfaste(0)
            Assert.Equal(6S, .Snittkrafter.Antal)
        End With
        IO.File.Delete(path) : IO.File.Delete(Left(path, Len(path) - 3) & "csv")
    End Sub

    <Fact>
    Public Sub LandfastetsJordtyngdOchOverlastPaOstsidan()
        cyraDex = New clscaeApp
        With cyraDex.Construction.Lasteffekt
            ' Defaults: BX 4, BY 7,5, xpc 2, wall 0,8, soil 1 m of 18 kN/m³, surcharge 20 kN/m².
            .Landfaste(-1)
            ' With argument -1 and an empty model, Landfaste makes eight load rows from the
            ' default geometry.
            Assert.Equal(8S, .Snittkrafter.Antal)
            ' Soil west and east of the wall: 7,5 · 1,6 · 1 · 18 = 216 kN, 1,2 m from the wall centre.
            .Snittkrafter.Current = 2
            ' Rows 2 and 3 hold the soil on the two sides of the wall. Its lever of 1,2 m gives
            ' 216 · 1,2 = 259,2 kNm. Row 3 is checked by magnitude only.
            Assert.Equal({216.0!, 259.2!}, {.Snittkrafter.Pz, .Snittkrafter.My_}.Select(Function(v) CSng(Math.Round(v, 2))))
            .Snittkrafter.Current = 3
            Assert.Equal(216, .Snittkrafter.Pz, 2)
            Assert.Equal(259.2, Math.Abs(.Snittkrafter.My_), 2)
            ' Surcharge on the east soil: 7,5 · 1,6 · 20 = 240 kN at the same 1,2 m on the other side.
            .Snittkrafter.Current = 6
            ' The surcharge moment is 240 · 1,2 = 288 kNm, and it is negative on this side.
            Assert.Equal({240.0!, -288.0!}, {.Snittkrafter.Pz, .Snittkrafter.My_}.Select(Function(v) CSng(Math.Round(v, 2))))
        End With
    End Sub

    <Fact>
    Public Sub LastkombinationsfaktorerSparasOchKopplas()
        Dim path As String = IO.Path.GetTempFileName()
        cyraDex = New clscaeApp
        Dim comb As clsLoadCombBridge = cyraDex.Construction.Lasteffekt.LastKomb.Comb
        comb.FilePath = path
        ' The default combination factors are written with a header that begins
        ' Text;EQU_Max;EQU_Min;ULS_Ba_Max.
        comb.SetValuesToCsvFile()
        Assert.StartsWith("Text;EQU_Max;EQU_Min;ULS_Ba_Max;", IO.File.ReadAllLines(path)(0))
        comb.Current = 0
        ' Overwriting the row 0 factor with 9 and then reading the file back shows that the file
        ' restores the saved 1,35.
        comb.Last_Faktor_ULS_Ba_Max = 9
        comb.GetValuesFromCsvFile()
        comb.Current = 0
        Assert.Equal(1.35!, comb.Last_Faktor_ULS_Ba_Max)
        ' After the round trip, the file path is stored in the input parameters under
        ' eLastKomb_File_Name.
        Assert.Equal(path, cyraDex.InputParam.GetIndataParamText(enumInPar.eLastKomb_File_Name))
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub SparaOchOppnaIndatafil()
        Dim path As String = IO.Path.GetTempFileName()
        ' Values are set away from their defaults in several parts of the model, so the saved file
        ' must carry each of them.
        Dim c As clsEc102 = CalcTests.NyModell("Egentyngd_a", 10, 5, 100)
        c.Lasteffekt.Snittkrafter.AktuellPlusHojd.num = 14.4!
        c.Lasteffekt.Snittkrafter.Lager.Typ.Index = enumLagerTyp.eLagerTyp_Allsidigt
        c.Lasteffekt.Md2ordning.Betong.Index = 6
        c.Lasteffekt.BX.num = 5.5!
        c.Modifierad()
        ' The wall of dlgLasteffektOppna alone is a change, and is saved.
        c.Lasteffekt.t_mur.num = 0.6! : c.Lasteffekt.by_mur.num = 5
        ' Only the wall thickness and width changed since the last recalculation, yet Modifierad
        ' still reports a change.
        Assert.True(c.Lasteffekt.Modifierad())
        ' Fore holds the Pz-max combination row before saving. After reopening and recalculating,
        ' the same row must come back.
        Dim Fore As Single() = CalcTests.Rad(c, enumSnittkraftTyp.eSnittKraftTyp_Max_Pz)
        cyraDex.InputParam.SetIndataFileName(path)
        Assert.True(cyraDex.SaveInputfile())

        ' A new clscaeApp drops the model, so every value checked below has to come from the saved
        ' file.
        cyraDex = New clscaeApp
        cyraDex.GetInputDataStd(path)
        c = cyraDex.Construction
        Assert.Equal(14.4!, c.Lasteffekt.Snittkrafter.AktuellPlusHojd.num)
        Assert.Equal(enumLagerTyp.eLagerTyp_Allsidigt, CType(c.Lasteffekt.Snittkrafter.Lager.Typ.Index, enumLagerTyp))
        ' Concrete index 6 must read back with the description C40/50.
        Assert.Equal("C40/50", c.Lasteffekt.Md2ordning.Betong.Desc)
        Assert.Equal({5.5!, 0.6!, 5.0!}, {c.Lasteffekt.BX.num, c.Lasteffekt.t_mur.num, c.Lasteffekt.by_mur.num})
        c.Modifierad()
        Assert.Equal(Fore, CalcTests.Rad(c, enumSnittkraftTyp.eSnittKraftTyp_Max_Pz))
        IO.File.Delete(path)
    End Sub
End Class
