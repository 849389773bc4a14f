Imports System.ComponentModel

''' <summary>
''' Snedställning: pelarlängd och antal pelare ger teta_x (Snedstallning.Calc). Varje fält skrivs
''' tillbaka till modellen när det lämnas, och teta_x räknas om.
''' </summary>
Public Class dlgSnedstallning

    ''' <summary>
    ''' The three boxes are refilled from the model each time the form is shown, since OK only hides
    ''' it.
    ''' </summary>
    Private Sub dlgSnedstallning_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        With cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning
            edtPelarLangd.Text = .PelarLangd.txt
            edtAntalPelare.Text = .AntalPelare.txt
            edtteta_x.Text = .teta_x.txt
        End With
    End Sub

    Private Sub edtPelarLangd_Validating(sender As Object, e As CancelEventArgs) Handles edtPelarLangd.Validating
        ' Validate returns the text put back in the box; Berakna runs after every validation, so
        ' teta_x is recomputed from the values just stored.
        edtPelarLangd.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning.PelarLangd.Validate(edtPelarLangd.Text, e.Cancel)
        Berakna()
    End Sub

    Private Sub edtAntalPelare_Validating(sender As Object, e As CancelEventArgs) Handles edtAntalPelare.Validating
        edtAntalPelare.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning.AntalPelare.Validate(edtAntalPelare.Text, e.Cancel)
        Berakna()
    End Sub

    Private Sub Berakna()
        cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning.Calc()
        edtteta_x.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning.teta_x.txt
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        ' Recalculates once more before hiding, so the shown teta_x matches the model when the
        ' dialog is left.
        Berakna()
        Me.Hide()
    End Sub

End Class
