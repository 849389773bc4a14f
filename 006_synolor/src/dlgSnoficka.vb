''' <summary>
''' The snow pocket of a roof beam (Load.SnowLocal, load type SnowLocal): the height of the
''' obstruction, where along the beam it stands, and whether the drift lies on both its sides. The
''' drift it gives (µ2 and ls of SS-EN 1991-1-3 6.2) is shown. Nästa and Föregående set Status for
''' the guide.
''' </summary>
Public Class dlgSnoficka
    Private m_Status As enumDialogStatus

    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    Private ReadOnly Property Ficka() As clsSnowLocal
        Get
            Return cyraDex.Construction.Load.SnowLocal
        End Get
    End Property

    Private Sub dlgSnoficka_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        edtHojd.Text = Ficka.Hojd.txt
        edtStart.Text = Ficka.Start.txt
        chkMothall.Checked = Ficka.Mothall.Value
        VisaResultat()
        ' Stays eBreak unless a button sets it, so closing the window reads as a break.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub VisaResultat()
        With cyraDex.Construction.Load.Roof.Snow
            lblResultat.Text = "µ2 = " & .my_h(Ficka.Hojd.num).ToString("0.00") & ", ls = " & .ls(Ficka.Hojd.num).ToString("0.0") &
                " m, sk = " & .Sk.num.ToString("0.0") & " kN/m²"
        End With
    End Sub

    Private Sub edtHojd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtHojd.Validating
        edtHojd.Text = Ficka.Hojd.Validate(edtHojd.Text, e.Cancel)
        VisaResultat()
    End Sub
    Private Sub edtStart_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtStart.Validating
        edtStart.Text = Ficka.Start.Validate(edtStart.Text, e.Cancel)
    End Sub
    Private Sub chkMothall_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkMothall.CheckedChanged
        Ficka.Mothall.Value = chkMothall.Checked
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
