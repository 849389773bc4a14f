' Edits a shared node's three millimetre fields and its Calca flag. On show, the dialog loads the
' button caption and the flag, then skriv fills the text boxes from the node. Each box writes back
' through its field's Validatemm, and skriv greys out and blanks the second box while Calca is
' set.
Option Strict On
Option Explicit On
Public Class dlgCCTNod
    ''' <summary>
    ''' Shared, so it must be assigned before the dialog is shown, since every handler reads it.
    ''' </summary>
    Friend Shared node As clsHighBeamNode
    Private m_Status As enumDialogStatus


    Private Sub dlgCCTNod_Shown(sender As Object, e As System.EventArgs) Handles MyBase.Shown
        OKButton.Text = basCyraDex.cyraDex.frm.OKButtonCaptionStang()
        chkCal.Checked = node.Calca.Value
        m_Status = enumDialogStatus.eBreak
        skriv()
    End Sub

    Private Sub chkCal_Click(sender As Object, e As System.EventArgs) Handles chkCal.Click
        ' Stored at once so skriv can switch edta2 on or off.
        node.Calca.Value = chkCal.Checked
        skriv()
    End Sub


    Private Sub edta1_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edta1.Validating
        ' Validatemm returns the text to show and can set e.Cancel to keep focus here.
        edta1.Text = node.lupplag.Validatemm(edta1.Text, e.Cancel)
    End Sub
    Private Sub edta2_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edta2.Validating
        edta2.Text = node.a2.Validatemm(edta2.Text, e.Cancel)
    End Sub
    Private Sub edtu_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtu.Validating
        edtu.Text = node.u.Validatemm(edtu.Text, e.Cancel)
    End Sub
    Private Sub OKButton_Click(sender As System.Object, e As System.EventArgs) Handles OKButton.Click
        node.Calca.Value = chkCal.Checked
        Me.Close()
    End Sub
    Public Sub skriv()
        edta2.Enabled = Not node.Calca.Value
        edta1.Text = node.lupplag.txtmm
        If node.Calca.Value Then
            edta2.Text = ""
        Else
            edta2.Text = node.a2.txtmm
        End If
        edtu.Text = node.u.txtmm
    End Sub
End Class
