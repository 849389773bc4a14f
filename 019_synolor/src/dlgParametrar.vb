' Dialog that shows five values from cyraDex.Construction.Parametrar in text boxes, checks each
' box through that parameter's Validate when focus leaves it, and on either button calls
' SetIndataParam and hides itself. The button pressed is recorded in Status, which the caller can
' read once the dialog is hidden to choose its next step.
Imports System.Windows.Forms

Public Class dlgParametrar

    Private Sub dlgParametrar_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' When clsfrm.Guiden is true the dialog acts as a step with forward and back buttons;
        ' otherwise only a close button shows.
        If (clsfrm.Guiden) Then
            OKButton.Text = "Nästa >"
            btnBacka.Visible = True
        Else
            OKButton.Text = "Stäng"
            btnBacka.Visible = False
        End If

        skriv()
        ' Status is reset to eBreak on every show, so closing without either button leaves eBreak
        ' for the caller.
        m_Status = enumDialogStatus.eBreak
    End Sub

    'Internal methods:

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        cyraDex.Construction.Parametrar.SetIndataParam()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
        Exit Sub
    End Sub

    Private Sub btnBacka_Click(sender As Object, e As EventArgs) Handles btnBacka.Click
        ' Both buttons run the same SetIndataParam call and hide the dialog; they differ only in
        ' the Status value they set.
        cyraDex.Construction.Parametrar.SetIndataParam()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set
            m_Status = Value
        End Set
    End Property

    Private Sub edtZetaUk_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtZetaUk.Validating
        ' The box is overwritten with whatever Validate returns, and e.Cancel goes to Validate
        ' along with the text.
        Me.edtZetaUk.Text = cyraDex.Construction.Parametrar.ZetaUk.Validate(edtZetaUk.Text, e.Cancel)
    End Sub

    Private Sub edtFIeff_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtFIeff.Validating
        Me.edtFIeff.Text = cyraDex.Construction.Parametrar.FIeff.Validate(edtFIeff.Text, e.Cancel)
    End Sub
    Private Sub edtecs_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtecs.Validating
        Me.edtecs.Text = cyraDex.Construction.Parametrar.ecs.Validate(edtecs.Text, e.Cancel)
    End Sub
    Private Sub edtEs_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtEs.Validating
        Me.edtEs.Text = cyraDex.Construction.Parametrar.Es.Validate(edtEs.Text, e.Cancel)
    End Sub
    Private Sub edtep_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtep.Validating
        Me.edtep.Text = cyraDex.Construction.Parametrar.ep.Validate(edtep.Text, e.Cancel)
    End Sub

    ''' <summary>
    ''' Reloads each box from the stored txt values on every show, replacing whatever the boxes held
    ''' before.
    ''' </summary>
    Private Sub skriv()
        edtZetaUk.Text = cyraDex.Construction.Parametrar.ZetaUk.txt
        edtFIeff.Text = cyraDex.Construction.Parametrar.FIeff.txt
        edtecs.Text = cyraDex.Construction.Parametrar.ecs.txt
        edtEs.Text = cyraDex.Construction.Parametrar.Es.txt
        edtep.Text = cyraDex.Construction.Parametrar.ep.txt
    End Sub

    Private m_Status As enumDialogStatus
End Class
