''' <summary>
''' The loads of a roof beam (Load.Roof): the spacing of the beams, the roof's self-weight, the
''' beam's weight, snow (snow zone sk, exposure Ce) and wind suction (reference wind speed,
''' terrain, height; qp shown). Nästa and Föregående set Status for the guide.
''' </summary>
Public Class dlgTakLaster
    Private m_Status As enumDialogStatus
    Private m_bSkriver As Boolean

    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    Private ReadOnly Property Roof() As clsBeamRoofLoad
        Get
            Return cyraDex.Construction.Load.Roof
        End Get
    End Property

    Private Sub dlgTakLaster_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        cmbSnozon.Items.Clear()
        cmbVref.Items.Clear()
        cmbTerrang.Items.Clear()
        For i As Integer = 0 To Roof.Snow.Sk.Antal - 1
            cmbSnozon.Items.Add(Roof.Snow.Sk(i))
        Next
        For i As Integer = 0 To Roof.Wind.Vref.Antal - 1
            cmbVref.Items.Add(Roof.Wind.Vref(i))
        Next
        For i As Integer = 0 To Roof.Wind.TerrangTyp.Antal - 1
            cmbTerrang.Items.Add(Roof.Wind.TerrangTyp(i))
        Next
    End Sub

    Private Sub dlgTakLaster_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        m_bSkriver = True
        edtDelning.Text = Roof.Delning.txt
        edtEgentyngd.Text = Roof.Egentyngd.txt
        edtBeamweight.Text = Roof.Beamweight.txt
        chkSno.Checked = Roof.Snow.Finns.Value
        cmbSnozon.SelectedIndex = Roof.Snow.Sk.Index
        edtCe.Text = Roof.Snow.Ce.txt
        chkVind.Checked = Roof.Wind.Finns.Value
        cmbVref.SelectedIndex = Roof.Wind.Vref.Index
        cmbTerrang.SelectedIndex = Roof.Wind.TerrangTyp.Index
        edtHref.Text = Roof.Wind.HRef.txt
        m_bSkriver = False
        Aktivera()
        ' Stays eBreak unless a button sets it, so closing the window reads as a break.
        m_Status = enumDialogStatus.eBreak
    End Sub

    ''' <summary>The snow and wind fields are open only when that load is on; qp is shown.</summary>
    Private Sub Aktivera()
        cmbSnozon.Enabled = Roof.Snow.Finns.Value
        edtCe.Enabled = Roof.Snow.Finns.Value
        cmbVref.Enabled = Roof.Wind.Finns.Value
        cmbTerrang.Enabled = Roof.Wind.Finns.Value
        edtHref.Enabled = Roof.Wind.Finns.Value
        lblqpVarde.Text = Roof.Wind.qp().ToString("0.00")
    End Sub

    Private Sub chkSno_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSno.CheckedChanged
        If m_bSkriver Then Exit Sub
        Roof.Snow.Finns.Value = chkSno.Checked
        Aktivera()
    End Sub
    Private Sub chkVind_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkVind.CheckedChanged
        If m_bSkriver Then Exit Sub
        Roof.Wind.Finns.Value = chkVind.Checked
        Aktivera()
    End Sub
    Private Sub cmbSnozon_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSnozon.SelectedIndexChanged
        If Not m_bSkriver And cmbSnozon.SelectedIndex >= 0 Then Roof.Snow.Sk.Index = cmbSnozon.SelectedIndex
    End Sub
    Private Sub cmbVref_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbVref.SelectedIndexChanged
        If m_bSkriver Or cmbVref.SelectedIndex < 0 Then Exit Sub
        Roof.Wind.Vref.Index = cmbVref.SelectedIndex
        Aktivera()
    End Sub
    Private Sub cmbTerrang_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbTerrang.SelectedIndexChanged
        If m_bSkriver Or cmbTerrang.SelectedIndex < 0 Then Exit Sub
        Roof.Wind.TerrangTyp.Index = cmbTerrang.SelectedIndex
        Aktivera()
    End Sub

    Private Sub edtDelning_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtDelning.Validating
        edtDelning.Text = Roof.Delning.Validate(edtDelning.Text, e.Cancel)
    End Sub
    Private Sub edtEgentyngd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtEgentyngd.Validating
        edtEgentyngd.Text = Roof.Egentyngd.Validate(edtEgentyngd.Text, e.Cancel)
    End Sub
    Private Sub edtBeamweight_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBeamweight.Validating
        edtBeamweight.Text = Roof.Beamweight.Validate(edtBeamweight.Text, e.Cancel)
    End Sub
    Private Sub edtCe_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtCe.Validating
        edtCe.Text = Roof.Snow.Ce.Validate(edtCe.Text, e.Cancel)
    End Sub
    Private Sub edtHref_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtHref.Validating
        edtHref.Text = Roof.Wind.HRef.Validate(edtHref.Text, e.Cancel)
        Aktivera()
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
