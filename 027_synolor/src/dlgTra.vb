''' <summary>
''' Dialog för val av regel
''' </summary>
Public Class dlgTra
    Dim m_Status As enumDialogStatus
    Dim ToolTipText As New System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The section being edited. It must be assigned before the dialog loads, because Load and
    ''' Shown read it directly. Each control writes back into it when it validates or is clicked, so
    ''' edits are stored whether or not OK is pressed.
    ''' </summary>
    Property tra As clsEc5_Section

    ''' <summary>
    ''' Shown runs after Load, so the checkboxes and text fields are filled only once both combo
    ''' lists have been built.
    ''' </summary>
    Private Sub dlgTra_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        chkStagadVeka.Checked = tra.StagadVeka.Value
        chkExponerad.Checked = tra.Exponerad.Value
        Skriv()
        ' Reset on every showing, so a status left by an earlier OK or Backa does not carry over.
        ' Closing the dialog any other way leaves eBreak for the caller.
        m_Status = enumDialogStatus.eBreak

    End Sub

    Private Sub dlgTra_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Int16

        ' Items are inserted in the same order as in tra's list, so a combo position equals the
        ' list index that the Validating handler writes back.
        cmbKlimatklass.Items.Clear()
        For i = 0 To tra.Klimatklass.Antal - 1
            cmbKlimatklass.Items.Insert(i, tra.Klimatklass.Item(i))
        Next

        cmbMaterial.Items.Clear()
        For i = 0 To tra.Material.Antal - 1
            cmbMaterial.Items.Insert(i, tra.Material.Item(i))
        Next

        ToolTipText.AutomaticDelay = 250
        ToolTipText.SetToolTip(cmbMaterial, tra.MaterialToolTipText)
        ToolTipText.SetToolTip(cmbKlimatklass, tra.KlimatToolTipText)
        ToolTipText.SetToolTip(chkExponerad, tra.ExponeradToolTipText)
        ToolTipText.SetToolTip(lblStyvhet, "Styvheten beräknas med följande formel Dy=E*t^3/12'")
        ToolTipText.SetToolTip(chkSamvMedSpanskiva, "Om spånskivan samverkar med balkarna, skruvning + limning")
        Skriv()

    End Sub

    Private Sub cmbKlimatklass_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbKlimatklass.Validating
        ' The combo's position is stored as the index, relying on the item order built in Load.
        ' Validation is never cancelled here.
        tra.Klimatklass.Index = cmbKlimatklass.SelectedIndex
        e.Cancel = False

    End Sub

    Private Sub chkExponerad_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles chkExponerad.Validating
        tra.Exponerad.Value = chkExponerad.Checked
        e.Cancel = False

    End Sub

    Private Sub cmbMaterial_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbMaterial.Validating
        tra.Material.Index = cmbMaterial.SelectedIndex
        e.Cancel = False

    End Sub

    Private Sub edtHojd_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtHojd.Validating
        ' The text is run through the section's millimetre validator together with e.Cancel, and
        ' the returned text is shown in the box.
        edtHojd.Text = tra.Height.Validatemm(edtHojd.Text, e.Cancel)
    End Sub

    Private Sub edtBredd_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtBredd.Validating
        edtBredd.Text = tra.Bredd.Validatemm(edtBredd.Text, e.Cancel)
    End Sub

    ''' <summary>
    ''' This is handled on Click rather than Validating, so the stored flag and the visibility of
    ''' the spacing frame change at once when the box is toggled.
    ''' </summary>
    Private Sub chkStagadVeka_Click(sender As Object, e As System.EventArgs) Handles chkStagadVeka.Click
        tra.StagadVeka.Value = chkStagadVeka.Checked
        SkrivStagning()
    End Sub

    Private Sub edtLvok_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtLvok.Validating
        edtLvok.Text = tra.Lvok.Validate(edtLvok.Text, e.Cancel)
    End Sub

    Private Sub edtLvuk_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtLvuk.Validating
        edtLvuk.Text = tra.Lvuk.Validate(edtLvuk.Text, e.Cancel)
    End Sub

    Private Sub chkSamvMedSpanskiva_Click(sender As Object, e As EventArgs) Handles chkSamvMedSpanskiva.Click
        tra.SviktStyvhet.SamvMedSpanskiva.Value = chkSamvMedSpanskiva.Checked
    End Sub

    Private Sub edtStyvhetVinkelrat_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtStyvhetVinkelrat.Validating
        edtStyvhetVinkelrat.Text = tra.SviktStyvhet.Styvhet.Validate(edtStyvhetVinkelrat.Text, e.Cancel)
    End Sub

    ''' <summary>
    ''' Fills every control from tra. The stiffness frame and its fields are filled and shown only
    ''' when cyraDex.Construction.visaEfP1KN is set.
    ''' </summary>
    Private Sub Skriv()
        cmbKlimatklass.Text = tra.Klimatklass.text
        cmbMaterial.Text = tra.Material.text
        edtHojd.Text = tra.Height.txtmm
        edtBredd.Text = tra.Bredd.txtmm

        If cyraDex.Construction.visaEfP1KN Then
            frameSvikt.Visible = True
            edtStyvhetVinkelrat.Text = tra.SviktStyvhet.Styvhet.txt
            chkSamvMedSpanskiva.Checked = tra.SviktStyvhet.SamvMedSpanskiva.Value
        Else
            frameSvikt.Visible = False
        End If

        SkrivStagning()
    End Sub

    ''' <summary>
    ''' Refreshes only the two lengths and the frame visibility, so the checkbox Click handler can
    ''' call it without rewriting the other fields.
    ''' </summary>
    Private Sub SkrivStagning()
        edtLvok.Text = tra.Lvok.txt
        edtLvuk.Text = tra.Lvuk.txt
        frameStagningsavstand.Visible = tra.StagadVeka.Value
    End Sub

    ''' <summary>
    ''' Opens dlgBalkDimensioner at the button's position. Afterwards height, width and material are
    ''' read again from tra, but the climate class is not.
    ''' </summary>
    Private Sub btnBalkDimension_Click(sender As Object, e As EventArgs) Handles btnBalkDimension.Click
        Dim x, y As Single

        x = btnBalkDimension.Left
        y = btnBalkDimension.Top
        cyraDex.frm.ShowDlgXY(Me, My.Forms.dlgBalkDimensioner, x, y)

        edtHojd.Text = tra.Height.txtmm
        edtBredd.Text = tra.Bredd.txtmm
        cmbMaterial.Text = tra.Material.text

    End Sub

    ''' <summary>
    ''' After the stiffness sub-dialog closes, only the stiffness text is read again from tra.
    ''' </summary>
    Private Sub btnSviktStyvhet_Click(sender As Object, e As EventArgs) Handles btnSviktStyvhet.Click
        Dim x, y As Single

        x = btnSviktStyvhet.Left
        y = btnSviktStyvhet.Top
        cyraDex.frm.ShowDlgXY(Me, My.Forms.dlgSviktStyvhet, x, y)
        edtStyvhetVinkelrat.Text = tra.SviktStyvhet.Styvhet.txt
    End Sub

    ''' <summary>
    ''' Hide keeps the form instance and its values, and the caller reads Status afterwards.
    ''' </summary>
    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(sender As Object, e As EventArgs) Handles btnBacka.Click
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub

    ''' <summary>
    ''' Lets the caller read the result and also set it, for example to clear it before showing the
    ''' dialog again.
    ''' </summary>
    Property Status As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property

End Class
