''' <summary>
''' Dialog for entering column loads: self weight, beam weight, spacing, the NEd_ULS force and an
''' optional wind block with reference speed, reference height and terrain type. Values live in
''' cyraDex.Construction.Load.Column, not in the form. Load fills the terrain list, and Shown copies
''' the model into the fields through Skriv and SkrivVind. Each Validating handler writes its field
''' back to the model. OK and Back hide the form and set Status, which the caller reads to decide
''' where to go next.
''' </summary>
Public Class dlgColumnLoad

    ''' <summary>
    ''' Set to eBreak on every Shown and changed only by OK (eNext) or Back (ePrevious), so any
    ''' other way out leaves eBreak.
    ''' </summary>
    Dim m_Status As enumDialogStatus


    Private Sub dlgColumnLoad_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        Me.chkVindLast.Checked = cyraDex.Construction.Load.Column.Wind.Finns.lValue
        ' Reset here so a dialog shown again does not keep the status from its last use.
        m_Status = enumDialogStatus.eBreak
        Skriv()
    End Sub

    Private Sub dlgColumnLoad_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim iCbxIndex As Short

        Me.cmbTerTyp.Items.Clear()
        ' Items are inserted in the model's order, so a combo index equals a TerrangTyp index,
        ' which cmbTerTyp_Validating relies on.
        For iCbxIndex = 0 To (cyraDex.Construction.Load.Column.Wind.TerrangTyp.Antal - 1)
            Me.cmbTerTyp.Items.Insert(iCbxIndex, cyraDex.Construction.Load.Column.Wind.TerrangTyp(iCbxIndex))
        Next iCbxIndex

    End Sub

    Private Sub edtEgenvikt_Validating(ByVal sender As Object, _
        ByVal e As System.ComponentModel.CancelEventArgs) Handles edtEgenvikt.Validating

        ' The text returned by Validate replaces what was typed. The same pattern is used for the
        ' other numeric fields.
        Me.edtEgenvikt.Text = _
              cyraDex.Construction.Load.Column.Egentyngd.Validate(edtEgenvikt.Text, e.Cancel)

    End Sub

    Private Sub edtEgenviktBalk_Validating(ByVal sender As Object, _
        ByVal e As System.ComponentModel.CancelEventArgs) Handles edtEgenviktBalk.Validating

        Me.edtEgenviktBalk.Text = _
              cyraDex.Construction.Load.Column.Beamweight.Validate(edtEgenviktBalk.Text, e.Cancel)

    End Sub

    Private Sub edtDelning_Validating(ByVal sender As Object, _
        ByVal e As System.ComponentModel.CancelEventArgs) Handles edtDelning.Validating

        Me.edtDelning.Text = _
              cyraDex.Construction.Load.Column.Delning.Validate(edtDelning.Text, e.Cancel)

    End Sub


    Private Sub edtNEd_Validating(ByVal sender As Object, _
        ByVal e As System.ComponentModel.CancelEventArgs) Handles edtNEd.Validating

        Me.edtNEd.Text = _
              cyraDex.Construction.Load.Column.Forces.NEd_ULS.Validate(edtNEd.Text, e.Cancel)

    End Sub

    Private Sub chkVindLast_Click(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles chkVindLast.Click

        ' The IIf result is compared with 1, so the stored value is just the Boolean state of the
        ' checkbox.
        cyraDex.Construction.Load.Column.Wind.Finns.Value = (IIf(Me.chkVindLast.Checked, 1, 0) = 1)

        ' Shows or hides the wind frame at once to match the new flag.
        SkrivVind()

    End Sub

    Private Sub cmbTerTyp_Validating(ByVal sender As Object, _
         ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbTerTyp.Validating


        ' SelectedIndex is -1 when nothing is selected, and that value is stored as given. The
        ' handler never cancels.
        cyraDex.Construction.Load.Column.Wind.TerrangTyp.Index = Me.cmbTerTyp.SelectedIndex

        e.Cancel = False

    End Sub

    Private Sub edtVref_Validating(ByVal sender As Object, _
         ByVal e As System.ComponentModel.CancelEventArgs) Handles edtVref.Validating

        ' Unlike the other fields, the reference speed is stored without a Validate call, and the
        ' textbox is not rewritten.
        cyraDex.Construction.Load.Column.Wind.Vref.text = Me.edtVref.Text

    End Sub

    Private Sub edtHref_Validating(ByVal sender As Object, _
        ByVal e As System.ComponentModel.CancelEventArgs) Handles edtHref.Validating


        Me.edtHref.Text = cyraDex.Construction.Load.Column.Wind.HRef.Validate(Me.edtHref.Text, e.Cancel)

    End Sub


    Private Sub Skriv()

        Me.edtEgenvikt.Text = cyraDex.Construction.Load.Column.Egentyngd.txt

        Me.edtEgenviktBalk.Text = cyraDex.Construction.Load.Column.Beamweight.txt

        Me.edtDelning.Text = cyraDex.Construction.Load.Column.Delning.txt

        Me.edtNEd.Text = cyraDex.Construction.Load.Column.Forces.NEd_ULS.txt

        SkrivVind()

    End Sub

    Private Sub SkrivVind()


        ' When wind is off, the wind fields are only hidden, not refreshed.
        If cyraDex.Construction.Load.Column.Wind.Finns.Value = True Then
            Me.FrameVindlast.Visible = True

            Me.edtVref.Text = cyraDex.Construction.Load.Column.Wind.Vref.text

            Me.edtHref.Text = cyraDex.Construction.Load.Column.Wind.HRef.txt

            Me.cmbTerTyp.Text = cyraDex.Construction.Load.Column.Wind.TerrangTyp.text

        Else
            Me.FrameVindlast.Visible = False
        End If

    End Sub


    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Hide keeps the instance alive, so the caller can still read Status afterwards.
        Me.Hide()

        m_Status = enumDialogStatus.eNext

    End Sub

    Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        Me.Hide()

        m_Status = enumDialogStatus.ePrevious


    End Sub


    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property
End Class
