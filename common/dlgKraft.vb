''' <summary>
''' One load: the load case it belongs to, its type, the value at the start (and at the end of a
''' trapezoidal load), where it starts and how far it spreads; on the frame (caeEc120) also its
''' direction and the bars it is on. The beam (caeEc110) has neither, so those rows are left out
''' there. Every field is written straight into Force. SetNewForce tells that the dialog closed with
''' its OK button (a new load is then added), Delete that it closed with Ta bort (when
''' DeleteButton_Visible).
''' </summary>
Public Class dlgKraft
    Private m_bDelete As Boolean
    Private m_bOK As Boolean
    Private m_bEgna As Boolean

    Public Property Force As clsForce

    Public WriteOnly Property DeleteButton_Visible As Boolean
        Set(ByVal Value As Boolean)
            btnDelete.Visible = Value
        End Set
    End Property

    ''' <summary>True when the dialog was closed with Ta bort.</summary>
    Public Function Delete() As Boolean
        Return m_bDelete
    End Function

    ''' <summary>True when the dialog was closed with its OK button.</summary>
    Public Function SetNewForce() As Boolean
        Return m_bOK
    End Function

    Private Sub dlgKraft_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        dlgTakLaster.FyllLista(cmbTyp, Force.Typer)
        dlgTakLaster.FyllLista(cmbRiktning, Force.Riktn)
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang
        m_bEgna = dlgLastnrText.EgnaLastfall()
        ' The beam's loads act downward on the beam: the last two rows (direction, bars) are taken off.
        If m_bEgna Then
            For Each c As Control In New Control() {lblRiktning, cmbRiktning, lblStanger, edtStanger}
                Controls.Remove(c)
            Next
        End If
        lblStart.Text = If(m_bEgna, "Läge x [m]", "Start från j [m]")
        ClientSize = New Size(ClientSize.Width, If(m_bEgna, edtUtbredning.Bottom, edtStanger.Bottom) + 51)
    End Sub

    Private Sub dlgKraft_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        ' Reset on every show so a reused dialog does not report a delete from an earlier one.
        m_bDelete = False
        m_bOK = False
        cmbLastTyp.Items.Clear()
        For Each sNamn As String In dlgLastnrText.LastNamn()
            cmbLastTyp.Items.Add(sNamn)
        Next
        Skriv()
    End Sub

    Private Sub cmbLastTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbLastTyp.SelectedIndexChanged
        If cmbLastTyp.SelectedIndex >= 0 Then Force.LoadType.Typ = cmbLastTyp.SelectedIndex
    End Sub
    Private Sub cmbTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbTyp.SelectedIndexChanged
        If cmbTyp.SelectedIndex >= 0 Then Force.Typ = cmbTyp.SelectedIndex
        VisaFalt()
    End Sub
    Private Sub cmbRiktning_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbRiktning.SelectedIndexChanged
        If cmbRiktning.SelectedIndex >= 0 Then Force.Riktn.Index = cmbRiktning.SelectedIndex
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
    ''' <summary>The bars as their numbers from 1, separated by ";" or ","; an unknown bar is refused.</summary>
    Private Sub edtStanger_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtStanger.Validating
        Dim c As Object = cyraDex.Construction
        Dim nStanger As Integer = c.StangFile.Lista.Count
        Dim lista As New List(Of Integer)
        For Each sz As String In edtStanger.Text.Split(New Char() {";"c, ","c, " "c}, StringSplitOptions.RemoveEmptyEntries)
            If Not IsNumeric(sz) OrElse CInt(sz) < 1 OrElse CInt(sz) > nStanger Then
                e.Cancel = True
                If clsfrm.bWindowsform Then MsgBox("Stång " & sz & " finns inte", MsgBoxStyle.OkOnly, "Indata fel")
                Exit Sub
            End If
            lista.Add(CInt(sz) - 1)
        Next
        For Each iStang As Integer In New List(Of Integer)(Force.StangList)
            If Not lista.Contains(iStang) Then Force.RemoveStang(iStang)
        Next
        Force.AddStangRange(lista)
        edtStanger.Text = clsForceFile.StangText(Force)
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelete.Click
        m_bDelete = True
        Me.Hide()
    End Sub
    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        m_bOK = True
        Me.Hide()
    End Sub

    ''' <summary>
    ''' The end value is for a trapezoidal load, the spread for a partial one, the start for all but a
    ''' uniform load, the direction for all but a moment; the unit follows the type.
    ''' </summary>
    Private Sub VisaFalt()
        Dim typ As clsForce_bas.enumForceType = Force.Typ
        edtHoger.Enabled = (typ = clsForce_bas.enumForceType.Trapets)
        edtUtbredning.Enabled = (typ = clsForce_bas.enumForceType.Trapets)
        edtStart.Enabled = (typ <> clsForce_bas.enumForceType.Jamtutbredd)
        cmbRiktning.Enabled = (typ <> clsForce_bas.enumForceType.Punktmoment)
        Select Case typ
            Case clsForce_bas.enumForceType.Punktkraft : lblEnhetV.Text = "kN"
            Case clsForce_bas.enumForceType.Punktmoment : lblEnhetV.Text = "kNm (medurs)"
            Case Else : lblEnhetV.Text = "kN/m"
        End Select
    End Sub

    Private Sub Skriv()
        If cmbLastTyp.Items.Count > 0 Then cmbLastTyp.SelectedIndex = Math.Max(0, Math.Min(CInt(Force.LoadType.Typ), cmbLastTyp.Items.Count - 1))
        cmbTyp.SelectedIndex = Force.Typ
        cmbRiktning.SelectedIndex = Force.Riktn.Index
        edtVanster.Text = Force.Vanster.txt
        edtHoger.Text = Force.Hoger.txt
        edtStart.Text = Force.Start.txt
        edtUtbredning.Text = Force.Utbredning.txt
        edtStanger.Text = clsForceFile.StangText(Force)
        VisaFalt()
    End Sub
End Class
