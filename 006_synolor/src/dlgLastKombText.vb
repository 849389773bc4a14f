''' <summary>The descriptions of the load combinations. OK makes them the user's (clsBeam.EgnaKombinationer).</summary>
Public Class dlgLastKombText

    Private Sub dlgLastKombText_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        With GridEdit
            .NumberOfCols = 0
            .NumberOfCols = 1
            .NumberOfRows = clsLoadCombFile.list.Count
            .CornerLabel = "Komb"
            .CurrentCol = 0
            .ColLabel = "Beskrivning"
            .ControlTyp = enumControlTyp.eEditText
            .ColWidth = 360
            For r As Integer = 0 To clsLoadCombFile.list.Count - 1
                .CurrentRow = r
                .RowLabel = (r + 1).ToString
                .Txt = clsLoadCombFile.list(r).desc
            Next
        End With
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        GridEdit.EndEdit()
        GridEdit.CurrentCol = 0
        Dim bAndrad As Boolean = False
        For r As Integer = 0 To Math.Min(GridEdit.NumberOfRows, clsLoadCombFile.list.Count) - 1
            GridEdit.CurrentRow = r
            If GridEdit.Txt <> "" And GridEdit.Txt <> clsLoadCombFile.list(r).desc Then
                clsLoadCombFile.list(r).desc = GridEdit.Txt
                bAndrad = True
            End If
        Next
        If bAndrad Then cyraDex.Construction.EgnaKombinationer()
        Me.Hide()
    End Sub

    Private Sub CancelBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelBtn.Click
        Me.Hide()
    End Sub
End Class
