''' <summary>
''' The descriptions of the load combinations. OK keeps them in the combinations: the beam
''' (caeEc110) makes its combinations the user's (EgnaKombinationer), the frame (caeEc120) writes
''' them to the input. Avbryt leaves them.
''' </summary>
Public Class dlgLastKombText
    Private Sub dlgLastKombText_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        With GridEdit
            .NumberOfCols = 0
            .NumberOfCols = 1
            .NumberOfRows = clsLoadCombFile.list.Count
            .CornerLabel = "Komb"
            .CurrentCol = 0
            .ColLabel = "Beskrivning"
            .ColWidth = 360
            .SetRowLabels()
            .SetRowHeight(18)
            For r As Integer = 0 To clsLoadCombFile.list.Count - 1
                .CurrentRow = r
                .Txt = clsLoadCombFile.list(r).desc
            Next
            .SetFrmSize(Me, btnBacka, OKButton, 14)
        End With
        ' Avbryt stands where the back button stands outside the guide.
        CancelBtn.Location = btnBacka.Location
        CancelBtn.Visible = Not clsfrm.Guiden
    End Sub

    Private Sub GetDataFromGrid()
        Dim bAndrad As Boolean = False
        GridEdit.CurrentCol = 0
        For r As Integer = 0 To Math.Min(GridEdit.NumberOfRows, clsLoadCombFile.list.Count) - 1
            GridEdit.CurrentRow = r
            If GridEdit.Txt <> "" And GridEdit.Txt <> clsLoadCombFile.list(r).desc Then
                clsLoadCombFile.list(r).desc = GridEdit.Txt
                bAndrad = True
            End If
        Next
        ' A description is no factor, so the frame's combinations do not see it change: it is written here.
        If bAndrad Then
            Dim c As Object = cyraDex.Construction
            If dlgLastnrText.EgnaLastfall() Then
                c.EgnaKombinationer()
            Else
                c.Load.Comblist.SetIndataParam()
                c.IndataModifierad = True
            End If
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
