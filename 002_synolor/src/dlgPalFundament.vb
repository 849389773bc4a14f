' Dialog for entering the loads, column and slab dimensions, pile type and pile placement data of
' a pile-supported foundation, all kept in the shared cyraDex.Construction object. Load fills the
' pile-type combo and sets tooltips, and Shown copies the current values into the controls through
' skriv. Each field's Validating handler sends its text through the matching Construction value,
' which returns the shown text and can cancel the focus change. OK and Back both store the input,
' hide the form and record which way to navigate, which the caller reads through Status.
Imports System.ComponentModel


Public Class dlgPalFundament
    ''' <summary>
    ''' Set to eBreak after the fields are filled on Shown; only OK or Back replace it with eNext or
    ''' ePrevious.
    ''' </summary>
    Private m_Status As enumDialogStatus
    Private ToolTipText As New ToolTip

    Private Sub dlgPalFundament_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbPalAntal.Items.Clear()
        ' Inserting each item at its own index keeps the combo order identical to Lista, so
        ' SelectedIndex can later be written straight back as Lista.Index. If Antal is 0 the loop
        ' does not run and the combo stays empty.
        For i As Short = 0 To cyraDex.Construction.Plinttyp.Lista.Antal - 1
            cmbPalAntal.Items.Insert(i, cyraDex.Construction.Plinttyp.Lista(i))
        Next

        ' AutomaticDelay in milliseconds also sets the tooltip's initial, reshow and autopop
        ' delays.
        ToolTipText.AutomaticDelay = 250
        ToolTipText.SetToolTip(edtQbrott, "Brottgränslast på pelaren, programmet adderar egentyngden av fundamentet")
        ToolTipText.SetToolTip(edtQbruks, "Bruksgränslast på pelaren, programmet adderar egentyngden av fundamentet")
        ToolTipText.SetToolTip(edtPelarDim, "Pelarens dimension")
        ToolTipText.SetToolTip(edtPlattabx, "Fundamentets längd, x-riktning")
        ToolTipText.SetToolTip(edtPlattaby, "Fundamentets bredd, y-riktning")
        ToolTipText.SetToolTip(edtPlattah, "Fundamentets höjd, inklusive ingjutningslängd")
        ToolTipText.SetToolTip(edtPalIngjutsLangd, "Pålarnas ingjutningslängd")
        ToolTipText.SetToolTip(edtKantavstand_x, "Kantavstånd påle i x-led, kant till centrum påle")
        ToolTipText.SetToolTip(edtKantavstand_y, "Kantavstånd påle i y-led, kant till centrum påle")
        ToolTipText.SetToolTip(edtTolerans, "Tolerans felslagning pålar")
        ToolTipText.SetToolTip(edtwkmax, "Maximal spricka i höjd med armeringen")
    End Sub

    Private Sub dlgPalFundament_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        ' Fills every control from the stored values before the status is reset, so the dialog
        ' always opens on the current input.
        skriv()
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub edtQbrott_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtQbrott.Validating
        ' e.Cancel is passed to a ByRef parameter, so VB copies it back after the call; a True
        ' value keeps focus in the box. The returned text replaces what the user typed.
        edtQbrott.Text = cyraDex.Construction.Qbrott.Validate(edtQbrott.Text, e.Cancel)
    End Sub

    Private Sub edtQbruks_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtQbruks.Validating
        edtQbruks.Text = cyraDex.Construction.Qbruks.Validate(edtQbruks.Text, e.Cancel)
    End Sub

    Private Sub edtPelarDim_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtPelarDim.Validating
        ' Values read with txtmm in skriv are validated with the matching Validatemm, while the
        ' two loads use Validate and txt, so display and parsing stay in the same form.
        edtPelarDim.Text = cyraDex.Construction.PelarDim.Validatemm(edtPelarDim.Text, e.Cancel)
    End Sub

    Private Sub edtPlattabx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtPlattabx.Validating
        edtPlattabx.Text = cyraDex.Construction.Plattabx.Validatemm(edtPlattabx.Text, e.Cancel)
    End Sub

    Private Sub edtPlattaby_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtPlattaby.Validating
        edtPlattaby.Text = cyraDex.Construction.Plattaby.Validatemm(edtPlattaby.Text, e.Cancel)
    End Sub

    Private Sub edtPlattah_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtPlattah.Validating
        edtPlattah.Text = cyraDex.Construction.Plattah.Validatemm(edtPlattah.Text, e.Cancel)
    End Sub
    Private Sub edtPalBredd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtPalBredd.Validating
        edtPalBredd.Text = cyraDex.Construction.PalBredd.Validatemm(edtPalBredd.Text, e.Cancel)
    End Sub
    Private Sub edtPalIngjutsLangd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtPalIngjutsLangd.Validating
        edtPalIngjutsLangd.Text = cyraDex.Construction.PalIngjutsLangd.Validatemm(edtPalIngjutsLangd.Text, e.Cancel)
    End Sub

    Private Sub edtKantavstand_x_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtKantavstand_x.Validating
        ' The x-direction edge distance is stored in Plattakx and the y-direction one in Plattaky.
        edtKantavstand_x.Text = cyraDex.Construction.Plattakx.Validatemm(edtKantavstand_x.Text, e.Cancel)
    End Sub

    Private Sub edtTolerans_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtTolerans.Validating
        edtTolerans.Text = cyraDex.Construction.PalTolerans.Validatemm(edtTolerans.Text, e.Cancel)
    End Sub

    Private Sub edtKantavstand_y_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtKantavstand_y.Validating
        edtKantavstand_y.Text = cyraDex.Construction.Plattaky.Validatemm(edtKantavstand_y.Text, e.Cancel)
    End Sub

    Private Sub edtwkmax_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtwkmax.Validating
        edtwkmax.Text = cyraDex.Construction.Parametrar.wkmaxUk.Validatemm(edtwkmax.Text, e.Cancel)
    End Sub


    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Input is saved before hiding and setting the status, and Back saves too, so edits
        ' survive going back.
        SetIndata()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub
    Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        SetIndata()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
    ''' <summary>
    ''' The caller may also set the status, for example to reset it before showing the dialog again.
    ''' </summary>
    Public Property Status() As enumDialogStatus
        Get
            Status = m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property

    Private Sub SetIndata()
        ' Relies on the combo and Lista having the same order as built in Load; SelectedIndex is
        ' written unchanged, including -1 when nothing is selected.
        cyraDex.Construction.Plinttyp.Lista.Index = cmbPalAntal.SelectedIndex

        cyraDex.Construction.SetIndataParam()
    End Sub


    Private Sub skriv()
        edtQbrott.Text = cyraDex.Construction.Qbrott.txt
        edtQbruks.Text = cyraDex.Construction.Qbruks.txt
        edtPelarDim.Text = cyraDex.Construction.PelarDim.txtmm
        edtPlattabx.Text = cyraDex.Construction.Plattabx.txtmm
        edtPlattaby.Text = cyraDex.Construction.Plattaby.txtmm
        edtPlattah.Text = cyraDex.Construction.Plattah.txtmm

        ' The combo is set by its text, not by index, so it only selects an item when the text
        ' matches one of the inserted entries.
        cmbPalAntal.Text = cyraDex.Construction.Plinttyp.Lista.Text
        edtPalBredd.Text = cyraDex.Construction.PalBredd.txtmm
        edtPalIngjutsLangd.Text = cyraDex.Construction.PalIngjutsLangd.txtmm
        edtKantavstand_x.Text = cyraDex.Construction.Plattakx.txtmm
        edtKantavstand_y.Text = cyraDex.Construction.Plattaky.txtmm
        edtTolerans.Text = cyraDex.Construction.PalTolerans.txtmm
        edtwkmax.Text = cyraDex.Construction.Parametrar.wkmaxUk.txtmm

    End Sub


End Class
