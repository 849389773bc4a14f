''' <summary>
''' Dialog that edits section forces, eccentricity and dimensioning method, all kept in shared
''' cyraDex.Construction objects rather than in the form. On Shown it sets the radio buttons from
''' eSecDimMethod and fills the text boxes through Skriv; each radio click stores the new method and
''' calls Skriv again. Each text box's Validating handler passes the typed text to the matching
''' object's Validate and shows the text it returns. OK and Backa both call SetIndataParam on
''' Snittkrafter and Tvarsnitt, hide the form and leave eNext or ePrevious in Status for the caller.
''' </summary>
Public Class dlgSnittKrafter
    Dim ToolTipText As New System.Windows.Forms.ToolTip
    Private m_Status As enumDialogStatus

    Private Sub dlgSnittKrafter_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'skapa tooltiptext -- detta växlar i programmet med tillämpad eurokod och språk -------
        ToolTipText.SetToolTip(edtMsdBrott, cyraDex.Construction.Snittkrafter.SMd_ToolTipText())
        ToolTipText.SetToolTip(edtNsdBrott, cyraDex.Construction.Snittkrafter.SNd_ToolTipText())
        ToolTipText.SetToolTip(edtNexc, cyraDex.Construction.Snittkrafter.en_ToolTipText())
    End Sub

    Private Sub dlgSnittKrafter_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing) ':2009-03-16
        ' Each Checked gets a comparison result, so only the button matching the stored method is
        ' set.
        rbtnDimensionera.Checked = cyraDex.Construction.DimMetod.eSecDimMethod = enumSecDimMethod.Dimension
        rbtnGiven.Checked = cyraDex.Construction.DimMetod.eSecDimMethod = enumSecDimMethod.Given
        rbtnSymmetrisk.Checked = cyraDex.Construction.DimMetod.eSecDimMethod = enumSecDimMethod.Symmetric
        Skriv()
        ' After showing, Status is eBreak, so a dialog closed without OK or Backa reports eBreak
        ' to the caller.
        m_Status = enumDialogStatus.eBreak

    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click

        ' Both buttons store the input the same way, and only the Status they leave differs.
        cyraDex.Construction.Snittkrafter.SetIndataParam()
        cyraDex.Construction.Tvarsnitt.SetIndataParam()

        Me.Hide()
        m_Status = enumDialogStatus.eNext

    End Sub

    Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click

        cyraDex.Construction.Snittkrafter.SetIndataParam()
        cyraDex.Construction.Tvarsnitt.SetIndataParam()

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

    Private Sub edtMsdBrott_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtMsdBrott.Validating
        ' The box shows what Validate returns, which can differ from what was typed.
        edtMsdBrott.Text = cyraDex.Construction.Snittkrafter.SMdBrott.Validate(edtMsdBrott.Text, e.Cancel)
    End Sub

    Private Sub edtNsdBrott_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtNsdBrott.Validating
        edtNsdBrott.Text = cyraDex.Construction.Snittkrafter.SNdBrott.Validate(edtNsdBrott.Text, e.Cancel)
    End Sub

    Private Sub edtNexc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtNexc.Validating
        ' Eccentricity is checked and shown through its mm-specific members, Validatemm here and
        ' txtmm in Skriv.
        edtNexc.Text = cyraDex.Construction.Snittkrafter.en.Validatemm(edtNexc.Text, e.Cancel)
    End Sub

    Private Sub edtAntalJarn_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtAntalJarn.Validating
        edtAntalJarn.Text = cyraDex.Construction.DimMetod.NoOfBars.Validate(edtAntalJarn.Text, e.Cancel)
    End Sub

    Private Sub rbtnDimensionera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnDimensionera.Click
        cyraDex.Construction.DimMetod.eSecDimMethod = enumSecDimMethod.Dimension
        Skriv()
    End Sub

    Private Sub rbtnGiven_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnGiven.Click
        cyraDex.Construction.DimMetod.eSecDimMethod = enumSecDimMethod.Given
        Skriv()
    End Sub

    Private Sub rbtnSymmetrisk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbtnSymmetrisk.Click
        cyraDex.Construction.DimMetod.eSecDimMethod = enumSecDimMethod.Symmetric
        Skriv()
    End Sub

    Private Sub Skriv()
        Dim bGiven As Boolean = (cyraDex.Construction.DimMetod.eSecDimMethod = enumSecDimMethod.Given)
        edtMsdBrott.Text = cyraDex.Construction.Snittkrafter.SMdBrott.txt
        edtNsdBrott.Text = cyraDex.Construction.Snittkrafter.SNdBrott.txt
        edtNexc.Text = cyraDex.Construction.Snittkrafter.en.txtmm
        ' The bar count is shown and refreshed only for the Given method; otherwise its box keeps
        ' its old text while hidden.
        FrameAntalJarn.Visible = bGiven
        If bGiven Then
            edtAntalJarn.Text = cyraDex.Construction.DimMetod.NoOfBars.txt
            edtAntalJarn.Enabled = bGiven
        End If
    End Sub
End Class
