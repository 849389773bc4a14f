''' <summary>
''' The load cases: their descriptions and whether each is bound (acts everywhere) or free (acts
''' only where it makes a value larger). OK makes them the user's (clsBeam.EgnaKombinationer).
''' </summary>
Public Class dlgLastnrText
    Private Const Bunden As String = "Bunden"
    Private Const Fri As String = "Fri"

    Private Sub dlgLastnrText_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Dim fall As List(Of clsBeam_bas.clsLastfall) = cyraDex.Construction.Lastfall
        With GridEdit
            .NumberOfCols = 0
            .NumberOfCols = 1
            Dim kol As New DataGridViewComboBoxColumn
            kol.SortMode = DataGridViewColumnSortMode.NotSortable
            .Columns.Add(kol)
            .NumberOfRows = fall.Count
            .CornerLabel = "Last"
            .CurrentCol = 0
            .ColLabel = "Beskrivning"
            .ControlTyp = enumControlTyp.eEditText
            .ColWidth = 260
            .CurrentCol = 1
            .ColLabel = "Bunden/fri"
            .ControlTyp = enumControlTyp.eEditCombo
            .ComboBoxItems = Bunden & "|" & Fri
            .ColWidth = 90
            For i As Integer = 0 To fall.Count - 1
                .CurrentRow = i
                .RowLabel = (i + 1).ToString
                .CurrentCol = 0
                .Txt = fall(i).Namn
                .CurrentCol = 1
                .Txt = If(fall(i).Fri, Fri, Bunden)
            Next
        End With
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        GridEdit.EndEdit()
        Dim fall As List(Of clsBeam_bas.clsLastfall) = cyraDex.Construction.Lastfall
        Dim bAndrad As Boolean = False
        For i As Integer = 0 To Math.Min(GridEdit.NumberOfRows, fall.Count) - 1
            GridEdit.CurrentRow = i
            GridEdit.CurrentCol = 0
            If GridEdit.Txt <> "" And GridEdit.Txt <> fall(i).Namn Then
                fall(i).Namn = GridEdit.Txt
                bAndrad = True
            End If
            GridEdit.CurrentCol = 1
            If (GridEdit.Txt = Fri) <> fall(i).Fri Then
                fall(i).Fri = (GridEdit.Txt = Fri)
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
