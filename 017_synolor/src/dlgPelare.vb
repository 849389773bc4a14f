''' <summary>
''' A dialog that edits a clsPelarDim in place, so pPelarDim must be set before it is shown. Load
''' fills the combo from Skjuv, and Shown sets the radio buttons and checkbox from the object before
''' skriv displays its values. Each Click or Validating handler writes straight back to pPelarDim.
''' OK only hides the form, so the caller reads the results from pPelarDim afterwards.
''' </summary>
Public Class dlgPelare
    Public Property pPelarDim As clsPelarDim
    ''' <summary>
    ''' Only affects whether chkCalc is visible, and is read in Shown, so it must be set before
    ''' showing.
    ''' </summary>
    Public Property bVisachkCalc As Boolean = True

    Private Sub dlgPelare_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbSkjuv.Items.Clear()
        ' Items are inserted at positions 0 to Antal-1. When Antal is 0 the range is 0 To -1, and
        ' the combo stays empty.
        For Index As Short = 0 To CShort(pPelarDim.Skjuv.Antal - 1)
            cmbSkjuv.Items.Insert(Index, pPelarDim.Skjuv(Index))
        Next
    End Sub

    Private Sub dlgPelare_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown
        ' A Typ other than "R" or "C" leaves both buttons unchecked.
        rbtnRektangular.Checked = (pPelarDim.Typ.Value = "R")
        rbtnCirkular.Checked = (pPelarDim.Typ.Value = "C")
        chkCalc.Checked = pPelarDim.bCalc
        chkCalc.Visible = bVisachkCalc
        skriv()
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Hide()
    End Sub

    Private Sub chkCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCalc.Click
        pPelarDim.bCalc = chkCalc.Checked
    End Sub

    Private Sub rbtnRektangular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnRektangular.Click
        If rbtnRektangular.Checked Then
            pPelarDim.Typ.Value = "R"
        End If
        ' Refreshes every field, so frameRektangular follows the new type.
        skriv()
    End Sub

    Private Sub rbtnCirkular_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnCirkular.Click
        If rbtnCirkular.Checked Then
            pPelarDim.Typ.Value = "C"
        End If
        skriv()
    End Sub

    Private Sub cmbSkjuv_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbSkjuv.Validating
        ' With no selection, SelectedIndex is -1 and is stored as is, and leaving the combo is
        ' never blocked.
        pPelarDim.Skjuv.Index = cmbSkjuv.SelectedIndex
        e.Cancel = False
    End Sub

    Private Sub edtPlattjocklek_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtPlattjocklek.Validating
        ' The text returned by Validatemm replaces what was typed, with e.Cancel passed along to
        ' it. The next three handlers repeat this pattern.
        edtPlattjocklek.Text = pPelarDim.Plattjocklek.Validatemm(edtPlattjocklek.Text, e.Cancel)
    End Sub

    Private Sub edtCmattRed_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtCmattRed.Validating
        edtCmattRed.Text = pPelarDim.Du.Validatemm(edtCmattRed.Text, e.Cancel)
    End Sub

    Private Sub edtBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBx.Validating
        edtBx.Text = pPelarDim.Bx.Validatemm(edtBx.Text, e.Cancel)
    End Sub

    Private Sub edtBy_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBy.Validating
        edtBy.Text = pPelarDim.By.Validatemm(edtBy.Text, e.Cancel)
    End Sub

    Private Sub skriv()
        cmbSkjuv.Text = pPelarDim.Skjuv.text
        edtPlattjocklek.Text = pPelarDim.Plattjocklek.txtmm
        edtCmattRed.Text = pPelarDim.Du.txtmm
        edtBx.Text = pPelarDim.Bx.txtmm
        ' By is written even when its frame is hidden for type "C".
        frameRektangular.Visible = (pPelarDim.Typ.Value = "R")
        edtBy.Text = pPelarDim.By.txtmm
    End Sub
End Class
