''' <summary>
''' The column input of clsPelare: length, creep, Euler case, moment distribution, the SLS forces
''' and the number of columns. OK and Back store the input (Pelare.SetIndataParam); Status tells the
''' guide which way to go.
''' </summary>
Public Class dlgPelare
    ''' <summary>
    ''' Set to eBreak each time the dialog is shown; only OK (eNext) and Back (ePrevious) change it,
    ''' so any other way of closing leaves eBreak for the guide.
    ''' </summary>
    Private m_Status As enumDialogStatus

    ''' <summary>
    ''' The combo boxes are cleared before filling, so a repeated Load adds no duplicates. Load runs
    ''' before Shown, so the items exist when Skriv sets SelectedIndex.
    ''' </summary>
    Private Sub dlgPelare_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Integer
        With cyraDex.Construction.Pelare
            cmbEuler.Items.Clear()
            For i = 0 To .Euler.Antal - 1
                cmbEuler.Items.Add(.Euler.Item(i))
            Next
            cmbKrokningsfordelning.Items.Clear()
            For i = 0 To .Krokningsfordelning.Antal - 1
                cmbKrokningsfordelning.Items.Add(.Krokningsfordelning.Item(i))
            Next
        End With
    End Sub

    Private Sub dlgPelare_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        ' Setting SelectedIndex in Skriv raises SelectedIndexChanged, which writes the same index
        ' back to the model and changes nothing.
        Skriv()
        ' Resetting here keeps a status from an earlier showing from reaching the guide.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub Skriv()
        With cyraDex.Construction.Pelare
            edtPelarLangd.Text = .PelarLangd.txt
            edtKryptal.Text = .Kryptal.txt
            cmbEuler.SelectedIndex = .Euler.Index
            cmbKrokningsfordelning.SelectedIndex = .Krokningsfordelning.Index
            edtNEdSLS.Text = .NEd_SLS.txt
            edtMEdSLS.Text = .MEd_SLS.txt
            edtAntalPelare.Text = .AntalPelare.txt
        End With
    End Sub

    ''' <summary>
    ''' e.Cancel is passed on so that Validate can reject the text; Windows Forms then keeps the
    ''' focus in the box. The returned text replaces what was typed.
    ''' </summary>
    Private Sub edtPelarLangd_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtPelarLangd.Validating
        edtPelarLangd.Text = cyraDex.Construction.Pelare.PelarLangd.Validate(edtPelarLangd.Text, e.Cancel)
    End Sub
    Private Sub edtKryptal_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtKryptal.Validating
        edtKryptal.Text = cyraDex.Construction.Pelare.Kryptal.Validate(edtKryptal.Text, e.Cancel)
    End Sub
    Private Sub edtNEdSLS_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtNEdSLS.Validating
        edtNEdSLS.Text = cyraDex.Construction.Pelare.NEd_SLS.Validate(edtNEdSLS.Text, e.Cancel)
    End Sub
    Private Sub edtMEdSLS_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtMEdSLS.Validating
        edtMEdSLS.Text = cyraDex.Construction.Pelare.MEd_SLS.Validate(edtMEdSLS.Text, e.Cancel)
    End Sub
    Private Sub edtAntalPelare_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtAntalPelare.Validating
        edtAntalPelare.Text = cyraDex.Construction.Pelare.AntalPelare.Validate(edtAntalPelare.Text, e.Cancel)
    End Sub

    Private Sub cmbEuler_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbEuler.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, and that value is never written to the
        ' model.
        If cmbEuler.SelectedIndex >= 0 Then cyraDex.Construction.Pelare.Euler.Index = cmbEuler.SelectedIndex
    End Sub
    Private Sub cmbKrokningsfordelning_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKrokningsfordelning.SelectedIndexChanged
        If cmbKrokningsfordelning.SelectedIndex >= 0 Then cyraDex.Construction.Pelare.Krokningsfordelning.Index = cmbKrokningsfordelning.SelectedIndex
    End Sub

    ''' <summary>
    ''' The handler finishes before the caller of the dialog resumes, so m_Status set after Hide
    ''' still reaches it.
    ''' </summary>
    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        cyraDex.Construction.Pelare.SetIndataParam()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    ''' <summary>
    ''' Back stores the input too, so edits are kept when the guide goes to the previous step.
    ''' </summary>
    Private Sub btnBacka_Click(sender As Object, e As EventArgs) Handles btnBacka.Click
        cyraDex.Construction.Pelare.SetIndataParam()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    ''' <summary>
    ''' The guide reads this after the dialog closes; the setter lets the caller reset it.
    ''' </summary>
    Public Property Status() As enumDialogStatus
        Get
            Status = m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property
End Class
