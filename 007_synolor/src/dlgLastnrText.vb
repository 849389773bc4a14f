''' <summary>
''' The load types: the description of each and whether it is free (may be left out where it
''' helps) or bound. OK keeps them and the frame is calculated again.
''' </summary>
Public Class dlgLastnrText
    Private Sub dlgLastnrText_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        With GridEdit
            .NumberOfCols = 0
            .NumberOfCols = 1
            .Columns.Add(New DataGridViewCheckBoxColumn)
            .NumberOfRows = clsLoadType_Base.Lista.Count
            .CornerLabel = "Last"
            .CurrentCol = 0
            .ColLabel = "Beskrivning"
            .ColWidth = 200
            .Columns(1).HeaderText = "Fri"
            .Columns(1).Width = 40
            .SetRowLabels()
            .SetRowHeight(18)
            For n As Integer = 0 To clsLoadType_Base.Lista.Count - 1
                .CurrentRow = n
                .CurrentCol = 0
                .Txt = clsLoadType_Base.Lista(n).Desc
                .CurrentCol = 1
                .Bool = clsLoadType_Base.Lista(n).fri
            Next
            .SetFrmSize(Me, btnBacka, OKButton, 14)
        End With
    End Sub

    Private Sub GetDataFromGrid()
        Dim bAndrad As Boolean = False
        For n As Integer = 0 To Math.Min(GridEdit.NumberOfRows, clsLoadType_Base.Lista.Count) - 1
            Dim rad As clsLoadTypeRow = clsLoadType_Base.Lista(n)
            GridEdit.CurrentRow = n
            GridEdit.CurrentCol = 0
            If GridEdit.Txt <> "" And GridEdit.Txt <> rad.Desc Then
                rad.Desc = GridEdit.Txt
                bAndrad = True
            End If
            GridEdit.CurrentCol = 1
            bAndrad = rad.Modifierad(GridEdit.Bool) Or bAndrad
        Next
        If bAndrad Then
            cyraDex.Construction.Load.LoadType.Modifierad = True
            cyraDex.Construction.CheckModifierad(False)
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
End Class
