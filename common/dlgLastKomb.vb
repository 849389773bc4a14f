''' <summary>
''' The factors of the load combinations: one row per combination, one column per load case (empty
''' is 0). OK keeps the grid in the combinations; the beam (caeEc110) makes them the user's
''' (EgnaKombinationer), so they are not generated anew. Avbryt leaves them.
''' </summary>
Public Class dlgLastKomb
    Private Sub dlgLastKomb_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        Dim namn As List(Of String) = dlgLastnrText.LastNamn()
        With GridEdit
            .NumberOfCols = 0
            .NumberOfCols = namn.Count
            .NumberOfRows = clsLoadCombFile.list.Count
            .CornerLabel = "Komb"
            For k As Integer = 0 To .NumberOfCols - 1
                .CurrentCol = k
                .ColLabel = (k + 1).ToString & " " & namn(k)
                .ControlTyp = enumControlTyp.eEdittal
                .ColMinTal = -9.9
                .ColMaxTal = 9.9
                .ColFormat = "0.00"
                .ColWidth = 62
            Next
            .ColumnHeaderLines = enumColumnHeaderLines.e3linesoftext
            .Adjust(62)
            .SetRowLabels()
            .SetRowHeight(18)
            For r As Integer = 0 To clsLoadCombFile.list.Count - 1
                .CurrentRow = r
                .RowLabel = (r + 1).ToString
                Dim faktorer As List(Of Single) = clsLoadCombFile.LoadFaktors(r + 1)
                For k As Integer = 0 To .NumberOfCols - 1
                    .CurrentCol = k
                    If k < faktorer.Count AndAlso clsLoadComb.NonZero(faktorer(k)) Then .Num = faktorer(k) Else .Txt = ""
                Next
            Next
            .SetFrmSize(Me, btnBacka, OKButton, 14)
        End With
        ' Avbryt stands where the back button stands outside the guide.
        CancelBtn.Location = btnBacka.Location
        CancelBtn.Visible = Not clsfrm.Guiden
    End Sub

    ''' <summary>A factor is changed where the combination has the load case, else added when it is not 0.</summary>
    Private Sub GetDataFromGrid()
        Dim bAndrad As Boolean = False
        For r As Integer = 0 To Math.Min(GridEdit.NumberOfRows, clsLoadCombFile.list.Count) - 1
            Dim comb As clsLoadComb = clsLoadCombFile.list(r)
            GridEdit.CurrentRow = r
            For k As Integer = 0 To GridEdit.NumberOfCols - 1
                GridEdit.CurrentCol = k
                Dim f As Single = GridEdit.Num
                Dim e As clsLoadType.enumStandard = CType(k, clsLoadType.enumStandard)
                If comb.LoadFaktors.ContainsKey(e) Then
                    If comb.LoadFaktors(e).num <> f Then
                        comb.LoadFaktors(e).num = f
                        bAndrad = True
                    End If
                ElseIf clsLoadComb.NonZero(f) Then
                    comb.Add(e, f)
                    bAndrad = True
                End If
            Next
        Next
        If bAndrad And dlgLastnrText.EgnaLastfall() Then
            Dim c As Object = cyraDex.Construction
            c.EgnaKombinationer()
        End If
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        GridEdit.EndEdit()
        GetDataFromGrid()
        Me.Hide()
    End Sub
    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBacka.Click
        GridEdit.EndEdit()
        GetDataFromGrid()
        Me.Hide()
    End Sub
    Private Sub CancelBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelBtn.Click
        Me.Hide()
    End Sub
End Class
