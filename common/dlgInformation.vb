''' <summary>
''' Arkiv > Information: the project, position and description of the calculation, kept in the
''' input file (eId_Projekt, eId_Position, eId_Beskrivning), and who calculates it (kept for the
''' user). OK keeps the entries, Avbryt leaves them as they were.
''' </summary>
Public Class dlgInformation

    Private Sub dlgInformation_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        edtProjekt.Text = cyraDex.Info.Projekt
        edtPosition.Text = cyraDex.Info.Position
        edtBeskrivning.Text = cyraDex.InputParam.GetIndataParamText(enumInPar.eId_Beskrivning)
        edtBeraknadAv.Text = cyraDex.Info.BeraknadAv
        edtProjekt.Focus()
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        cyraDex.Info.Projekt = edtProjekt.Text
        cyraDex.Info.Position = edtPosition.Text
        cyraDex.InputParam.SetIndataParamText(enumInPar.eId_Beskrivning, edtBeskrivning.Text)
        cyraDex.Info.BeraknadAv = edtBeraknadAv.Text
        Me.Hide()
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        Me.Hide()
    End Sub
End Class
