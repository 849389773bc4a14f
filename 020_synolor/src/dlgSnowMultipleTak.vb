''' <summary>
''' Form that shows two angle entries held in cyraDex.Construction and the snow-load my3 result
''' derived from them. Load and each field's Validating handler run Skriv, which refreshes the text
''' boxes, stores the mean of the two values as the snow-load Alpha, and redisplays my3.
''' </summary>
Public Class dlgSnowMultipleTak

    Private Sub dlgSnowMultipleTak_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call Skriv()
    End Sub
    Private Sub Skriv()
        With cyraDex.Construction
            alpha1.Text = cyraDex.Construction.alpha1.txt
            alpha2.Text = cyraDex.Construction.alpha2.txt
            ' Alpha is set here before my3 is read on the next line; for example, 20 and 30 give
            ' 25.
            cyraDex.Construction.Load.SnowLoad.Alpha.num = (cyraDex.Construction.alpha1.num + cyraDex.Construction.alpha2.num) * 0.5
            lblmy2.Text = cyraDex.Construction.Load.SnowLoad.my3().ToString("0.00")
        End With
    End Sub
    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        ' Hiding keeps the form instance, so it can be shown again.
        Me.Hide()
    End Sub

    Private Sub alpha1_Validating(sender As Object, e As EventArgs) Handles alpha1.Validating
        ' The box shows whatever text Validate returns, and Skriv then recomputes with the new
        ' value.
        alpha1.Text = cyraDex.Construction.alpha1.Validate(alpha1.Text, True)
        Call Skriv()
    End Sub

    Private Sub alpha2_Validating(sender As Object, e As EventArgs) Handles alpha2.Validating
        alpha2.Text = cyraDex.Construction.alpha2.Validate(alpha2.Text, True)
        Call Skriv()
    End Sub
End Class
