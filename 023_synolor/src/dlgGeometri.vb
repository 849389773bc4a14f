''' <summary>
''' Edits the height, width, thickness, z and l1 values of a high-beam geometry object through five
''' text boxes. The caller sets the public geometry field before showing the dialog. Each Validating
''' handler puts back the text that the value's Validatemm returns, and Validatemm can set e.Cancel
''' to keep focus on the box. On OK, l1 is passed to the current high beam only if its Modifierad
''' check returns True.
''' </summary>
Public Class dlgGeometri

    Public geometry As clsHighBeamGeometry
    Private m_Status As enumDialogStatus

    Private Sub dlgGeometri_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang()
        ' The upper limit for L1 is L minus one, read once when the dialog is shown (num is in
        ' m, so L = 3 m gives at most 2 m). Editing L later in this dialog does not update it.
        geometry.l1.MaxTal = geometry.b.num - 1
        ' The L1 box can be edited only when GetCCCMiddle returns True for the current l1 value.
        edtL1.Enabled = cyraDex.Construction.HighBeamFileInfo.CurrentHighBeam.GetCCCMiddle(geometry.l1.num)
        ' The result is discarded here; the same call in OKButton_Click decides whether l1 is sent
        ' on.
        geometry.l1.Modifierad()
        m_Status = enumDialogStatus.eBreak
        skriv()
    End Sub

    Private Sub edtHeight_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtHeight.Validating
        edtHeight.Text = geometry.h.Validatemm(edtHeight.Text, e.Cancel)
        ' Only height and width report geometry changes to the current high beam, and they report
        ' even when validation cancels.
        cyraDex.Construction.HighBeamFileInfo.CurrentHighBeam.ModifieradGeometri()
    End Sub
    Private Sub edtWidth_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtWidth.Validating
        edtWidth.Text = geometry.b.Validatemm(edtWidth.Text, e.Cancel)
        cyraDex.Construction.HighBeamFileInfo.CurrentHighBeam.ModifieradGeometri()
    End Sub
    Private Sub edtThickness_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtThickness.Validating
        edtThickness.Text = geometry.t.Validatemm(edtThickness.Text, e.Cancel)
    End Sub
    Private Sub edtz_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtz.Validating
        edtz.Text = geometry.z.Validatemm(edtz.Text, e.Cancel)
    End Sub
    Private Sub edtl1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtL1.Validating
        edtL1.Text = geometry.l1.Validatemm(edtL1.Text, e.Cancel)
    End Sub
    Public Sub skriv()
        edtHeight.Text = geometry.h.txtmm
        edtWidth.Text = geometry.b.txtmm
        edtThickness.Text = geometry.t.txtmm
        edtz.Text = geometry.z.txtmm
        edtL1.Text = geometry.l1.txtmm
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        If geometry.l1.Modifierad() Then
            cyraDex.Construction.HighBeamFileInfo.CurrentHighBeam.ModifieradCCC(geometry.l1.nummm)
        End If
        Me.Close()
    End Sub

End Class
