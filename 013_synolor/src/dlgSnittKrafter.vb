''' <summary>
''' Dialog that loads values from shared cyraDex.Construction objects into text boxes, validates
''' each box as it loses focus, and records how the user left it. On Shown it fills the boxes
''' through skriv and sets Status to eBreak. OK and Backa each call the same three SetIndataParam
''' routines, hide the form and set Status to eNext or ePrevious, so the caller can read Status
''' afterwards to choose the next step.
''' </summary>
Public Class dlgSnittKrafter

    Private ToolTipText As New ToolTip

    ''' <summary>
    ''' Set to eBreak on Shown and changed only by the OK and Backa handlers or the Status setter.
    ''' </summary>
    Private m_Status As enumDialogStatus

    Private Sub dlgSnittKrafterBBK05_Load(ByVal sender As System.Object, ByVal e As EventArgs) Handles MyBase.Load
        'Tooltipps settings
        ToolTipText.AutomaticDelay = 250

        ToolTipText.SetToolTip(edtMsdBrott, cyraDex.Construction.SnittKrafter.SMd_ToolTipText)
        ToolTipText.SetToolTip(edtNsdBrott, cyraDex.Construction.SnittKrafter.SNd_ToolTipText)
        ToolTipText.SetToolTip(edtNexc, cyraDex.Construction.Tvarsnitt.Nexc_ToolTipText)
    End Sub
    Private Sub dlgSnittKrafterBBK05_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        skriv()
        ' Set after the boxes are filled, so closing the window without either button leaves
        ' Status at eBreak.
        m_Status = enumDialogStatus.eBreak
    End Sub
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Same calls in the same order as btnBacka_Click; only the resulting Status differs.
        cyraDex.Construction.SnittKrafter.SetIndataParam()
        cyraDex.Construction.Tvarsnitt.SetIndataParam()
        cyraDex.Construction.Armeringsmangd.SetIndataParam()
        ' Hide does not dispose the form, so the caller can still read Status.
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        cyraDex.Construction.SnittKrafter.SetIndataParam()
        cyraDex.Construction.Tvarsnitt.SetIndataParam()
        cyraDex.Construction.Armeringsmangd.SetIndataParam()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal Status As enumDialogStatus)
            m_Status = Status
        End Set
    End Property
    ''' <summary>
    ''' Each Validating handler hands e.Cancel to the validator and puts the returned text back into
    ''' the box.
    ''' </summary>
    Private Sub edtMsdBrott_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtMsdBrott.Validating
        edtMsdBrott.Text = cyraDex.Construction.SnittKrafter.SMdBrott.Validate(edtMsdBrott.Text, e.Cancel)
    End Sub
    Private Sub edtNsdBrott_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtNsdBrott.Validating
        edtNsdBrott.Text = cyraDex.Construction.SnittKrafter.SNdBrott.Validate(edtNsdBrott.Text, e.Cancel)
    End Sub
    Private Sub edtNexc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtNexc.Validating
        ' edtNexc is validated through SnittKrafter.en with the mm variant, while its tooltip on
        ' Load comes from Tvarsnitt.
        edtNexc.Text = cyraDex.Construction.SnittKrafter.en.Validatemm(edtNexc.Text, e.Cancel)
    End Sub
    Private Sub edtDOk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtDOk.Validating
        edtDOk.Text = cyraDex.Construction.Armeringsmangd.DOk.Validatemm(edtDOk.Text, e.Cancel)
    End Sub
    Private Sub edtDUk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtDUk.Validating
        edtDUk.Text = cyraDex.Construction.Armeringsmangd.DUk.Validatemm(edtDUk.Text, e.Cancel)
    End Sub
    ''' <summary>
    ''' The two As boxes use Validatebase and the D boxes Validatemm, matching the txt and txtmm
    ''' split in skriv.
    ''' </summary>
    Private Sub edtAsOK_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtAsOK.Validating
        edtAsOK.Text = cyraDex.Construction.Armeringsmangd.MangdOk.Validatebase(edtAsOK.Text, e.Cancel)
    End Sub
    Private Sub edtAsUK_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtAsUK.Validating
        edtAsUK.Text = cyraDex.Construction.Armeringsmangd.MangdUk.Validatebase(edtAsUK.Text, e.Cancel)
    End Sub

    ''' <summary>
    ''' Called only from Shown; the Nexc and D boxes get the mm text, the others the plain txt.
    ''' </summary>
    Private Sub skriv()
        edtMsdBrott.Text = cyraDex.Construction.SnittKrafter.SMdBrott.txt
        edtNsdBrott.Text = cyraDex.Construction.SnittKrafter.SNdBrott.txt
        edtNexc.Text = cyraDex.Construction.SnittKrafter.en.txtmm

        edtDOk.Text = cyraDex.Construction.Armeringsmangd.DOk.txtmm
        edtDUk.Text = cyraDex.Construction.Armeringsmangd.DUk.txtmm
        edtAsOK.Text = cyraDex.Construction.Armeringsmangd.MangdOk.txt
        edtAsUK.Text = cyraDex.Construction.Armeringsmangd.MangdUk.txt
    End Sub

End Class
