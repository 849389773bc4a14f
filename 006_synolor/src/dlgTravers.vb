' A wizard-style dialog for editing the start, stop and step values held by
' cyraDex.Construction.Travers. Each time the form becomes visible, it loads the three texts into
' the edit boxes and resets the status. Each box is validated through its matching value, and both
' buttons commit through SetIndataParam before hiding. Callers then read Status to decide where to
' go.
Option Strict Off
Option Explicit On


Public Class dlgTravers
    Inherits System.Windows.Forms.Form

    Private m_Status As enumDialogStatus

    Sub New()
        InitializeComponent()
    End Sub
    Private Sub dlgTravers_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        If Not Me.Visible Then Return
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        skriv()
        ' Only the two buttons change this, so any other way of closing reports a break.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub edtStart_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtStart.Validating
        ' The text returned by Validate replaces what was typed.
        edtStart.Text = cyraDex.Construction.Travers.xstart.Validate(edtStart.Text, e.Cancel)
    End Sub

    Private Sub edtStop_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtStop.Validating
        edtStop.Text = cyraDex.Construction.Travers.xStop.Validate(edtStop.Text, e.Cancel)
    End Sub

    Private Sub edtStep_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtStep.Validating
        edtStep.Text = cyraDex.Construction.Travers.xStep.Validate(edtStep.Text, e.Cancel)
    End Sub

    Private Sub skriv()
        Me.edtStart.Text = cyraDex.Construction.Travers.xstart.txt
        Me.edtStop.Text = cyraDex.Construction.Travers.xStop.txt
        Me.edtStep.Text = cyraDex.Construction.Travers.xStep.txt
    End Sub

    Private Sub OKButton_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        cyraDex.Construction.Travers.SetIndataParam()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub
    Private Sub btnBacka_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles btnBacka.Click
        ' Going back also commits, so edits survive returning to this step.
        cyraDex.Construction.Travers.SetIndataParam()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property
End Class
