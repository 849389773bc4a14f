''' <summary>
''' Edits calculation parameters held under cyraDex.Construction in a step dialog with OK and Back
''' buttons. When the form is shown, the two checkboxes are set from the concrete material and skriv
''' fills every text box from its parameter. Each text box's Validating handler passes the typed
''' text and e.Cancel to the matching parameter's validator, then puts the returned text back in the
''' box. The checkboxes write straight to the concrete material when they validate. OK and Back hide
''' the form rather than close it, and record which way the user left in a status that Status
''' exposes.
''' </summary>
Public Class dlgParam
    ''' <summary>
    ''' Set to eBreak each time the form is shown, and changed only by OK, Back or the Status
    ''' setter, so leaving any other way reports eBreak.
    ''' </summary>
    Private m_Status As enumDialogStatus

    Private Sub dlgParam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTipText.SetToolTip(chkAl12d, "Ec2 ekv. 9.2")

    End Sub


    Private Sub dlgParam_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        ' The box is checked only when eAl is e12d. Any other eAl value shows unchecked, and
        ' validating the box then stores eCalc.
        chkAl12d.Checked = cyraDex.Construction.BetongMaterial.eAl = clsConcreteMaterial.enumAl.e12d
        chkDragningVinkelrat.Checked = cyraDex.Construction.BetongMaterial.islbrqd.Value

        ' Runs on every Shown, so values entered earlier that are not yet stored are overwritten
        ' by the current parameter values.
        Call skriv()

        ' Set after loading, so the status from a previous showing does not carry over.
        m_Status = enumDialogStatus.eBreak

    End Sub

    ''' <summary>
    ''' Hides rather than closes, so the form and its control values stay available for another
    ''' Show.
    ''' </summary>
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        Me.Hide()
        m_Status = enumDialogStatus.eNext

    End Sub

    Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click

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
    ''' Each handler like this one lets the parameter both decide whether the text is accepted and
    ''' reformat it, because the box shows the returned string.
    ''' </summary>
    Private Sub edtFieffVA_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtFieffVA.Validating

        edtFieffVA.Text = cyraDex.Construction.SLSCrackControl.Fieff.Validate(edtFieffVA.Text, e.Cancel)
    End Sub

    Private Sub edtkt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtkt.Validating

        edtkt.Text = cyraDex.Construction.Parametrar.kt.Validate(edtkt.Text, e.Cancel)
    End Sub

    Private Sub edtwkmaxok_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtwkmaxok.Validating

        ' The crack width limits go through Validatemm, matching the txtmm form that skriv shows,
        ' so input and display use the same unit.
        edtwkmaxok.Text = cyraDex.Construction.Parametrar.wkmaxOk.Validatemm(edtwkmaxok.Text, e.Cancel)
    End Sub

    Private Sub edtwkmaxuk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtwkmaxuk.Validating

        edtwkmaxuk.Text = cyraDex.Construction.Parametrar.wkmaxUk.Validatemm(edtwkmaxuk.Text, e.Cancel)
    End Sub

    Private Sub edtZetaOk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtZetaOk.Validating

        edtZetaOk.Text = cyraDex.Construction.Parametrar.ZetaOk.Validate(edtZetaOk.Text, e.Cancel)
    End Sub

    Private Sub edtZetaUk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtZetaUk.Validating

        edtZetaUk.Text = cyraDex.Construction.Parametrar.ZetaUk.Validate(edtZetaUk.Text, e.Cancel)
    End Sub

    Private Sub edtFieffVB_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtFieffVB.Validating

        edtFieffVB.Text = cyraDex.Construction.SLSCrackWidth.Fieff.Validate(edtFieffVB.Text, e.Cancel)
    End Sub

    Private Sub edtBetaBygel_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBetaBygel.Validating

        edtBetaBygel.Text = cyraDex.Construction.Parametrar.BetaBygel.Validate(edtBetaBygel.Text, e.Cancel)
    End Sub

    Private Sub edtTeta_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtTeta.Validating

        edtTeta.Text = cyraDex.Construction.Parametrar.Teta.Validate(edtTeta.Text, e.Cancel)
    End Sub

    Private Sub edtSkarPerBygel_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtSkarPerBygel.Validating

        edtSkarPerBygel.Text = cyraDex.Construction.Parametrar.SkarPerBygel.Validate(edtSkarPerBygel.Text, e.Cancel)
    End Sub

    Private Sub edtBockningsRadie_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBockningsRadie.Validating

        edtBockningsRadie.Text = cyraDex.Construction.Fatigue.BockningsRadie.Validatemm(edtBockningsRadie.Text, e.Cancel)
    End Sub


    ''' <summary>
    ''' Checked stores e12d and unchecked stores eCalc, so the material never keeps any other eAl
    ''' value once this box has validated.
    ''' </summary>
    Private Sub chkAl15d_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkAl12d.Validating

        If chkAl12d.Checked Then
            cyraDex.Construction.BetongMaterial.eAl = clsConcreteMaterial.enumAl.e12d
        Else
            cyraDex.Construction.BetongMaterial.eAl = clsConcreteMaterial.enumAl.eCalc
        End If
        ' A checkbox cannot hold invalid input, so focus is never held here.
        e.Cancel = False

    End Sub

    Private Sub chkDragningVinkelrat_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkDragningVinkelrat.Validating

        cyraDex.Construction.BetongMaterial.islbrqd.Value = chkDragningVinkelrat.Checked
        e.Cancel = False

    End Sub

    ''' <summary>
    ''' The mm fields use txtmm and the others use txt, to match the form each Validating handler
    ''' reads back.
    ''' </summary>
    Private Sub skriv()

        edtkt.Text = cyraDex.Construction.Parametrar.kt.txt
        edtwkmaxok.Text = cyraDex.Construction.Parametrar.wkmaxOk.txtmm
        edtwkmaxuk.Text = cyraDex.Construction.Parametrar.wkmaxUk.txtmm
        edtZetaOk.Text = cyraDex.Construction.Parametrar.ZetaOk.txt
        edtZetaUk.Text = cyraDex.Construction.Parametrar.ZetaUk.txt
        edtBetaBygel.Text = cyraDex.Construction.Parametrar.BetaBygel.txt
        edtSkarPerBygel.Text = cyraDex.Construction.Parametrar.SkarPerBygel.txt
        edtBockningsRadie.Text = cyraDex.Construction.Fatigue.BockningsRadie.txtmm
        edtTeta.Text = cyraDex.Construction.Parametrar.Teta.txt
        edtFieffVA.Text = cyraDex.Construction.SLSCrackControl.Fieff.txt
        edtFieffVB.Text = cyraDex.Construction.SLSCrackWidth.Fieff.txt

    End Sub

End Class
