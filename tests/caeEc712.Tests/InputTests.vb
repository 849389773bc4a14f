Imports Xunit
Imports synolor

Public Class InputTests
    ''' <summary>
    ''' Writes singles, an integer and a text at chosen rows and columns, reads the file into a new
    ''' instance and checks that each value comes back at the same place.
    ''' </summary>
    <Fact>
    Public Sub InputFileRoundTripByKeyRowAndColumn()
        Dim path As String = IO.Path.GetTempFileName()
        Dim p As New clsInputParam
        p.SetIndataParamSingle(enumInPar.eGrund_platta_lx, 2.4!, 0, 0)
        p.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, 1.25!, 0, 0)
        ' Row 2 is set while row 1 is not, and the read-back checks that row 1 stays undefined
        ' rather than reading as zero.
        p.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, -0.5!, 2, 0)
        p.SetIndataParamSingle(enumInPar.eLastkomb_rad_Kol_Fakt, 1.35!, 4, 7)
        p.SetIndataParamInteger(enumInPar.eLast_Kraft_rad_Stadie, 3, 1, 0)
        ' The text holds a CR LF pair, which must come through the file unchanged.
        p.SetIndataParamText(enumInPar.eGrund_platta_LangStrackt, "J" & vbCrLf & "N", 0, 0)
        p.SetIndataFileName(path)
        p.SkrivIndataFil()
        ' A key that this program does not know is passed over.
        IO.File.WriteAllText(path, IO.File.ReadAllText(path).Replace("<Indata>" & vbCrLf, "<Indata>" & vbCrLf & "<Okand>7</Okand>" & vbCrLf))

        Dim q As New clsInputParam
        q.SetIndataFileName(path)
        q.LasIndataFil()
        Assert.Equal(2.4!, q.GetIndataParamSingle(enumInPar.eGrund_platta_lx, 0, 0))
        Assert.Equal(1.25!, q.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, 0, 0))
        Assert.Equal(-0.5!, q.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, 2, 0))
        Assert.False(q.GetOmIndataDefinierat(enumInPar.eTvarsnitt_rad_h, 1, 0))
        Assert.Equal(1.35!, q.GetIndataParamSingle(enumInPar.eLastkomb_rad_Kol_Fakt, 4, 7))
        Assert.Equal(3, q.GetIndataParamInteger(enumInPar.eLast_Kraft_rad_Stadie, 1, 0))
        Assert.Equal("J" & vbCrLf & "N", q.GetIndataParamText(enumInPar.eGrund_platta_LangStrackt, 0, 0))
        IO.File.Delete(path)
    End Sub

    <Fact>
    Public Sub HelTalRefusesOutOfRangeAndText()
        clsfrm.bWindowsform = False
        ' "100" is above 99 and "abc" is not a number, so both set cancel and come back unchanged,
        ' and num keeps 5; only "12" passes and marks the value modified.
        Dim h As New clsHelTal(1, 99, 5)
        Dim cancel As Boolean
        Assert.Equal("100", h.Validate("100", cancel))
        Assert.True(cancel)
        Assert.Equal("abc", h.Validate("abc", cancel))
        Assert.True(cancel)
        Assert.Equal(5, h.num)
        Assert.Equal("12", h.Validate("12", cancel))
        Assert.False(cancel)
        Assert.True(h.Modifierad())
    End Sub

    <Fact>
    Public Sub AlternativListaChoosesByNumAndText()
        Dim l As New clsAlternativLista
        l.MaxAntal = 4
        l.AddItem = "2" : l.AddItem = "3" : l.AddItem = "4" : l.AddItem = "6"
        l.num = 6
        ' Index counts from 0, so num 6 finds "6", the fourth item, at 3.
        Assert.Equal(3, l.Index)
        l.text = "3"
        Assert.Equal(1, l.Index)
        Assert.Equal(3.0!, l.num)
        ' "5" is not an item, so the earlier choice of "3" at index 1 stays.
        l.text = "5"
        Assert.Equal(1, l.Index)
    End Sub
End Class
