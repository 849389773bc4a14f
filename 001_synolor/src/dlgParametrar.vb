' Shows the construction parameters held in cyraDex.Construction in text boxes, checks each edit
' through that parameter's own validate method, and reports how the user left through Status. On
' Shown it sets the buttons for guided or standalone use, loads the shared checkbox from
' omGeDefAef and fills the boxes through skriv. OK and Back both commit with SetIndataParam before
' hiding the form, then set Status, so a caller reading Status sees parameters that are already
' applied. Clicking the checkbox runs skriv again, which stores the choice and shows or hides the
' shared frame.
Imports System.ComponentModel

Public Class dlgParametrar
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to eBreak when the form is shown, and changed only by the OK and Back handlers, so any
    ''' other way of leaving the dialog reports eBreak.
    ''' </summary>
    Private m_Status As enumDialogStatus

    Private Sub dlgParametrar_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If clsfrm.Guiden Then
            OKButton.Text = "Nästa >"
            btnBacka.Visible = True
        Else
            OKButton.Text = "Stäng"
            btnBacka.Visible = False
        End If

        ' Loaded before skriv runs, because skriv writes the checkbox state back to omGeDefAef;
        ' doing it in the other order would overwrite the stored choice with the designer default.
        chkGeAefDef.Checked = cyraDex.Construction.DefAef.omGeDefAef.lValue

        skriv()
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click

        ' Parameters are committed before the form hides, so they are in place by the time the
        ' caller goes on. The form is hidden rather than closed, so Status can still be read
        ' afterwards.
        cyraDex.Construction.SetIndataParam()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub
    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBacka.Click

        ' Going back commits the edits in the same way as OK, so values typed here are kept when
        ' the user returns to the previous step.
        cyraDex.Construction.SetIndataParam()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
    Public Property Status() As enumDialogStatus
        Get
            Status = m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property

    ''' <summary>
    ''' The current cancel flag is copied into a local and passed to Validate. Whatever the call
    ''' leaves in the local is copied back to e.Cancel. The box then shows the returned text, which
    ''' may differ from what was typed. Each handler below follows the same pattern.
    ''' </summary>
    Private Sub edtBeta_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtkt.Validating
        Dim kt = cyraDex.Construction.Param.kt
        Dim cancel = e.Cancel
        edtkt.Text = kt.Validate(edtkt.Text, cancel)
        e.Cancel = cancel
    End Sub

    Private Sub edtZetaOk_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtZetaOk.Validating
        Dim ZetaOk = cyraDex.Construction.Param.ZetaOk
        Dim cancel = e.Cancel
        edtZetaOk.Text = ZetaOk.Validate(edtZetaOk.Text, cancel)
        e.Cancel = cancel
    End Sub

    Private Sub edtZetaUk_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtZetaUk.Validating
        Dim ZetaUk = cyraDex.Construction.Param.ZetaUk
        Dim cancel = e.Cancel
        edtZetaUk.Text = ZetaUk.Validate(edtZetaUk.Text, cancel)
        e.Cancel = cancel
    End Sub

    Private Sub edtFIeff_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtFIeff.Validating
        Dim FIeff = cyraDex.Construction.Param.FIeff
        Dim cancel = e.Cancel
        edtFIeff.Text = FIeff.Validate(edtFIeff.Text, cancel)
        e.Cancel = cancel
    End Sub

    Private Sub edtecs_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtecs.Validating
        Dim ecs = cyraDex.Construction.Param.ecs
        Dim cancel = e.Cancel
        edtecs.Text = ecs.Validate(edtecs.Text, cancel)
        e.Cancel = cancel
    End Sub

    Private Sub edtEs_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtEs.Validating
        Dim Es = cyraDex.Construction.Param.Es
        Dim cancel = e.Cancel
        edtEs.Text = Es.Validate(edtEs.Text, cancel)
        e.Cancel = cancel
    End Sub

    Private Sub edtDefmax_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtDefmax.Validating
        Dim Defmax = cyraDex.Construction.Param.Defmax
        Dim cancel = e.Cancel
        ' Uses the mm variant, which matches the txtmm text that skriv puts in this box.
        edtDefmax.Text = Defmax.Validatemm(edtDefmax.Text, cancel)
        e.Cancel = cancel
    End Sub

    Private Sub edtDef_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtDef.Validating
        Dim Def = cyraDex.Construction.DefAef.Def
        Dim cancel = e.Cancel
        edtDef.Text = Def.Validatemm(edtDef.Text, cancel)
        e.Cancel = cancel
    End Sub

    Private Sub edtAef_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtAef.Validating
        Dim Aef = cyraDex.Construction.DefAef.Aef
        Dim cancel = e.Cancel
        ' Uses Validatebase, while skriv fills this box with plain txt.
        edtAef.Text = Aef.Validatebase(edtAef.Text, cancel)
        e.Cancel = cancel
    End Sub

    Private Sub edtAsAef_Validating(sender As Object, e As CancelEventArgs) Handles edtAsAef.Validating
        Dim Asaef = cyraDex.Construction.DefAef.Asaef
        Dim cancel = e.Cancel
        edtAsAef.Text = Asaef.Validatebase(edtAsAef.Text, cancel)
        e.Cancel = cancel
    End Sub

    ''' <summary>
    ''' Handled on Click rather than CheckedChanged, so setting Checked in code when the form is
    ''' shown does not run skriv a second time.
    ''' </summary>
    Private Sub chkGeAefDef_Click(sender As Object, e As EventArgs) Handles chkGeAefDef.Click
        skriv()
    End Sub

    Private Sub skriv()
        edtkt.Text = cyraDex.Construction.Param.kt.txt
        edtZetaOk.Text = cyraDex.Construction.Param.ZetaOk.txt
        edtZetaUk.Text = cyraDex.Construction.Param.ZetaUk.txt
        edtFIeff.Text = cyraDex.Construction.Param.FIeff.txt
        edtecs.Text = cyraDex.Construction.Param.ecs.txt
        edtEs.Text = cyraDex.Construction.Param.Es.txt
        edtDefmax.Text = cyraDex.Construction.Param.Defmax.txtmm

        ' IIf returns 1 or 0 as Object, and the assignment turns that into True or False. For
        ' example, a checked box gives 1, which becomes True.
        Dim bGemensamt As Boolean = IIf(chkGeAefDef.Checked, 1, 0)
        frameGeAefDef.Visible = bGemensamt
        ' The choice is stored on every call, so one click both saves the setting and refreshes
        ' the view.
        cyraDex.Construction.DefAef.omGeDefAef.Value = bGemensamt
        ' When the box is unchecked, the three shared boxes keep their old text and are only
        ' hidden with the frame.
        If bGemensamt Then
            edtDef.Text = cyraDex.Construction.DefAef.Def.txtmm
            edtAef.Text = cyraDex.Construction.DefAef.Aef.txt
            edtAsAef.Text = cyraDex.Construction.DefAef.Asaef.txt
        End If
    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click

    End Sub

    Private Sub Label3_Click(sender As Object, e As EventArgs) Handles Label3.Click

    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click

    End Sub

    Private Sub chkGeAefDef_CheckedChanged(sender As Object, e As EventArgs) Handles chkGeAefDef.CheckedChanged

    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    Private Sub Label12_Click(sender As Object, e As EventArgs) Handles Label12.Click

    End Sub

    Private Sub Label11_Click(sender As Object, e As EventArgs) Handles Label11.Click

    End Sub

    Private Sub Label10_Click(sender As Object, e As EventArgs) Handles Label10.Click

    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click

    End Sub

    Private Sub Label9_Click(sender As Object, e As EventArgs) Handles Label9.Click

    End Sub

    Private Sub Label8_Click(sender As Object, e As EventArgs) Handles Label8.Click

    End Sub
End Class
