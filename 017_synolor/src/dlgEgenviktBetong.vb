''' <summary>
''' The self-weight of a concrete slab: thickness (mm, from the slab) times the unit weight of
''' reinforced concrete (kN/m³). OK writes the product (kN/m²) to Load.Floor.Egentyngd, which
''' dlgYtlast then takes as Gk; Avbryt leaves it.
''' </summary>
Public Class dlgEgenviktBetong
    Private Tjocklek As New clsFlyttal(0, 9.99, "####0", 0.25)
    Private Tunghet As New clsFlyttal(20, 30, "#0.0", 25)

    Private Sub dlgEgenviktBetong_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Tjocklek.num = cyraDex.Construction.Plattjocklek.num
        edtTjocklek.Text = Tjocklek.txtmm
        edtTunghet.Text = Tunghet.txt
        Visa()
    End Sub

    Private Sub Visa()
        lblEgentyngdVarde.Text = (Tjocklek.num * Tunghet.num).ToString("0.00")
    End Sub

    Private Sub edtTjocklek_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtTjocklek.Validating
        edtTjocklek.Text = Tjocklek.Validatemm(edtTjocklek.Text, e.Cancel)
        Visa()
    End Sub

    Private Sub edtTunghet_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtTunghet.Validating
        edtTunghet.Text = Tunghet.Validate(edtTunghet.Text, e.Cancel)
        Visa()
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        cyraDex.Construction.Load.Floor.Egentyngd.num = Tjocklek.num * Tunghet.num
        ' Read-and-reset, so the floor does not count as changed and the area loads are not generated anew.
        cyraDex.Construction.Load.Floor.Egentyngd.Modifierad()
        Me.Hide()
    End Sub

    Private Sub btnAvbryt_Click(sender As Object, e As EventArgs) Handles btnAvbryt.Click
        Me.Hide()
    End Sub
End Class
