''' <summary>
''' One node: its coordinates, its support (held in x, z and rotation y) and its springs. Every
''' field is written straight into Knut.
''' </summary>
Public Class dlgKnutpunkt
    ''' <summary>
    ''' Must be set before the form is shown, since Shown reads it at once; every handler then
    ''' writes to this node directly, so each edit takes effect as it is made rather than when OK is
    ''' pressed.
    ''' </summary>
    Public Property Knut As clsKnut

    Private Sub dlgKnutpunkt_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Set in Load, so the caption is fixed once for this form instance and not refreshed on
        ' later shows.
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang
    End Sub

    Private Sub dlgKnutpunkt_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Me.Text = "Knut " & Knut.ID_base_1
        edtX.Text = Knut.xKrd.txt
        edtZ.Text = Knut.zKrd.txt
        ' Setting Checked raises CheckedChanged only when the value differs, and the handlers then
        ' write back the same value just read from Knut, so filling the form leaves the node
        ' unchanged.
        chkX.Checked = Knut.OmUpplX
        chkZ.Checked = Knut.OmUpplZ
        chkY.Checked = Knut.OmUpplY
        edtFjaderX.Text = Knut.FjaderX.txt
        edtFjaderZ.Text = Knut.FjaderZ.txt
        edtFjaderY.Text = Knut.FjaderY.txt
    End Sub

    Private Sub edtX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtX.Validating
        ' The edit's text and e.Cancel are handed to xKrd.Validate, and the box then takes the
        ' text Validate returns; the Z coordinate below follows the same pattern.
        edtX.Text = Knut.xKrd.Validate(edtX.Text, e.Cancel)
    End Sub
    Private Sub edtZ_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtZ.Validating
        edtZ.Text = Knut.zKrd.Validate(edtZ.Text, e.Cancel)
    End Sub
    ''' <summary>Springs are shown per mm and per ‰ (the base of their clsFlyttal) and kept per m and per radian.</summary>
    Private Sub edtFjaderX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtFjaderX.Validating
        ' Uses Validatebase where the coordinates use Validate; the Z and Y springs follow the
        ' same call.
        edtFjaderX.Text = Knut.FjaderX.Validatebase(edtFjaderX.Text, e.Cancel)
    End Sub
    Private Sub edtFjaderZ_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtFjaderZ.Validating
        edtFjaderZ.Text = Knut.FjaderZ.Validatebase(edtFjaderZ.Text, e.Cancel)
    End Sub
    Private Sub edtFjaderY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtFjaderY.Validating
        edtFjaderY.Text = Knut.FjaderY.Validatebase(edtFjaderY.Text, e.Cancel)
    End Sub

    Private Sub chkX_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkX.CheckedChanged
        ' Written to Knut on every tick, so a support change stays on the node even if the dialog
        ' is left without OK.
        Knut.OmUpplX = chkX.Checked
    End Sub
    Private Sub chkZ_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkZ.CheckedChanged
        Knut.OmUpplZ = chkZ.Checked
    End Sub
    Private Sub chkY_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkY.CheckedChanged
        Knut.OmUpplY = chkY.Checked
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        ' OK only hides: nothing is copied here, because every field was already written to Knut
        ' when it was validated or ticked.
        Me.Hide()
    End Sub
End Class
