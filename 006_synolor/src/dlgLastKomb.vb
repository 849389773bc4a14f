''' <summary>
''' The load combinations: a row per combination, a column per load case, the factor of each load
''' case in the combination (empty is 0). OK makes them the user's (clsBeam.EgnaKombinationer).
''' </summary>
Public Class dlgLastKomb

    Private Sub dlgLastKomb_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Dim fall As List(Of clsBeam_bas.clsLastfall) = cyraDex.Construction.Lastfall
        With GridEdit
            .NumberOfCols = 0
            .NumberOfCols = fall.Count
            .NumberOfRows = clsLoadCombFile.list.Count
            .CornerLabel = "Komb"
            .ColumnHeaderLines = enumColumnHeaderLines.e2linesoftext
            For k As Integer = 0 To fall.Count - 1
                .CurrentCol = k
                .ColLabel = (k + 1).ToString & Chr(13) & fall(k).Namn
                .ControlTyp = enumControlTyp.eEdittal
                .ColMinTal = -9.9
                .ColMaxTal = 9.9
                .ColFormat = "0.00"
                .ColWidth = 80
            Next
            For r As Integer = 0 To clsLoadCombFile.list.Count - 1
                .CurrentRow = r
                .RowLabel = (r + 1).ToString
                For k As Integer = 0 To fall.Count - 1
                    .CurrentCol = k
                    Dim f As Single = cyraDex.Construction.Faktor(r + 1, k)
                    If clsLoadComb.NonZero(f) Then .Num = f Else .Txt = ""
                Next
            Next
        End With
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        GridEdit.EndEdit()
        Dim bAndrad As Boolean = False
        For r As Integer = 0 To Math.Min(GridEdit.NumberOfRows, clsLoadCombFile.list.Count) - 1
            Dim komb As clsLoadComb = clsLoadCombFile.list(r)
            GridEdit.CurrentRow = r
            For k As Integer = 0 To GridEdit.NumberOfCols - 1
                GridEdit.CurrentCol = k
                Dim f As Single = GridEdit.Num
                If f <> cyraDex.Construction.Faktor(r + 1, k) Then
                    Dim e2 As clsLoadType.enumStandard = CType(k, clsLoadType.enumStandard)
                    komb.LoadFaktors.Remove(e2)
                    If clsLoadComb.NonZero(f) Then komb.Add(e2, f)
                    bAndrad = True
                End If
            Next
        Next
        If bAndrad Then cyraDex.Construction.EgnaKombinationer()
        Me.Hide()
    End Sub

    Private Sub CancelBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelBtn.Click
        Me.Hide()
    End Sub
End Class
