' Edits a shared node: Shown loads the checkbox from node.Calca and calls skriv to fill the boxes,
' each Validating handler routes its box through the matching node field's Validatemm, and OK
' writes back only the checkbox. The shared node must be set before the dialog is shown, because
' every handler reads it.
Option Strict On
Option Explicit On
Public Class dlgCCCNod
    Friend Shared node As clsHighBeamNode
    Dim m_Status As enumDialogStatus
    Sub New()
        InitializeComponent()
    End Sub
    Private Sub dlgCCTNod_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang
        ' This is set before skriv runs, because skriv reads the checkbox to decide whether the a2
        ' and a3 boxes are enabled.
        chka2a3Cal.Checked = node.Calca.Value
        m_Status = enumDialogStatus.eBreak
        skriv()
    End Sub

    Private Sub a2a3Cal_Click(sender As Object, e As EventArgs) Handles chka2a3Cal.Click
        skriv()
    End Sub

    Private Sub edta1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edta1.Validating
        ' Validatemm receives the text and e.Cancel and returns the text to display; the a2, a3
        ' and u handlers work the same way.
        edta1.Text = node.lupplag.Validatemm(edta1.Text, e.Cancel)
    End Sub

    Private Sub edta2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edta2.Validating
        edta2.Text = node.a2.Validatemm(edta2.Text, e.Cancel)
    End Sub

    Private Sub edta3_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edta3.Validating
        edta3.Text = node.a3.Validatemm(edta3.Text, e.Cancel)
    End Sub

    Private Sub edtu_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtu.Validating
        edtu.Text = node.u.Validatemm(edtu.Text, e.Cancel)
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        node.Calca.Value = chka2a3Cal.Checked
        Me.Close()
    End Sub

    Sub skriv()

        edta2.Enabled = Not chka2a3Cal.Checked
        edta3.Enabled = Not chka2a3Cal.Checked
        edta1.Text = node.lupplag.txtmm
        ' When the box is checked, a2 and a3 are left blank instead of showing the node's values.
        If chka2a3Cal.Checked = True Then
            edta2.Text = ""
            edta3.Text = ""
        Else
            edta2.Text = node.a2.txtmm
            edta3.Text = node.a3.txtmm
        End If
        edtu.Text = node.u.txtmm
    End Sub

End Class
