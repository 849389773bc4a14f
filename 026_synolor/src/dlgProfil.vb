''' <summary>Sektionsdata för den aktuella profilen (Construction.Section).</summary>
Public Class dlgProfil

    ''' <summary>
    ''' Fills the list each time the dialog is shown, so it always follows the profile that is
    ''' current in Construction.Section at that moment. The rows are cleared first so that showing
    ''' the dialog again does not add them twice.
    ''' </summary>
    Private Sub dlgProfil_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim p As clsSteelProfile = cyraDex.Construction.Section
        Me.Text = "Sektionsdata " & p.Desc
        lstData.Items.Clear()
        Rad("Höjd, h", p.h, "mm", "0.0")
        Rad("Bredd, b", p.b, "mm", "0.0")
        Rad("Livtjocklek, tw", p.tw, "mm", "0.0")
        Rad("Flänstjocklek, tf", p.tf, "mm", "0.0")
        Rad("Radie, r", p.r, "mm", "0.0")
        Rad("Area, A", p.Area_mm2, "mm²", "0")
        Rad("Vikt, G", p.Vikt_kgm, "kg/m", "0.0")
        ' Large section values are divided down to the unit given in the third column. For
        ' example, an Iy of 23,000,000 mm⁴ is divided by 1,000,000 and shown as 23.00 with the
        ' unit 10⁶ mm⁴.
        Rad("Tröghetsmoment, Iy", p.Iy_mm4 / 1000000.0F, "10⁶ mm⁴", "0.00")
        Rad("Böjmotstånd, Wel,y", p.Wely_mm3 / 1000.0F, "10³ mm³", "0.0")
        Rad("Plastiskt böjmotstånd, Wpl,y", p.Wply_mm3 / 1000.0F, "10³ mm³", "0.0")
        Rad("Tröghetsmoment, Iz", p.Iz_mm4 / 1000000.0F, "10⁶ mm⁴", "0.00")
        Rad("Böjmotstånd, Wel,z", p.Welz_mm3 / 1000.0F, "10³ mm³", "0.0")
        Rad("Plastiskt böjmotstånd, Wpl,z", p.Wplz_mm3 / 1000.0F, "10³ mm³", "0.0")
        Rad("Vridstyvhet, It", p.It_mm4 / 1000.0F, "10³ mm⁴", "0.0")
        Rad("Välvstyvhet, Iw", p.Iw_mm6 / 1.0E+9F, "10⁹ mm⁶", "0.0")
        Rad("Skjuvarea, Av,z", p.Avz_mm2, "mm²", "0")
        Rad("Mantelyta, Am", p.F_m2m, "m²/m", "0.000")
        Rad("Profilfaktor, Am/V", p.AmV, "1/m", "0")
    End Sub

    ''' <summary>
    ''' Adds one row with three columns: the label, the value formatted with sFormat, and the unit.
    ''' </summary>
    Private Sub Rad(ByVal sText As String, ByVal fTal As Single, ByVal sEnhet As String, ByVal sFormat As String)
        lstData.Items.Add(New ListViewItem({sText, fTal.ToString(sFormat), sEnhet}))
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        ' Hides the form instead of closing it, so the same form instance can be shown again.
        Me.Hide()
    End Sub
End Class
