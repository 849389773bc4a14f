' Shows eight values from cyraDex.Construction.Parametrar as text, checks each edit with that
' parameter's own Validate routine, and stores the input when either button closes the dialog.
' Shown fills the boxes through skriv and sets Status to eBreak. The OK and back buttons both call
' SetIndataParam, hide the form and set Status to eNext or ePrevious, so whoever showed the dialog
' can read Status to decide where to go. When clsfrm.Guiden is true the dialog acts as a guide
' step with a back button.
Imports basCyraDex
Imports System.Windows.Forms


Public Class dlgParam

    'Constructor
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub dlgParam_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' In guide mode OK reads "Nästa >" and back is shown; otherwise OK reads "Stäng" and back
        ' is hidden.
        If clsfrm.Guiden Then
            OKButton.Text = "Nästa >"
            btnBacka.Visible = True
        Else
            OKButton.Text = "Stäng"
            btnBacka.Visible = False
        End If
        skriv()
        ' eBreak is the starting result, so closing the form by any route other than the two
        ' buttons leaves Status as eBreak.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        'Transfer data to parameter-object
        cyraDex.Construction.Parametrar.SetIndataParam()
        ' Status is set after Hide but still in this handler, so it is in place once the handler
        ' returns.
        Me.Hide()
        m_Status = enumDialogStatus.eNext

    End Sub

    Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        'Transfer data to parameter-object
        cyraDex.Construction.Parametrar.SetIndataParam()
        Me.Hide()
        ' The same save as OK; only the resulting Status differs.
        m_Status = enumDialogStatus.ePrevious

    End Sub

    Private m_Status As enumDialogStatus
    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    Private Sub edtBeta_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBeta.Validating
        ' The parameter's Validate gets the text and e.Cancel, and its return value replaces the
        ' box text, so a rejected entry can keep the focus here.
        edtBeta.Text = cyraDex.Construction.Parametrar.kt.Validate(edtBeta.Text, e.Cancel)
    End Sub

    Private Sub edtFIeff_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtFIeff.Validating
        edtFIeff.Text = cyraDex.Construction.Parametrar.FIeff.Validate(edtFIeff.Text, e.Cancel)
    End Sub

    Private Sub edtecs_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtecs.Validating
        edtecs.Text = cyraDex.Construction.Parametrar.ecs.Validate(edtecs.Text, e.Cancel)
    End Sub

    Private Sub edtEs_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtEs.Validating
        edtEs.Text = cyraDex.Construction.Parametrar.Es.Validate(edtEs.Text, e.Cancel)
    End Sub

    Private Sub edtwkmaxok_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtwkmaxok.Validating
        ' Both wkmax fields use Validatemm here and txtmm in skriv, and the two must stay paired.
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

    Private Sub skriv()

        With cyraDex.Construction.Parametrar

            ' The box-to-parameter pairing must match the Validating handlers; for example,
            ' edtBeta goes with kt.
            Me.edtBeta.Text = .kt.txt
            Me.edtFIeff.Text = .FIeff.txt
            Me.edtecs.Text = .ecs.txt
            Me.edtEs.Text = .Es.txt
            Me.edtwkmaxok.Text = .wkmaxOk.txtmm
            Me.edtwkmaxuk.Text = .wkmaxUk.txtmm
            Me.edtZetaOk.Text = .ZetaOk.txt
            Me.edtZetaUk.Text = .ZetaUk.txt

        End With

    End Sub

End Class
