''' <summary>
''' A dialog for editing three load rows held in the shared NyttigLastRad object, one row at a time.
''' On show it fills the row list and category combo, loads row 0 with GetInput and copies its
''' values into the controls through Skriv. Switching rows calls SetInput for the row being left
''' before GetInput for the new one, with mOldIndex tracking the displayed row. Each text box passes
''' its text through its input's Validate, and OK calls SetInput for the displayed row before
''' hiding.
''' </summary>
Public Class dlgProjektuniklast

    ''' <summary>
    ''' Index of the row currently shown in the fields, which is the row handed to SetInput when the
    ''' user leaves it or presses OK.
    ''' </summary>
    Dim mOldIndex As Integer


    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Rows left earlier were already passed to SetInput on selection change, so only the
        ' displayed row remains.
        cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.SetInput(mOldIndex)

        Me.Hide()
    End Sub

    Private Sub dlgProjektuniklast_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Dim i As Short

        ' Uppdatera listan med laster

        Me.listNyttiglast.Items.Clear()
        ' Lista positions 31 to 33 become list indices 0 to 2, and those list indices are what
        ' GetInput and SetInput receive. Index must be set before text is read.
        For i = 31 To 33
            cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.Lista.Index = i
            Me.listNyttiglast.Items.Add(cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.Lista.text)
        Next i

        ' Fyll listan med kategorier
        Me.cmbKategori.Items.Clear()
        For i = 0 To cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.Kategori_inp.Antal - 1
            ' Inserting at i keeps combo positions equal to Kategori_inp indices, so SelectedIndex
            ' maps straight back in cmbkategori_Validating.
            Me.cmbKategori.Items.Insert(i, cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.Kategori_inp(i))
        Next

        ' Visa den första lasten
        cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.GetInput(0)

        ' Set before SelectedIndex so the change handler sees equal indices and skips its
        ' SetInput/GetInput step.
        mOldIndex = 0
        Me.listNyttiglast.SelectedIndex = 0
        Skriv()
    End Sub

    Private Sub listNyttiglast_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles listNyttiglast.SelectedIndexChanged
        ' Uppdatera värdet
        If Me.listNyttiglast.SelectedIndex <> -1 Then
            ' Reselecting the same row reloads nothing, so edits in the fields stay.
            If mOldIndex = Me.listNyttiglast.SelectedIndex Then
                ' Skriv inte
            Else
                cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.SetInput(mOldIndex)
                cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.GetInput(Me.listNyttiglast.SelectedIndex)

                mOldIndex = Me.listNyttiglast.SelectedIndex
                Skriv()
            End If
        End If
    End Sub

    Private Sub edtq_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtq.Validating
        ' Validate returns the text shown back in the box and also receives e.Cancel, so it can
        ' keep focus here on bad input.
        Me.edtq.Text = cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.q_inp.Validate(Me.edtq.Text, e.Cancel)
    End Sub

    Private Sub edtpsi0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtpsi0.Validating
        Me.edtpsi0.Text = cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.psi0_inp.Validate(Me.edtpsi0.Text, e.Cancel)
    End Sub

    Private Sub edtpsi1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtpsi1.Validating
        Me.edtpsi1.Text = cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.psi1_inp.Validate(Me.edtpsi1.Text, e.Cancel)
    End Sub

    Private Sub edtpsi2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtpsi2.Validating
        Me.edtpsi2.Text = cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.psi2_inp.Validate(Me.edtpsi2.Text, e.Cancel)
    End Sub

    Private Sub cmbkategori_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbKategori.Validating
        ' With no item selected, SelectedIndex is -1 and that value is passed on unchanged.
        cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.Kategori_inp.Index = cmbKategori.SelectedIndex
    End Sub

    ''' <summary>
    ''' Called after each GetInput so the controls show the newly loaded row.
    ''' </summary>
    Private Sub Skriv()
        ' Koppla datan till controls
        Me.edtq.Text = cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.q_inp.txt
        Me.edtpsi0.Text = cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.psi0_inp.txt
        Me.edtpsi1.Text = cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.psi1_inp.txt
        Me.edtpsi2.Text = cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.psi2_inp.txt
        Me.cmbKategori.Text = cyraDex.Construction.Lastnedrakning.LastVaning.NyttigLastRad.Kategori_inp.text
    End Sub

End Class
