''' <summary>
''' Shows and edits the base data held in cyraDex.Construction: slab thickness, storey height, strip
''' counts and lengths in X and Y, beam load type and Dmax direction. skriv copies model values into
''' the text boxes. Each Validating handler passes the typed text and e.Cancel to the model's
''' validator and writes the returned text back into the box. OK and Backa hide the form and record
''' eNext or ePrevious in Status for the caller. The three column buttons choose a default placement
''' and open dlgPelare on the matching entry.
''' </summary>
Public Class dlgGrunddata
	Private m_Status As enumDialogStatus

	Private Sub dlgGrunddata_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		skriv()
	End Sub

	Private Sub dlgGrunddata_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
		cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)

		' Both boxes mirror one enum value, so at most one is checked; a load type that is neither
		' leaves both unchecked.
		chkBjalklag.Checked = cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.FloorBeam
		chkTak.Checked = cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.RoofBeam

		' Only "X" or "Y" checks a radio button; any other Dmax value leaves both unchecked.
		rbtnDmaxX.Checked = cyraDex.Construction.Dmax.Value = "X"
		rbtnDmaxY.Checked = cyraDex.Construction.Dmax.Value = "Y"

		skriv()
		' Status is eBreak from each showing onward; only OK and Backa replace it, so any other
		' way of closing reports eBreak.
		m_Status = enumDialogStatus.eBreak
	End Sub

	Private Sub btnInner_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInner.Click
		cyraDex.Construction.PelarDimLista.mDefault = enumPelarPlacering.eInnerpelare
		edtPelarDim()
	End Sub

	Private Sub btnKant_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnKant.Click
		cyraDex.Construction.PelarDimLista.mDefault = enumPelarPlacering.eKantPelare
		edtPelarDim()
	End Sub

	Private Sub btnHorn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnHorn.Click
		cyraDex.Construction.PelarDimLista.mDefault = enumPelarPlacering.eHornPelare
		edtPelarDim()
	End Sub

	Private Sub edtPelarDim()
		' All three column buttons open dlgPelare at btnInner's position.
		Dim x As Single = btnInner.Left
		Dim y As Single = btnInner.Top

		' LoadDefault must come after the caller has set mDefault, so the dialog gets the entry
		' for the placement just chosen.
		dlgPelare.pPelarDim = cyraDex.Construction.PelarDimLista.LoadDefault()
		dlgPelare.bVisachkCalc = False
		cyraDex.frm.ShowDlgXY(Me, dlgPelare, x, y)
	End Sub

	Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
		Me.Hide()
		m_Status = enumDialogStatus.eNext
	End Sub

	Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBacka.Click
		Me.Hide()
		m_Status = enumDialogStatus.ePrevious
	End Sub

	Public Property Status() As enumDialogStatus
		Get
			Return m_Status
		End Get
		Set(ByVal Value As enumDialogStatus)
			m_Status = Value
		End Set
	End Property

	Private Sub rbtnDmaxX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rbtnDmaxX.Click
		' A click can arrive without the button being checked, so Dmax is written only when it is
		' checked.
		If rbtnDmaxX.Checked Then
			cyraDex.Construction.Dmax.Value = "X"
		End If
	End Sub

	Private Sub rbtnDmaxY_Click(ByVal sender As Object, ByVal e As EventArgs) Handles rbtnDmaxY.Click
		If rbtnDmaxY.Checked Then
			cyraDex.Construction.Dmax.Value = "Y"
		End If
	End Sub

	Private Sub chkTak_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkTak.Click
		' The load type is set whatever the box's new checked state is, then the text boxes are
		' refreshed from the model.
		cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.RoofBeam
		skriv()
	End Sub
	Private Sub chkBjalklag_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkBjalklag.Click
		cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.FloorBeam
		skriv()
	End Sub

	Private Sub edtPlattjocklek_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtPlattjocklek.Validating
		' Slab thickness uses the millimetre validator, matching the txtmm text that skriv shows.
		edtPlattjocklek.Text = cyraDex.Construction.Plattjocklek.Validatemm(edtPlattjocklek.Text, e.Cancel)
	End Sub
	Private Sub edtVaningsHojd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtVaningsHojd.Validating
		edtVaningsHojd.Text = cyraDex.Construction.VaningsHojd.Validate(edtVaningsHojd.Text, e.Cancel)
	End Sub

	Private Sub edtAntalBrytX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtAntalBrytX.Validating
		edtAntalBrytX.Text = cyraDex.Construction.Xstrimlalista.Antal.Validate(edtAntalBrytX.Text, e.Cancel)
	End Sub
	Private Sub edtAntalBrytY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtAntalBrytY.Validating
		edtAntalBrytY.Text = cyraDex.Construction.Ystrimlalista.Antal.Validate(edtAntalBrytY.Text, e.Cancel)
	End Sub
	Private Sub edtLengdX_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtLengdX.Validating
		edtLengdX.Text = cyraDex.Construction.Xstrimlalista.lengd.Validate(edtLengdX.Text, e.Cancel)
	End Sub
	Private Sub edtLengdY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtLengdY.Validating
		edtLengdY.Text = cyraDex.Construction.Ystrimlalista.lengd.Validate(edtLengdY.Text, e.Cancel)
	End Sub

	Private Sub skriv()
		' Only the text boxes are refreshed here; check boxes and radio buttons are set in Shown.
		edtPlattjocklek.Text = cyraDex.Construction.Plattjocklek.txtmm
		edtVaningsHojd.Text = cyraDex.Construction.VaningsHojd.txt
		edtAntalBrytX.Text = cyraDex.Construction.Xstrimlalista.Antal.txt
		edtAntalBrytY.Text = cyraDex.Construction.Ystrimlalista.Antal.txt

		edtLengdX.Text = cyraDex.Construction.Xstrimlalista.lengd.txt
		edtLengdY.Text = cyraDex.Construction.Ystrimlalista.lengd.txt
	End Sub
End Class
