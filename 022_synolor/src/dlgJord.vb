' A dialog for the Jord values: on show it fills the text boxes from cyraDex.Construction.Jord,
' and it checks each edit through that member's Validate. Shown clears the delete flag, loads the
' boxes through skriv and sets Status to eBreak. OK, Backa and Delete each hide the form rather
' than close it. The caller can then read Status and Delete to learn how the dialog was left.
Option Strict Off
Option Explicit On
Partial Public Class dlgJord

#Region "Private Variables"

	''' <summary>
	''' Reset to eBreak on each show, and changed only by OK (eNext), Backa (ePrevious) or the
	''' Status setter.
	''' </summary>
	Private m_Status As enumDialogStatus
	''' <summary>
	''' Cleared on each show and set only by the delete button, so a stale true from an earlier
	''' showing cannot leak through Delete.
	''' </summary>
	Private m_bDelete As Boolean

#End Region

#Region "Public Functions"

	Public WriteOnly Property DeleteButton_Visible() As Boolean
		Set(Value As Boolean)
			btnDelete.Visible = Value
		End Set
	End Property

#End Region

#Region "Events"

	Private Sub dlgJord_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
		cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
		m_bDelete = False
		skriv()
		' eBreak is the result unless OK or Backa is pressed afterwards.
		m_Status = enumDialogStatus.eBreak
	End Sub

	Private Sub edtDz_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtDz.Validating
		' Each of the nine Validating handlers puts the text returned by its Jord member's
		' Validate back into the box, and hands e.Cancel to that call.
		edtDz.Text = cyraDex.Construction.Jord.dz.Validate(edtDz.Text, e.Cancel)
	End Sub

	Private Sub edtFik_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtFik.Validating
		edtFik.Text = cyraDex.Construction.Jord.Fik.Validate(edtFik.Text, e.Cancel)
	End Sub

	Private Sub edtYmfi_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYmfi.Validating
		edtYmfi.Text = cyraDex.Construction.Jord.Ymfi.Validate(edtYmfi.Text, e.Cancel)
	End Sub

	Private Sub edtCk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtCk.Validating
		edtCk.Text = cyraDex.Construction.Jord.Ck.Validate(edtCk.Text, e.Cancel)
	End Sub

	Private Sub edtYmc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYmc.Validating
		edtYmc.Text = cyraDex.Construction.Jord.Ymc.Validate(edtYmc.Text, e.Cancel)
	End Sub

	Private Sub edtEk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtEk.Validating
		edtEk.Text = cyraDex.Construction.Jord.Ek.Validate(edtEk.Text, e.Cancel)
	End Sub

	Private Sub edtYme_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYme.Validating
		edtYme.Text = cyraDex.Construction.Jord.Yme.Validate(edtYme.Text, e.Cancel)
	End Sub

	Private Sub edtY_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtY.Validating
		edtY.Text = cyraDex.Construction.Jord.y.Validate(edtY.Text, e.Cancel)
	End Sub

	Private Sub edtYm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYm.Validating
		edtYm.Text = cyraDex.Construction.Jord.Ym.Validate(edtYm.Text, e.Cancel)
	End Sub

	Private Sub OKButton_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles OKButton.Click

		' Hide keeps the instance alive so Status and Delete can still be read.
		Me.Hide()
		m_Status = enumDialogStatus.eNext
	End Sub

	Private Sub btnBacka_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles btnBacka.Click

		Me.Hide()
		m_Status = enumDialogStatus.ePrevious
	End Sub

	Public Property Status() As enumDialogStatus
		Get
			Status = m_Status
		End Get
		Set(ByVal Value As enumDialogStatus)
			m_Status = Value
		End Set
	End Property

	''' <summary>
	''' Status is not changed here, so after a delete it stays eBreak from Shown.
	''' </summary>
	Private Sub btnDelete_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles btnDelete.Click
		m_bDelete = True
		Me.Hide()
	End Sub

	Public Function Delete() As Boolean
		Delete = m_bDelete
	End Function

#End Region

	''' <summary>
	''' Copies each Jord member's txt into the box that the matching Validating handler checks.
	''' </summary>
	Private Sub skriv()
		With cyraDex.Construction.Jord
			edtDz.Text = .dz.txt
			edtFik.Text = .Fik.txt
			edtYmfi.Text = .Ymfi.txt
			edtCk.Text = .Ck.txt
			edtYmc.Text = .Ymc.txt
			edtEk.Text = .Ek.txt
			edtYme.Text = .Yme.txt
			edtY.Text = .y.txt
			edtYm.Text = .Ym.txt
		End With
	End Sub

End Class
