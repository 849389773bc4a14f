' Edits a construction's system data: the plate edge distances from the origin, pile spacing, edge
' distance and two flags (plan and different stiffness). When the dialog is shown it loads every
' control from cyraDex.Construction and sets its status to eBreak. Each text box is run through
' the matching field's Validate as it loses focus. OK and Back both copy the checkboxes back, mark
' the input as modified and hide the dialog. The caller then reads Status to choose the next step.
Option Strict Off
Option Explicit On

Imports System.ComponentModel

Public Class dlgSystemdata
    ''' <summary>
    ''' Tells the caller how the dialog was left; it stays eBreak unless OK or Back is pressed.
    ''' </summary>
    Private m_Status As enumDialogStatus
    Private ToolTipText As ToolTip = New ToolTip 

    Private Sub dlgSystemdata_Shown(ByVal sender As Object, _
                ByVal e As System.EventArgs) Handles MyBase.Shown

        cyraDex.frm.SetOkAndBackaButton((OKButton), (btnBacka), Nothing)

        ' Only the checkboxes are copied back, through GetButtons; the text boxes are handled by
        ' their Validating handlers.
        chkPlan.Checked = cyraDex.Construction.Plan.Value
        chkDifferentStiffnes.Checked = cyraDex.Construction.DifferentStiffnes.Value

        ToolTipText.SetToolTip(chkDifferentStiffnes, "Om det skall vara olika påstyvhet för dragna och tryckta pålar")

        ' Set up the delays for the ToolTip.
        ToolTipText.AutomaticDelay = 250
        ' Set up the ToolTip text for the Object.
        ToolTipText.SetToolTip(edtx_vanster, "avstånd mellan vänster plattkant och origo")
        ToolTipText.SetToolTip(edtx_hoger, "avstånd mellan höger plattkant och origo")
        ToolTipText.SetToolTip(edty_uppe, "avstånd mellan övre plattkant och origo")
        ToolTipText.SetToolTip(edty_nere, "avstånd mellan undre plattkant och origo")

        ' Runs on every showing, so the fields are refilled from the model and the status is reset
        ' to eBreak each time the dialog is reused.
        Skriv()
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub edtx_vanster_Validating(ByVal sender As System.Object, _
                                        ByVal e As System.ComponentModel.CancelEventArgs) _
               Handles edtx_vanster.Validating
        ' The box text is replaced by whatever Validate returns, and e.Cancel is passed along to
        ' it; the other five handlers repeat this pattern.
        edtx_vanster.Text = cyraDex.Construction.x_vanster.Validate(edtx_vanster.Text, e.Cancel)
    End Sub

    Private Sub edtx_hoger_Validating(ByVal sender As System.Object, _
                                      ByVal e As System.ComponentModel.CancelEventArgs) _
                   Handles edtx_hoger.Validating
        edtx_hoger.Text = cyraDex.Construction.x_hoger.Validate(edtx_hoger.Text, e.Cancel)
    End Sub

    Private Sub edty_uppe_Validating(ByVal sender As System.Object, _
                                     ByVal e As System.ComponentModel.CancelEventArgs) _
               Handles edty_uppe.Validating
        edty_uppe.Text = cyraDex.Construction.y_uppe.Validate(edty_uppe.Text, e.Cancel)
    End Sub

    Private Sub edty_nere_Validating(ByVal sender As System.Object, _
                                     ByVal e As System.ComponentModel.CancelEventArgs) _
               Handles edty_nere.Validating
        edty_nere.Text = cyraDex.Construction.y_nere.Validate(edty_nere.Text, e.Cancel)
    End Sub

    Private Sub edtPalAvstand_Validating(ByVal sender As System.Object, _
                                         ByVal e As System.ComponentModel.CancelEventArgs) _
               Handles edtPalAvstand.Validating
        edtPalAvstand.Text = cyraDex.Construction.PalAvstand.Validate(edtPalAvstand.Text, e.Cancel)
    End Sub

    Private Sub edtKantAvstand_Validating(ByVal sender As System.Object, _
                                          ByVal e As System.ComponentModel.CancelEventArgs) _
               Handles edtKantAvstand.Validating
        edtKantAvstand.Text = cyraDex.Construction.KantAvstand.Validate(edtKantAvstand.Text, e.Cancel)
    End Sub

    ''' <summary>
    ''' Fills the six numeric boxes from each field's txt, the same values the Validating handlers
    ''' check.
    ''' </summary>
    Private Sub Skriv()

        edtx_vanster.Text = cyraDex.Construction.x_vanster.txt
        edtx_hoger.Text = cyraDex.Construction.x_hoger.txt
        edty_uppe.Text = cyraDex.Construction.y_uppe.txt
        edty_nere.Text = cyraDex.Construction.y_nere.txt

        edtPalAvstand.Text = cyraDex.Construction.PalAvstand.txt
        edtKantAvstand.Text = cyraDex.Construction.KantAvstand.txt
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles OKButton.Click
        ' The checkboxes are saved before hiding, and the input is flagged as modified even if
        ' nothing was changed.
        GetButtons()
        cyraDex.Construction.IndataModifierad = enumPalGruppData.eSystemdata
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    ''' <summary>
    ''' Saves exactly as OK does; only the status differs (ePrevious instead of eNext).
    ''' </summary>
    Private Sub btnBacka_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnBacka.Click
        GetButtons()
        cyraDex.Construction.IndataModifierad = enumPalGruppData.eSystemdata
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    ''' <summary>
    ''' Read by the caller after the dialog hides.
    ''' </summary>
    Public Property Status() As enumDialogStatus
        Get
            Return (m_Status)
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property

    ''' <summary>
    ''' Writes the two checkbox states into the model; it is called only by OK and Back.
    ''' </summary>
    Sub GetButtons()
        cyraDex.Construction.Plan.Value = chkPlan.Checked
        cyraDex.Construction.DifferentStiffnes.Value = chkDifferentStiffnes.Checked
    End Sub
End Class
