''' <summary>
''' Builds the text of a retaining-wall calculation report by writing headings and formatted rows to
''' cyraDex.Doc, reading every value from cyraDex.Construction.Lasteffekt.Stodmur. Callers set Typ
''' first, then call Report or SkrivUtRTF, which run the same dispatch and pick one section writer.
''' The full report chains the input listing, the load table, the combined-load and ground-pressure
''' rows, and the ULS and SLS section-force tables in that order. Stodmur works as a cursor: its
''' init, create and select calls must run before its output properties are read. The clipboard
''' methods place the stored clipboard text on the system clipboard.
''' </summary>
Public Class clsRapport

    ''' <summary>
    ''' Chooses which section Report and SkrivUtRTF write; an enum value with no matching Case
    ''' writes nothing.
    ''' </summary>
    Private meRapportTyp As enumReportType

    Private mCopyToClipBoardTxt As String
    ''' <summary>
    ''' Stores the choice only, so changing it has no effect until Report or SkrivUtRTF is called
    ''' again.
    ''' </summary>
    Public Property Typ() As enumReportType
        Get
            Typ = meRapportTyp
        End Get
        Set(value As enumReportType)
            meRapportTyp = value
        End Set
    End Property

    ''' <summary>
    ''' Each call appends to cyraDex.Doc, so calling it twice writes the chosen section twice.
    ''' </summary>
    Public Sub Report()
        Select Case meRapportTyp
            Case enumReportType.eRPT_Indata
                Indata()
            Case enumReportType.eRPT_Rapport
                Rapport()
            Case enumReportType.eRPT_Resultat
                Sida2()
            Case enumReportType.eRPT_Grundtryck
                Grundtryck()
            Case enumReportType.eRPT_Laster
                Laster()
            Case enumReportType.eLastKombinationer
                cyraDex.Construction.Lasteffekt.LastKomb.comb.RapportLastkombinationer()
        End Select
    End Sub
    ''' <summary>
    ''' Runs the same dispatch as Report, case for case, so a new report type must be added to both
    ''' Select blocks.
    ''' </summary>
    Public Sub SkrivUtRTF()
        Select Case meRapportTyp
            Case enumReportType.eRPT_Indata
                Indata()
            Case enumReportType.eRPT_Rapport
                Rapport()
            Case enumReportType.eRPT_Resultat
                Sida2()
            Case enumReportType.eRPT_Grundtryck
                Grundtryck()
            Case enumReportType.eRPT_Laster
                Laster()
            Case enumReportType.eLastKombinationer
                cyraDex.Construction.Lasteffekt.LastKomb.comb.RapportLastkombinationer()
        End Select
    End Sub
    Public Function GetRubrik(e As enumReportType) As String
        Return ""
    End Function
    Public Sub Copy2ClipBoard()

        Clipboard.Clear()
        Clipboard.SetText(mCopyToClipBoardTxt)
    End Sub
    Public Sub CopySkv2ClipBoard()
        Clipboard.Clear()
        Clipboard.SetText(mCopyToClipBoardTxt)
    End Sub

    ''' <summary>
    ''' Differs from Rapport in writing the heading with AddText, not AddRub, and in stopping after
    ''' the input listing.
    ''' </summary>
    Private Sub Indata()
        cyraDex.Doc.AddText("Indata")
        cyraDex.Doc.AddRows(1)
        PrintIndata()
    End Sub
    Private Sub Grundtryck()
        Call Komb_Laster_Grundtryck()
    End Sub
    ''' <summary>
    ''' The header has three format items but two values, and each row has eight format items but
    ''' seven values, so "T18" takes no value and acts as a column position. The "F10.0" items print
    ''' forces and moments without decimals, and the "F10.1" items print the three factors with one
    ''' decimal.
    ''' </summary>
    Private Sub Laster()
        cyraDex.Doc.AddWrite({"A", "T18", "A"}, {"Last", "PEdx      PEdz      MEdy      EQU       ULS       SLS"})
        ' InitListaKrafter must run before the loop; each True from ListaKrafter leaves the next
        ' load's values on the Stodmur properties read in the body.
        cyraDex.Construction.Lasteffekt.Stodmur.InitListaKrafter()
        While cyraDex.Construction.Lasteffekt.Stodmur.ListaKrafter()
            cyraDex.Doc.AddWrite({"A", "T18", "F10.0", "F10.0", "F10.0", "F10.1", "F10.1", "F10.1"},
                {cyraDex.Construction.Lasteffekt.Stodmur.Beskrivning,
                cyraDex.Construction.Lasteffekt.Stodmur.PEdx,
                cyraDex.Construction.Lasteffekt.Stodmur.PEdz,
                cyraDex.Construction.Lasteffekt.Stodmur.MEdy,
                cyraDex.Construction.Lasteffekt.Stodmur.Fakt_EQU,
                cyraDex.Construction.Lasteffekt.Stodmur.Fakt_ULS,
                cyraDex.Construction.Lasteffekt.Stodmur.Fakt_SLS})
        End While
    End Sub
    ''' <summary>
    ''' Writes the full report: an AddRub heading, the input listing, then all result tables.
    ''' </summary>
    Private Sub Rapport()
        cyraDex.Doc.AddRub("Indata")
        cyraDex.Doc.AddRows(1)
        PrintIndata()
        Resultat()
    End Sub
    Private Sub Sida2()
        Resultat()
    End Sub
    ''' <summary>
    ''' Writes the load table, then the combined-load rows, then one ULS and one SLS table of
    ''' section forces. The SLS table is written last because SkapaSnittkrafterSLS replaces the
    ''' values that the ULS rows read.
    ''' </summary>
    Private Sub Resultat()
        Dim IX As Integer
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddRub("Resultat ")
        Dim Sn() As String = {"Karakteristisk laster@",
        "Last                 PEdx     PEdz   MEdy     EQU     ULS     SLS",
        "                      kN      kN     kNm                             "}

        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(Sn(0))
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText(Sn(1))
        cyraDex.Doc.AddText(Sn(2))
        ' Same cursor walk as in Laster, but the columns are eight wide and the factors show two
        ' decimals, for example 1.35.
        cyraDex.Construction.Lasteffekt.Stodmur.InitListaKrafter()
        While cyraDex.Construction.Lasteffekt.Stodmur.ListaKrafter()
            cyraDex.Doc.AddWrite({"A", "T18", "F8.0", "F8.0", "F8.0", "F8.2", "F8.2", "F8.2"},
                {cyraDex.Construction.Lasteffekt.Stodmur.Beskrivning,
                cyraDex.Construction.Lasteffekt.Stodmur.PEdx,
                cyraDex.Construction.Lasteffekt.Stodmur.PEdz,
                cyraDex.Construction.Lasteffekt.Stodmur.MEdy,
                cyraDex.Construction.Lasteffekt.Stodmur.Fakt_EQU,
                cyraDex.Construction.Lasteffekt.Stodmur.Fakt_ULS,
                cyraDex.Construction.Lasteffekt.Stodmur.Fakt_SLS})
        End While
        cyraDex.Doc.AddRows(1)

        ' Repeats the rows that the Grundtryck report type writes on its own, placed between the
        ' load table and the section forces.
        Call Komb_Laster_Grundtryck()

        Dim SnTextA() As String = {"Snittkrafter mur och bottenplatta@",
           "Lastkombination      NEd     MEd    VEd",
           "                     kN      kN     kNm "}
        ' The heading lines are written only when PrintHeading(1) returns True, and both tables
        ' reuse the same heading text.
        cyraDex.Doc.BeginTable(5)
        If cyraDex.Doc.PrintHeading(1) Then
            cyraDex.Doc.AddRows(2)
            cyraDex.Doc.AddText(SnTextA(0))
            cyraDex.Doc.AddRows(1)
            cyraDex.Doc.AddText(SnTextA(1))
            cyraDex.Doc.AddText(SnTextA(2))
        End If
        ' Must run before the loop, because each Snitt assignment only selects which computed
        ' section NEd, MEd and VEd show.
        cyraDex.Construction.Lasteffekt.Stodmur.SkapaSnittkrafterULS()
        ' Walks the sections from eSnitt_mur_75 up to the section whose integer value is 8, one
        ' row each; a change in the enum's order or size changes which rows print.
        For IX = CType(enumSnitt.eSnitt_mur_75, Integer) To 8
            cyraDex.Construction.Lasteffekt.Stodmur.Snitt = CType(IX, enumSnitt)
            ' Two "A" items take "ULS " and the section text, "T18" takes no value, and the three
            ' "F8.0" items print NEd, MEd and VEd with no decimals.
            cyraDex.Doc.AddWrite({"A", "A", "T18", "F8.0", "F8.0", "F8.0"},
                    {"ULS ",
                cyraDex.Construction.Lasteffekt.Stodmur.SnittText,
                cyraDex.Construction.Lasteffekt.Stodmur.NEd,
                cyraDex.Construction.Lasteffekt.Stodmur.MEd,
                cyraDex.Construction.Lasteffekt.Stodmur.VEd})
        Next
        cyraDex.Doc.EndTable()
        ' Closes the ULS table before the page call and the SLS table that follows.
        cyraDex.Doc.NewPage(8)
        cyraDex.Doc.BeginTable(5)
        If cyraDex.Doc.PrintHeading(1) Then
            cyraDex.Doc.AddRows(2)
            cyraDex.Doc.AddText(SnTextA(0))
            cyraDex.Doc.AddRows(1)
            cyraDex.Doc.AddText(SnTextA(1))
            cyraDex.Doc.AddText(SnTextA(2))
        End If
        cyraDex.Construction.Lasteffekt.Stodmur.SkapaSnittkrafterSLS()
        For IX = CType(enumSnitt.eSnitt_mur_75, Integer) To 8
            cyraDex.Construction.Lasteffekt.Stodmur.Snitt = CType(IX, enumSnitt)
            cyraDex.Doc.AddWrite({"A", "A", "T18", "F8.0", "F8.0", "F8.0"},
                    {"SLS ",
                cyraDex.Construction.Lasteffekt.Stodmur.SnittText,
                cyraDex.Construction.Lasteffekt.Stodmur.NEd,
                cyraDex.Construction.Lasteffekt.Stodmur.MEd,
                cyraDex.Construction.Lasteffekt.Stodmur.VEd})
        Next
        cyraDex.Doc.EndTable()

    End Sub
    ''' <summary>
    ''' Each row is a dotted label, a column position at "T50", and a value with its unit. Most
    ''' values print their stored txt as is.
    ''' </summary>
    Private Sub PrintIndata()
        cyraDex.Doc.AddWrite({"A", "T50", "A"}, {"Totalhöjd....................................",
                cyraDex.Construction.Lasteffekt.Stodmur.h.txt + " m"})
        ' The only derived value here: b.num plus b_tass.num, formatted to two decimals, so 2.5
        ' and 0.8 print as "3.30 m".
        cyraDex.Doc.AddWrite({"A", "T50", "A"}, {"Totalbredd...................................",
                (cyraDex.Construction.Lasteffekt.Stodmur.b.num + cyraDex.Construction.Lasteffekt.Stodmur.b_tass.num).ToString("0.00") + " m"})
        cyraDex.Doc.AddWrite({"A", "T50", "A"}, {"Bredd tass...................................",
                cyraDex.Construction.Lasteffekt.Stodmur.b_tass.txt + " m"})
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddWrite({"A", "T50", "A"}, {"Tjocklek mur ök..............................",
                cyraDex.Construction.Lasteffekt.Stodmur.t_mur_ok.txt + " m"})
        cyraDex.Doc.AddWrite({"A", "T50", "A"}, {"Tjocklek mur uk..............................",
                cyraDex.Construction.Lasteffekt.Stodmur.t_mur_uk.txt + " m"})
        cyraDex.Doc.AddWrite({"A", "T50", "A"}, {"Tjocklek bpl max.............................",
                cyraDex.Construction.Lasteffekt.Stodmur.t_bpl_vk.txt + " m"})
        cyraDex.Doc.AddWrite({"A", "T50", "A"}, {"Tjocklek bpl min.............................",
                cyraDex.Construction.Lasteffekt.Stodmur.t_bpl_hk.txt + " m"})
        cyraDex.Doc.AddRows(1)

        cyraDex.Doc.AddWrite({"A", "T50", "A"}, {"Längd stödmur................................",
                cyraDex.Construction.Lasteffekt.Stodmur.lengd.txt + " m"})
        cyraDex.Doc.AddWrite({"A", "T50", "A"}, {"Grundläggningsdjup...........................",
                cyraDex.Construction.Lasteffekt.Stodmur.d.txt + " m"})
        cyraDex.Doc.AddWrite({"A", "T50", "A"}, {"Grundvattennivå från uk bpl..................",
                cyraDex.Construction.Lasteffekt.Stodmur.Zgvy.txt + " m"})
        cyraDex.Doc.AddWrite({"A", "T50", "A"}, {"Dim. friktionsvinkel.........................",
                cyraDex.Construction.Lasteffekt.Stodmur.fi_dim.txt + " grader"})
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddWrite({"A", "T50", "A"}, {"Jordtryckskoeff..............................",
                cyraDex.Construction.Lasteffekt.Stodmur.k0_jordtryck.txt})
        cyraDex.Doc.AddWrite({"A", "T50", "A"}, {"Jordtryckskoeff. överlast....................",
                cyraDex.Construction.Lasteffekt.Stodmur.k0_overlast.txt})
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddWrite({"A", "T50", "A"}, {"Tunghet betong...............................",
                cyraDex.Construction.Lasteffekt.Stodmur.gamma_btg.txt + " kN/m³"})
        cyraDex.Doc.AddWrite({"A", "T50", "A"}, {"Tunghet jord över gvy........................",
                cyraDex.Construction.Lasteffekt.Stodmur.gamma_jord.txt + " kN/m³"})
        cyraDex.Doc.AddWrite({"A", "T50", "A"}, {"Tunghet jord under gvy.......................",
                cyraDex.Construction.Lasteffekt.Stodmur.Yfm.txt + " kN/m³"})
    End Sub
    ''' <summary>
    ''' Writes one row for each of EQU, ULS and SLS. Each Grundtryck call comes before its row
    ''' because the row then reads PEdx, PEdz, MEdy and qRd from Stodmur along with Beff and qEd.
    ''' The same Beff and qEd locals are passed to all three calls.
    ''' </summary>
    Private Sub Komb_Laster_Grundtryck()
        Dim Beff As Single
        Dim qEd As Single
        Dim Rubr() As String =
            {"Kombinerade laster och grundtryck@",
            "Lastkombination       PEdx     PEdz   MEdy    Beff    qEd    qRd       µ",
            "                       kN      kN     kNm       m    kN/m²   kN/m²    "}
        cyraDex.Doc.AddText(Rubr(0))
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText(Rubr(1))
        cyraDex.Doc.AddText(Rubr(2))
        ' Beff and qEd are only ever assigned through these calls, so the values printed in each
        ' row come from the call just before it.
        cyraDex.Construction.Lasteffekt.Stodmur.GrundtryckEQU(Beff, qEd)
        ' The last column µ is PEdx divided by PEdz, printed with two decimals; PEdx 120 and PEdz
        ' 400 print as 0.30.
        cyraDex.Doc.AddWrite({"A", "T18", "F8.0", "F8.0", "F8.0", "F8.2", "F8.0", "F8.0", "F8.2"},
                {"EQU",
                cyraDex.Construction.Lasteffekt.Stodmur.PEdx,
                cyraDex.Construction.Lasteffekt.Stodmur.PEdz,
                cyraDex.Construction.Lasteffekt.Stodmur.MEdy,
                Beff, qEd,
                cyraDex.Construction.Lasteffekt.Stodmur.qRd,
                cyraDex.Construction.Lasteffekt.Stodmur.PEdx / cyraDex.Construction.Lasteffekt.Stodmur.PEdz})
        cyraDex.Construction.Lasteffekt.Stodmur.GrundtryckULS(Beff, qEd)
        cyraDex.Doc.AddWrite({"A", "T18", "F8.0", "F8.0", "F8.0", "F8.2", "F8.0", "F8.0", "F8.2"},
                {"ULS",
                cyraDex.Construction.Lasteffekt.Stodmur.PEdx,
                cyraDex.Construction.Lasteffekt.Stodmur.PEdz,
                cyraDex.Construction.Lasteffekt.Stodmur.MEdy,
                Beff, qEd,
                cyraDex.Construction.Lasteffekt.Stodmur.qRd,
                cyraDex.Construction.Lasteffekt.Stodmur.PEdx / cyraDex.Construction.Lasteffekt.Stodmur.PEdz})
        cyraDex.Construction.Lasteffekt.Stodmur.GrundtryckSLS(Beff, qEd)
        ' The SLS row has no µ value: eight format items for seven values, ending at qRd.
        cyraDex.Doc.AddWrite({"A", "T18", "F8.0", "F8.0", "F8.0", "F8.2", "F8.0", "F8.0"},
                {"SLS",
                cyraDex.Construction.Lasteffekt.Stodmur.PEdx,
                cyraDex.Construction.Lasteffekt.Stodmur.PEdz,
                cyraDex.Construction.Lasteffekt.Stodmur.MEdy,
                Beff, qEd,
                cyraDex.Construction.Lasteffekt.Stodmur.qRd})
    End Sub
End Class
