''' <summary>
''' The floor loads of the frame (Load.Floor): frame spacing, self-weight, imposed load and the
''' installations. Nästa and Föregående set Status for the load guide.
''' </summary>
Public Class dlgBjalklag
    Private m_Status As enumDialogStatus

    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    Private ReadOnly Property Floor As clsFloorLoad
        Get
            Return cyraDex.Construction.Load.Floor
        End Get
    End Property

    Private Sub dlgBjalklag_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        edtDelning.Text = Floor.Delning.txt
        edtEgentyngd.Text = Floor.Egentyngd.txt
        edtQ.Text = Floor.Q.txt
        edtInstallation.Text = Floor.Installation.txt
        edtInstPunktLast.Text = Floor.InstPunktLast.txt
        ' Stays eBreak unless a button sets it, so closing the window reads as a break.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub edtDelning_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtDelning.Validating
        edtDelning.Text = Floor.Delning.Validate(edtDelning.Text, e.Cancel)
    End Sub
    Private Sub edtEgentyngd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtEgentyngd.Validating
        edtEgentyngd.Text = Floor.Egentyngd.Validate(edtEgentyngd.Text, e.Cancel)
    End Sub
    Private Sub edtQ_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtQ.Validating
        edtQ.Text = Floor.Q.Validate(edtQ.Text, e.Cancel)
    End Sub
    Private Sub edtInstallation_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtInstallation.Validating
        edtInstallation.Text = Floor.Installation.Validate(edtInstallation.Text, e.Cancel)
    End Sub
    Private Sub edtInstPunktLast_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtInstPunktLast.Validating
        edtInstPunktLast.Text = Floor.InstPunktLast.Validate(edtInstPunktLast.Text, e.Cancel)
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub
    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBacka.Click
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
End Class
