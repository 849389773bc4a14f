''' <summary>
''' Writes the report of Lastnedräkning into cyraDex.Doc: set RapportTyp, then call Report. The
''' results are those of the last Calc, read storey by storey through CurrentVaning.
''' </summary>
Public Class clsRapport
    ''' <summary>
    ''' Only eRPT_Indata_Resultat produces output, so any other value makes Report write nothing.
    ''' </summary>
    Private meRapportTyp As enumRapportTyp

    Public Property RapportTyp() As enumRapportTyp
        Get
            RapportTyp = meRapportTyp
        End Get
        Set(ByVal Value As enumRapportTyp)
            meRapportTyp = Value
        End Set
    End Property

    ''' <summary>
    ''' The input part is written before the results, so the input pages come first in the document.
    ''' </summary>
    Public Sub Report()
        Select Case meRapportTyp
            Case enumRapportTyp.eRPT_Indata_Resultat
                Indata()
                Resultat()
        End Select
    End Sub

    Private Function JaNej(ByVal b As Boolean) As String
        Return If(b, "Ja", "Nej")
    End Function

    ''' <summary>Each storey with its dead-load and imposed-load rows, then the common choices.</summary>
    Private Sub Indata()
        Dim Doc As clscaeDocument = cyraDex.Doc
        With cyraDex.Construction.Lastnedrakning
            ' The loops below move CurrentVaning from storey to storey, so the selection is saved
            ' here and restored at the end.
            Dim iVaning As Int16 = .CurrentVaning
            Doc.AddRub("Lastnedräkning")
            Doc.AddRows(1)
            Doc.AddText("Indata@")
            Doc.AddText(.SafetyClass.Lista.text & ", gamma_d = " & .SafetyClass.Gammad.ToString("0.00"))
            Doc.AddText("Reduktion med alfa_a (belastad yta): " & JaNej(.omAlpha_a.Value))
            Doc.AddText("Reduktion med alfa_n (antal våningar): " & JaNej(.omAlpha_n.Value))
            Doc.AddText("Nationell bilaga: " & clsEcNad.NAdesc())
            For i As Int16 = 0 To .antal - 1
                .CurrentVaning = i
                Doc.NewPage(8)
                Doc.AddRows(1)
                Doc.AddText("Våning " & (i + 1).ToString() & ": " & .LastVaning.text & "@")
                Doc.AddWrite({"A", "T31", "A", "T51", "A", "T67", "A"}, "Egentyngd", "Influensarea [m,m²]", "Q [kN/m,m²]", "Gk [kN]")
                For j As Int16 = 0 To .LastVaning.AntalRader_Egentyngd - 1
                    ' EgentyngdRad returns the row picked by EgentyngdRad_Current, so the index is
                    ' set before the With block reads text, InfYta, Qinp and Gk.
                    .LastVaning.EgentyngdRad_Current = j
                    With .LastVaning.EgentyngdRad
                        Doc.AddWrite({"A", "T31", "A", "T51", "A", "T65", "F9.2"}, .text, .InfYta, .Qinp, .Gk)
                    End With
                Next j
                Doc.AddWrite({"A", "T6", "A", "T51", "A", "T67", "A"}, "Grp", "Nyttig last", "Influensarea", "Belastad area")
                For j As Int16 = 0 To .LastVaning.AntalRader_NyttigLast - 1
                    ' NyttigLastRad likewise returns the row picked by NyttigLastRad_Current.
                    .LastVaning.NyttigLastRad_Current = j
                    With .LastVaning.NyttigLastRad
                        Doc.AddWrite({"I3", "T6", "A", "T51", "A", "T67", "A"}, .Grp.num, .text, .InfYta, .BelYta)
                    End With
                Next j
            Next i
            ' The selection is restored only when it was a storey index. A negative value leaves
            ' the last storey of the loop selected.
            If iVaning >= 0 Then .CurrentVaning = iVaning
        End With
    End Sub

    ''' <summary>
    ''' Per storey the summed loads of group 1 and the load Pz that the storey carries (itself and
    ''' every storey above) in each combination.
    ''' </summary>
    Private Sub Resultat()
        Dim Doc As clscaeDocument = cyraDex.Doc
        With cyraDex.Construction.Lastnedrakning
            Dim iVaning As Int16 = .CurrentVaning
            Doc.NewPage(.antal + 6)
            Doc.AddRows(1)
            Doc.AddText("Resultat, laster per våning [kN]@")
            Doc.AddWrite({"A", "T23", "A", "T32", "A", "T41", "A", "T50", "A", "T59", "A", "T68", "A", "T75", "A"},
                         "Våning", "Gk", "Qk", "Qk*psi0", "Qk*psi1", "Qk*psi2", "alfa_a", "alfa_n")
            ' Gk, Qk, the psi products and the alpha factors are read after CurrentVaning is set,
            ' so each row shows the values of that storey.
            For i As Int16 = 0 To .antal - 1
                .CurrentVaning = i
                ' The storey name is cut to 16 characters so it ends before the next column at tab
                ' 18.
                Doc.AddWrite({"A", "T18", "F9.2", "F9.2", "F9.2", "F9.2", "F9.2", "F7.2", "F7.2"},
                             Left(.LastVaning.text, 16), .Gk, .Qk, .Qk_psi0, .Qk_psi1, .Qk_psi2, .alhpa_a, .alhpa_n)
            Next i
            Doc.AddRows(1)
            Doc.AddText("Resultat, dimensionerande last Pz [kN]@")
            Doc.AddWrite({"A", "T22", "A", "T34", "A", "T46", "A", "T58", "A", "T70", "A"},
                         "Våning", "BRT 6.10a", "BRT 6.10b", "BRK karakt.", "BRK frekv.", "BRK kvasip.")
            For i As Int16 = 0 To .antal - 1
                ' The Pz values follow the selected storey in the same way, one row per storey.
                .CurrentVaning = i
                Doc.AddWrite({"A", "T18", "F12.2", "F12.2", "F12.2", "F12.2", "F12.2"},
                             Left(.LastVaning.text, 16), .Pz_ULS_STR_610a, .Pz_ULS_STR_610b, .Pz_SLS_Karakteristisk, .Pz_SLS_Frekvent, .Pz_SLS_Kvasipermanent)
            Next i
            ' The selection is restored as at the end of Indata.
            If iVaning >= 0 Then .CurrentVaning = iVaning
        End With
    End Sub

End Class
