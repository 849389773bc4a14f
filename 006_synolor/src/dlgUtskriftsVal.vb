''' <summary>
''' The print options: the combination whose moment and shear the printed diagrams show, and the
''' one of the printed deflection (clsLoadCombFile.ULS_base_1 and SLS_base_1).
''' </summary>
Public Class dlgUtskriftsVal

    Private Sub dlgUtskriftsVal_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        cmbULS.Items.Clear()
        cmbSLS.Items.Clear()
        For i As Integer = 1 To clsLoadCombFile.list.Count
            cmbULS.Items.Add(i & " " & clsLoadCombFile.list(i - 1).desc)
            cmbSLS.Items.Add(i & " " & clsLoadCombFile.list(i - 1).desc)
        Next
        cmbULS.SelectedIndex = clsLoadCombFile.ULS_base_1 - 1
        cmbSLS.SelectedIndex = clsLoadCombFile.SLS_base_1 - 1
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        If cmbULS.SelectedIndex >= 0 Then clsLoadCombFile.ULS_base_1 = cmbULS.SelectedIndex + 1
        If cmbSLS.SelectedIndex >= 0 Then clsLoadCombFile.SLS_base_1 = cmbSLS.SelectedIndex + 1
        cyraDex.Construction.SnittKrafter.Update()
        Me.Hide()
    End Sub

    Private Sub CancelBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelBtn.Click
        Me.Hide()
    End Sub
End Class
