''' <summary>
''' The floor loads (Load.Floor): the spacing, the floor's self-weight and the imposed load, and
''' further for a beam (clsBeamFloorLoad: caeEc110, caeEc510) the bound part of the imposed load
''' and the beam's weight, for a frame (clsFloorLoad: caeEc120, caeEc231) the installations hung
''' from the roof and their point load. Floor is reached late-bound, since the programs' floors
''' are different classes. Nästa and Föregående set Status for the guide.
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

    Private ReadOnly Property Floor() As Object
        Get
            Return cyraDex.Construction.Load.Floor
        End Get
    End Property

    ''' <summary>The frame's floor calls the imposed load Q, the beam's Nyttig.</summary>
    Private ReadOnly Property Nyttig() As clsFlyttal
        Get
            If m_bRam Then Return Floor.Q Else Return Floor.Nyttig
        End Get
    End Property
    Private m_bRam As Boolean

    Private Sub dlgBjalklag_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        m_bRam = Floor.GetType().GetMember("Installation").Length > 0
        ' The rows of the other programs' floor stand at the same place and are taken off the form.
        For Each c As Control In If(m_bRam, New Control() {lblBeamweight, edtBeamweight, lblNyttigBunden, edtNyttigBunden},
                                            New Control() {lblInstallation, edtInstallation, lblInstPunktLast, edtInstPunktLast})
            Controls.Remove(c)
        Next
        lblDelning.Text = If(m_bRam, "Ramavstånd [m]", "Avstånd mellan balkarna, c/c [m]")
        lblNyttig.Text = If(m_bRam, "Nyttig last [kN/m²]", "Nyttig last, fri [kN/m²]")
    End Sub

    Private Sub dlgBjalklag_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        edtDelning.Text = Floor.Delning.txt
        edtEgentyngd.Text = Floor.Egentyngd.txt
        edtNyttig.Text = Nyttig.txt
        If m_bRam Then
            edtInstallation.Text = Floor.Installation.txt
            edtInstPunktLast.Text = Floor.InstPunktLast.txt
        Else
            edtBeamweight.Text = Floor.Beamweight.txt
            edtNyttigBunden.Text = Floor.NyttigBunden.txt
        End If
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
        edtNyttig.Text = Nyttig.Validate(edtNyttig.Text, e.Cancel)
    End Sub
    Private Sub edtNyttigBunden_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtNyttigBunden.Validating
        edtNyttigBunden.Text = Floor.NyttigBunden.Validate(edtNyttigBunden.Text, e.Cancel)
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
