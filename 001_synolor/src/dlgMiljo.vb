''' <summary>
''' A dialog for editing the OkMiljo and UkMiljo settings of the shared basCyraDex construction.
''' Load fills six combo boxes from each setting's item list, and Shown displays the currently
''' stored values. Each control's Validating handler writes the choice straight back to the model,
''' and skriv then recomputes the labels and tooltips from it. Closing with OK stores derived values
''' in BetongMaterial. The chosen exit is left in Status for the caller, which sees the dialog
''' hidden rather than closed.
''' </summary>
Public Class dlgMiljo
    ''' <summary>
    ''' Set to eBreak once shown, so any exit other than OK or Backa leaves eBreak for the caller.
    ''' </summary>
    Private m_Status As enumDialogStatus
    Private ToolTipText As New ToolTip

    Private Sub dlgMiljo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim lIndex As Short

        Me.cmbEponeringsklassOk.Items.Clear()
        ' Items are inserted at the same position they have in the model list, so a combo box's
        ' SelectedIndex maps directly back to the model's Index in the Validating handlers; when
        ' Antal is 0 the loop runs from 0 to -1 and adds nothing.
        For lIndex = 0 To basCyraDex.cyraDex.Construction.OkMiljo.Exponeringsklass.Antal - 1
            Me.cmbEponeringsklassOk.Items.Insert(lIndex, basCyraDex.cyraDex.Construction.OkMiljo.Exponeringsklass.Item(lIndex))
        Next

        Me.cmbEponeringsklassUK.Items.Clear()
        For lIndex = 0 To basCyraDex.cyraDex.Construction.UkMiljo.Exponeringsklass.Antal - 1
            Me.cmbEponeringsklassUK.Items.Insert(lIndex, basCyraDex.cyraDex.Construction.UkMiljo.Exponeringsklass.Item(lIndex))
        Next

        Me.cmbLivslangdsklassOK.Items.Clear()
        For lIndex = 0 To basCyraDex.cyraDex.Construction.OkMiljo.Livslangsklass.Antal - 1
            Me.cmbLivslangdsklassOK.Items.Insert(lIndex, basCyraDex.cyraDex.Construction.OkMiljo.Livslangsklass.Item(lIndex))
        Next

        Me.cmbLivslangdsklassUK.Items.Clear()
        For lIndex = 0 To basCyraDex.cyraDex.Construction.UkMiljo.Livslangsklass.Antal - 1
            Me.cmbLivslangdsklassUK.Items.Insert(lIndex, basCyraDex.cyraDex.Construction.UkMiljo.Livslangsklass.Item(lIndex))
        Next

        Me.cmbvctekvOK.Items.Clear()
        For lIndex = 0 To basCyraDex.cyraDex.Construction.OkMiljo.vctekv.Antal - 1
            Me.cmbvctekvOK.Items.Insert(lIndex, basCyraDex.cyraDex.Construction.OkMiljo.vctekv.Item(lIndex))
        Next

        Me.cmbvctekvUK.Items.Clear()
        For lIndex = 0 To basCyraDex.cyraDex.Construction.UkMiljo.vctekv.Antal - 1
            Me.cmbvctekvUK.Items.Insert(lIndex, basCyraDex.cyraDex.Construction.UkMiljo.vctekv.Item(lIndex))
        Next

    End Sub

    Private Sub dlgMiljo_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        basCyraDex.cyraDex.frm.SetOkAndBackaButton(Me.OKButton, Me.btnBacka, Nothing)

        ' Assigning Text from the model's stored text shows the current choice; it runs in Shown
        ' so the lists filled in Load are already in place.
        Me.cmbEponeringsklassOk.Text = basCyraDex.cyraDex.Construction.OkMiljo.Exponeringsklass.text
        Me.cmbEponeringsklassUK.Text = basCyraDex.cyraDex.Construction.UkMiljo.Exponeringsklass.text

        Me.cmbLivslangdsklassOK.Text = basCyraDex.cyraDex.Construction.OkMiljo.Livslangsklass.text
        Me.cmbLivslangdsklassUK.Text = basCyraDex.cyraDex.Construction.UkMiljo.Livslangsklass.text

        Me.cmbvctekvOK.Text = basCyraDex.cyraDex.Construction.OkMiljo.vctekv.text
        Me.cmbvctekvUK.Text = basCyraDex.cyraDex.Construction.UkMiljo.vctekv.text

        ' Any nonzero lValue counts as checked.
        Me.chkKorrosionskanslig.Checked = (basCyraDex.cyraDex.Construction.UkMiljo.Korrosionskanslig.lValue <> 0)

        Me.edtMontagearmering.Text = basCyraDex.cyraDex.Construction.UkMiljo.Montagearmering.txtmm

        ' Fills the derived labels before the user changes anything, then marks the default exit
        ' status.
        Call skriv()
        m_Status = enumDialogStatus.eBreak

    End Sub

    Private Sub chkKorrosionskanslig_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkKorrosionskanslig.Click
        basCyraDex.cyraDex.Construction.UkMiljo.Korrosionskanslig.Value = Me.chkKorrosionskanslig.Checked
        skriv()
    End Sub

    Private Sub cmbEponeringsklassOk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbEponeringsklassOk.Validating
        ' Only exposure class changes go through Update, and the labels are refreshed only when
        ' Update returns True.
        basCyraDex.cyraDex.Construction.OkMiljo.Exponeringsklass.Index = cmbEponeringsklassOk.SelectedIndex
        If basCyraDex.cyraDex.Construction.OkMiljo.Update() Then
            skriv()
        End If

    End Sub

    Private Sub cmbEponeringsklassUK_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbEponeringsklassUK.Validating
        basCyraDex.cyraDex.Construction.UkMiljo.Exponeringsklass.Index = cmbEponeringsklassUK.SelectedIndex
        If basCyraDex.cyraDex.Construction.UkMiljo.Update() Then
            skriv()
        End If
    End Sub

    Private Sub cmbLivslangdsklassOK_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbLivslangdsklassOK.Validating
        basCyraDex.cyraDex.Construction.OkMiljo.Livslangsklass.Index = cmbLivslangdsklassOK.SelectedIndex
        ' Refreshes the labels with no Update call on the environment.
        skriv()
    End Sub

    Private Sub cmbLivslangdsklassUK_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbLivslangdsklassUK.Validating
        basCyraDex.cyraDex.Construction.UkMiljo.Livslangsklass.Index = cmbLivslangdsklassUK.SelectedIndex
        skriv()
    End Sub

    Private Sub cmbvctekvOK_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbvctekvOK.Validating
        ' Writes the index only, so the labels change on the next skriv call.
        basCyraDex.cyraDex.Construction.OkMiljo.vctekv.Index = cmbvctekvOK.SelectedIndex
    End Sub

    Private Sub cmbvctekvUK_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbvctekvUK.Validating
        basCyraDex.cyraDex.Construction.UkMiljo.vctekv.Index = cmbvctekvUK.SelectedIndex
    End Sub

    Private Sub edtMontagearmering_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtMontagearmering.Validating
        ' Validatemm's result replaces the box text and it is also handed e.Cancel, so the
        ' displayed value is the form the model accepts.
        edtMontagearmering.Text = basCyraDex.cyraDex.Construction.UkMiljo.Montagearmering.Validatemm(edtMontagearmering.Text, e.Cancel)
        skriv()
    End Sub

    Private Sub skriv()
        ' Tooltips come from the model on every refresh, because vctekvtxt depends on the current
        ' selections.
        Me.ToolTipText.SetToolTip(cmbvctekvOK, basCyraDex.cyraDex.Construction.OkMiljo.vctekvtxt())
        Me.ToolTipText.SetToolTip(cmbvctekvUK, basCyraDex.cyraDex.Construction.UkMiljo.vctekvtxt())
        ' Re-reads vctekv so both boxes show what the model now holds after any other change.
        Me.cmbvctekvOK.Text = basCyraDex.cyraDex.Construction.OkMiljo.vctekv.text
        Me.cmbvctekvUK.Text = basCyraDex.cyraDex.Construction.UkMiljo.vctekv.text

        ' The "#" format rounds to a whole number and prints an empty string for 0; 25.4 becomes
        ' "25".
        Me.lblcmOK.Text = basCyraDex.cyraDex.Construction.OkMiljo.cm.ToString("#")
        Me.lblcmUK.Text = basCyraDex.cyraDex.Construction.UkMiljo.cm.ToString("#")

        ' For example 0.3 becomes "0.30".
        Me.lblwkOK.Text = basCyraDex.cyraDex.Construction.OkMiljo.wk.ToString("#0.00")
        Me.lblwkUK.Text = basCyraDex.cyraDex.Construction.UkMiljo.wk.ToString("#0.00")

        ' "#.0" drops a leading zero, so 0.5 shows ".5" and 2 shows "2.0".
        Me.lblzetaOK.Text = (basCyraDex.cyraDex.Construction.OkMiljo.zeta).ToString("#.0")
        Me.lblzetaUK.Text = (basCyraDex.cyraDex.Construction.UkMiljo.zeta).ToString("#.0")

    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Hide keeps the instance alive, so the caller can still read Status.
        Me.Hide()

        ' Skriv tilbaka ok-minsta tacklag fraan ok-miljoe
        basCyraDex.cyraDex.Construction.BetongMaterial.CmOk.num = basCyraDex.cyraDex.Construction.OkMiljo.cmtolerans / 1000
        ' The lower value adds Montagearmering to the tolerance before scaling: a cmtolerans of 35
        ' plus an nummm of 10 gives 45 / 1000 = 0.045, while the upper value uses the tolerance
        ' alone, e.g. 35 gives 0.035.
        basCyraDex.cyraDex.Construction.BetongMaterial.CmUk.num = (basCyraDex.cyraDex.Construction.UkMiljo.cmtolerans + basCyraDex.cyraDex.Construction.UkMiljo.Montagearmering.nummm) / 1000

        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        Me.Hide()
        ' Tells the caller to step back to the previous dialog instead of going on.
        m_Status = enumDialogStatus.ePrevious

    End Sub

    ''' <summary>
    ''' Read by the caller after the dialog hides to choose the next step: eNext after OK, ePrevious
    ''' after Backa, otherwise eBreak.
    ''' </summary>
    Public Property Status() As enumDialogStatus
        Get
            Status = Me.m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            Me.m_Status = Value
        End Set
    End Property

End Class
