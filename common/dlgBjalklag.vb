''' <summary>
''' The loads of a floor beam (Load.Floor): the spacing of the beams, the floor's self-weight, the
''' beam's weight and the imposed load, free and bound. Nästa and Föregående set Status for the
''' guide.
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

    Private ReadOnly Property Floor() As clsBeamFloorLoad
        Get
            Return cyraDex.Construction.Load.Floor
        End Get
    End Property

    Private Sub dlgBjalklag_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        edtDelning.Text = Floor.Delning.txt
        edtEgentyngd.Text = Floor.Egentyngd.txt
        edtBeamweight.Text = Floor.Beamweight.txt
        edtNyttig.Text = Floor.Nyttig.txt
        edtNyttigBunden.Text = Floor.NyttigBunden.txt
        ' Stays eBreak unless a button sets it, so closing the window reads as a break.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub edtDelning_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtDelning.Validating
        edtDelning.Text = Floor.Delning.Validate(edtDelning.Text, e.Cancel)
    End Sub
    Private Sub edtEgentyngd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtEgentyngd.Validating
        edtEgentyngd.Text = Floor.Egentyngd.Validate(edtEgentyngd.Text, e.Cancel)
    End Sub
    Private Sub edtBeamweight_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBeamweight.Validating
        edtBeamweight.Text = Floor.Beamweight.Validate(edtBeamweight.Text, e.Cancel)
    End Sub
    Private Sub edtNyttig_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtNyttig.Validating
        edtNyttig.Text = Floor.Nyttig.Validate(edtNyttig.Text, e.Cancel)
    End Sub
    Private Sub edtNyttigBunden_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtNyttigBunden.Validating
        edtNyttigBunden.Text = Floor.NyttigBunden.Validate(edtNyttigBunden.Text, e.Cancel)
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
