' A dialog form that shows design load and shear parameters held in cyraDex.Construction.Indata,
' lets the user edit them, and reports through Status how it was left. When shown, skriv fills
' every text box and Status is preset to eBreak. Each box's Validating handler passes its text to
' the matching Indata member and writes the returned text back. OK and Backa both call
' SetIndataParam, hide the form and set Status to eNext or ePrevious. A caller that reads Status
' after the form closes any other way sees eBreak, unless Status was assigned from outside.
Option Strict Off
Option Explicit On
Public Class dlgParam
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Outcome of the dialog, exposed through Status.
    ''' </summary>
    Dim m_Status As enumDialogStatus
    Dim ToolTipText As ToolTip = New ToolTip

    Private Sub dlgParam_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Up to 1/4 sec delay before showing tooltip
        ToolTipText.AutomaticDelay = 250
        ' Tooltips are set for every edit box except edtTeta.
        ToolTipText.SetToolTip(edtSvd, "Dimensionerande tvärkraft")
        ToolTipText.SetToolTip(edtSmd, "Dimensionerande moment")
        ToolTipText.SetToolTip(edtSnd, "Dimensionerande normalkraft")
        ToolTipText.SetToolTip(edtKi, "Inverkan av variabel balkhöjd, Ec2 Figur 6.2,  Vccd/Vtd=ki*MEd/d")
        ToolTipText.SetToolTip(edtBeta, "Reduktion av last nära upplaget,Ec2 avsnitt 6.2.2(6), β=av/2d")
        ToolTipText.SetToolTip(edtAlpha, "Bygellutningen")
        ToolTipText.SetToolTip(edtAs0, "Böjarmeringsarea, Ec2 Figur 6.3")
        ToolTipText.SetToolTip(edtd, "Effektiv höjd")
    End Sub

    Private Sub dlgParam_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The third argument is Nothing; only the OK and Backa buttons are passed.
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        skriv()

        ' Set after skriv, so eBreak stays the result until one of the two buttons is clicked.
        m_Status = enumDialogStatus.eBreak
    End Sub


    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' The same call is made for Backa, so edited values are stored whether the user goes
        ' forward or back.
        cyraDex.Construction.Indata.SetIndataParam()

        ' Hide keeps the form instance and its controls, so the same dialog can be shown again.
        Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        cyraDex.Construction.Indata.SetIndataParam()
        Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub


    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property


    Private Sub edtSvd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtSvd.Validating
        ' Validate receives both the typed text and e.Cancel, and its returned text replaces what
        ' the user typed.
        edtSvd.Text = cyraDex.Construction.Indata.Svd.Validate(edtSvd.Text, e.Cancel)
    End Sub


    Private Sub edtSmd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtSmd.Validating
        edtSmd.Text = cyraDex.Construction.Indata.Smd.Validate(edtSmd.Text, e.Cancel)
    End Sub

    Private Sub edtSnd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtSnd.Validating
        edtSnd.Text = cyraDex.Construction.Indata.Snd.Validate(edtSnd.Text, e.Cancel)
    End Sub

    ''' <summary>
    ''' Handles edtKi, whatever the method name says, and checks the text against Indata.Ki.
    ''' </summary>
    Private Sub edtRviSvd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtKi.Validating
        edtKi.Text = cyraDex.Construction.Indata.Ki.Validate(edtKi.Text, e.Cancel)
    End Sub

    ''' <summary>
    ''' Handles edtBeta, which is checked against Indata.Beta.
    ''' </summary>
    Private Sub edtSvd0Svdred_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBeta.Validating
        edtBeta.Text = cyraDex.Construction.Indata.Beta.Validate(edtBeta.Text, e.Cancel)
    End Sub

    ''' <summary>
    ''' Handles edtAlpha, which is checked against Indata.alpha.
    ''' </summary>
    Private Sub edtBeta_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtAlpha.Validating
        edtAlpha.Text = cyraDex.Construction.Indata.alpha.Validate(edtAlpha.Text, e.Cancel)
    End Sub

    Private Sub edtTeta_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtTeta.Validating
        edtTeta.Text = cyraDex.Construction.Indata.Teta.Validate(edtTeta.Text, e.Cancel)
    End Sub


    Private Sub edtAs0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtAs0.Validating
        ' As0 uses Validatebase rather than Validate.
        edtAs0.Text = cyraDex.Construction.Indata.As0.Validatebase(edtAs0.Text, e.Cancel)
    End Sub

    Private Sub edtd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtd.Validating
        ' D is checked with Validatemm, and skriv reads it back through txtmm.
        edtd.Text = cyraDex.Construction.Indata.D.Validatemm(edtd.Text, e.Cancel)
    End Sub

    ''' <summary>
    ''' Copies the stored text of each Indata value into its box. It runs on Shown, so values
    ''' changed elsewhere appear each time the dialog opens.
    ''' </summary>
    Private Sub skriv()

        edtSvd.Text = cyraDex.Construction.Indata.Svd.txt 'Dimensionerande skjuvkraft [kN]
        edtSmd.Text = cyraDex.Construction.Indata.Smd.txt 'Dimensionerande moment [kNm]
        edtSnd.Text = cyraDex.Construction.Indata.Snd.txt    'Dimensionerande normalkraft, (tryck>0) [kN]

        edtKi.Text = cyraDex.Construction.Indata.Ki.txt 'Koefficient som beskriver inverkan av variabel balkhöjd Vccd/Vtd=ki*Med/d
        edtBeta.Text = cyraDex.Construction.Indata.Beta.txt 'Reduktion av lasten nära upplaget av=0.5*d;  Beta= av/(2*d)
        edtAlpha.Text = cyraDex.Construction.Indata.alpha.txt 'Bygellutningen i grader
        edtTeta.Text = cyraDex.Construction.Indata.Teta.txt 'Trycksträvans lutning


        edtAs0.Text = cyraDex.Construction.Indata.As0.txt  'Böjarmeringsarea [mm²]
        edtd.Text = cyraDex.Construction.Indata.D.txtmm 'Effektiv höjd

    End Sub


End Class
