''' <summary>
''' One load of the beam (toolbar Punktlast, Punktmoment, Utbredd last, Trapetz last, a right click
''' on a load, dlgKrafter): the load case it belongs to, its type, the value at the start (and at
''' the end of a trapezoidal load), where it starts along the beam and how far a trapezoidal load
''' spreads. The fields are written straight into Force. SetNewForce tells that OK was pressed,
''' Delete that Ta bort was (DeleteButton_Visible).
''' </summary>
Public Class dlgKraft
    Private m_bDelete As Boolean
    Private m_bOK As Boolean

    Public Property Force As clsForce

    Public WriteOnly Property DeleteButton_Visible As Boolean
        Set(ByVal Value As Boolean)
            btnDelete.Visible = Value
        End Set
    End Property

    Public Function Delete() As Boolean
        Return m_bDelete
    End Function

    Public Function SetNewForce() As Boolean
        Return m_bOK
    End Function

    Private Sub dlgKraft_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        m_bDelete = False
        m_bOK = False
        cmbLast.Items.Clear()
        For Each lf As clsBeam_bas.clsLastfall In cyraDex.Construction.Lastfall
            cmbLast.Items.Add(lf.Namn)
        Next
        cmbTyp.Items.Clear()
        For n As Integer = 0 To Force.Typer.Antal - 1
            cmbTyp.Items.Add(Force.Typer(n))
        Next
        If cmbLast.Items.Count > 0 Then cmbLast.SelectedIndex = Math.Max(0, Math.Min(CInt(Force.LoadType.Typ), cmbLast.Items.Count - 1))
        cmbTyp.SelectedIndex = Force.Typ
        edtVanster.Text = Force.Vanster.txt
        edtHoger.Text = Force.Hoger.txt
        edtStart.Text = Force.Start.txt
        edtUtbredning.Text = Force.Utbredning.txt
        VisaFalt()
    End Sub

    Private Sub cmbLast_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbLast.SelectedIndexChanged
        If cmbLast.SelectedIndex >= 0 Then Force.LoadType.Typ = CType(cmbLast.SelectedIndex, clsLoadType.enumStandard)
    End Sub
    Private Sub cmbTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbTyp.SelectedIndexChanged
        If cmbTyp.SelectedIndex >= 0 Then Force.Typ = CType(cmbTyp.SelectedIndex, clsForce_bas.enumForceType)
        VisaFalt()
    End Sub

    Private Sub edtVanster_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtVanster.Validating
        edtVanster.Text = Force.Vanster.Validate(edtVanster.Text, e.Cancel)
    End Sub
    Private Sub edtHoger_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtHoger.Validating
        edtHoger.Text = Force.Hoger.Validate(edtHoger.Text, e.Cancel)
    End Sub
    Private Sub edtStart_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtStart.Validating
        edtStart.Text = Force.Start.Validate(edtStart.Text, e.Cancel)
    End Sub
    Private Sub edtUtbredning_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtUtbredning.Validating
        edtUtbredning.Text = Force.Utbredning.Validate(edtUtbredning.Text, e.Cancel)
    End Sub

    ''' <summary>The end value and the spread are for a trapezoidal load, the place for all but a uniform one (it covers the beam).</summary>
    Private Sub VisaFalt()
        Dim typ As clsForce_bas.enumForceType = Force.Typ
        edtHoger.Enabled = (typ = clsForce_bas.enumForceType.Trapets)
        edtUtbredning.Enabled = (typ = clsForce_bas.enumForceType.Trapets)
        edtStart.Enabled = (typ <> clsForce_bas.enumForceType.Jamtutbredd)
        Select Case typ
            Case clsForce_bas.enumForceType.Punktkraft : lblEnhetV.Text = "kN"
            Case clsForce_bas.enumForceType.Punktmoment : lblEnhetV.Text = "kNm (medurs)"
            Case Else : lblEnhetV.Text = "kN/m"
        End Select
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        m_bDelete = True
        Me.Hide()
    End Sub
    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        m_bOK = True
        Me.Hide()
    End Sub
End Class
