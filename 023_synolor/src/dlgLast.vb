''' <summary>
''' Shows and edits the load on a high-beam node. The caller must set the Shared node field before
''' showing the dialog. Shown fills the box from NodeForce.num. Validating replaces the text with
''' NodeForce.Validate's result and may cancel. OK only closes the dialog.
''' </summary>
Public Class dlgLast

    Friend Shared node As clsHighBeamNode
    Private m_Status As enumDialogStatus

    Private Sub dlgLast_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang()
        skriv()
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub edtLast_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtLast.Validating
        edtLast.Text = node.NodeForce.Validate(edtLast.Text, e.Cancel)
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Public Sub skriv()
        edtLast.Text = node.NodeForce.num
    End Sub

End Class
