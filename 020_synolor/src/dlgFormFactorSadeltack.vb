''' <summary>
''' Shows the snow load alpha value with the my1 and my5 results read from the shared
''' cyraDex.Construction.Load.SnowLoad state. Skriv refreshes all three fields when the form is
''' shown and after alpha is validated, and OK only hides the dialog.
''' </summary>
Public Class dlgFormFactorSadeltack
    Private Sub dlgFormFactorSadeltack_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Skriv()
    End Sub

    Private Sub alpha1_Validating(ByVal sender As Object, ByVal e As System.EventArgs) Handles alpha1.Validating
        ' The validated alpha text is stored before Skriv runs, so the refreshed labels use the
        ' new value.
        alpha1.Text = cyraDex.Construction.Load.SnowLoad.Alpha.Validate(alpha1.Text, True)
        Skriv()
    End Sub

    Private Sub Skriv()
        With cyraDex.Construction
            alpha1.Text = cyraDex.Construction.Load.SnowLoad.Alpha.txt
            lblmy1Result.Text = .Load.SnowLoad.my1.ToString("0.00")
            lblmy4Result.Text = .Load.SnowLoad.my5.ToString("0.00")
        End With
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Hide()
    End Sub
End Class
