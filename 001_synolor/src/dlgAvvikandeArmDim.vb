' Lets the user switch on a deviating bar diameter for the second upper and lower reinforcement
' layers and edit those two diameters. On load the checkbox mirrors the stored flag, where any
' nonzero lValue counts as checked, and skriv enables and fills the two fields from the stored
' diameters. Status is set to eBreak once the form is shown; OK and back both call SetIndataParam,
' hide the form and record eNext or ePrevious, so Status stays eBreak only if neither button ended
' the dialog.
Imports System.ComponentModel

Public Class dlgAvvikandeArmDim
    Private m_Status As enumDialogStatus

    Private Sub dlgAvvikandeArmDim_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cyraDex.frm.SetOkAndBackaButton(Me.OKButton, Me.btnBacka, Nothing)
        Me.chkArmeringAvvikandeDiam.Checked = cyraDex.Construction.BetongMaterial.ArmeringAvvikandeDiam.lValue <> 0
        skriv()
    End Sub

    Private Sub dlgAvvikandeArmDim_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Resetting here means a value set on Status before showing is overwritten.
        m_Status = enumDialogStatus.eBreak
    End Sub


    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        cyraDex.Construction.BetongMaterial.SetIndataParam()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        cyraDex.Construction.BetongMaterial.SetIndataParam()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    Property Status() As enumDialogStatus
        Get
            Status = m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    Private Sub chkArmeringAvvikandeDiam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkArmeringAvvikandeDiam.Click
        ' IIf yields 1 or 0 as Object, and CType turns these into True or False.
        cyraDex.Construction.BetongMaterial.ArmeringAvvikandeDiam.Value = CType(IIf(Me.chkArmeringAvvikandeDiam.Checked, 1, 0), Boolean)
        skriv()
    End Sub

    Private Sub edtDiamOklag2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtDiamOklag2.Validating
        ' The text returned by Validatemm replaces what the user typed.
        edtDiamOklag2.Text = cyraDex.Construction.BetongMaterial.ArmeringOkLag2.diam.Validatemm(edtDiamOklag2.Text, e.Cancel)
    End Sub

    Private Sub edtDiamUklag2_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtDiamUklag2.Validating
        edtDiamUklag2.Text = cyraDex.Construction.BetongMaterial.ArmeringUkLag2.diam.Validatemm(edtDiamUklag2.Text, e.Cancel)
    End Sub

    Private Sub skriv()
        Dim aDiamEnabled As Boolean = cyraDex.Construction.BetongMaterial.ArmeringAvvikandeDiam.Value
        Me.edtDiamOklag2.Enabled = aDiamEnabled
        Me.edtDiamUklag2.Enabled = aDiamEnabled
        ' When the flag is off the fields are only disabled, so their previous text remains
        ' visible.
        If aDiamEnabled Then
            Me.edtDiamOklag2.Text = cyraDex.Construction.BetongMaterial.ArmeringOkLag2.diam.txtmm
            Me.edtDiamUklag2.Text = cyraDex.Construction.BetongMaterial.ArmeringUkLag2.diam.txtmm
        End If
    End Sub

End Class
