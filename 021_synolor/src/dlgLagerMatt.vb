''' <summary>
''' A Windows Forms dialog for editing bearing, misalignment, second-order moment method and base
''' plate input, all held in the shared cyraDex.Construction.Lasteffekt model. Load fills the two
''' combo boxes from the model's option lists, and Shown copies every model value into the controls
''' through Skriv and its two frame helpers. Each edit box writes back when focus leaves: the model
''' field's Validate call gets the text and e.Cancel, and its return value becomes the displayed
''' text. OK hides the form, runs two SetIndataParam calls and sets Status to eNext. Backa hides it
''' with ePrevious, and the caller reads Status afterwards.
''' </summary>
Public Class dlgLagerMatt
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Outcome the caller reads through Status. It is set to eBreak each time the form is shown,
    ''' and only OK and Backa change it, so closing the window any other way leaves eBreak.
    ''' </summary>
    Private m_Status As enumDialogStatus

    ''' <summary>
    ''' One ToolTip instance serves the three controls registered in Load.
    ''' </summary>
    Private ToolTipText As New ToolTip()

    Private Sub dlgLagerMatt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim idx As Integer

        ' The list is cleared before refilling, so a repeated Load does not append duplicate
        ' entries.
        cmbMetod.Items.Clear()
        ' Inserting at idx keeps each combo position equal to the model's option index, which lets
        ' cmbMetod_SelectedIndexChanged copy SelectedIndex straight into Metod.Index.
        For idx = 0 To cyraDex.Construction.Lasteffekt.Md2ordning.Metod.Antal - 1
            cmbMetod.Items.Insert(idx, cyraDex.Construction.Lasteffekt.Md2ordning.Metod.item(idx))
        Next

        cmbLagerTyp.Items.Clear()
        ' Same positional mapping as cmbMetod, relied on by cmbLagerTyp_Validating writing
        ' SelectedIndex into Typ.Index.
        For idx = 0 To cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.Typ.Antal - 1
            cmbLagerTyp.Items.Insert(idx, cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.Typ.item(idx))
        Next idx

        ToolTipText.SetToolTip(edtSnedstallning_e0, "Icke avsedd excentricitet, minsta moment vid dimensionerng av tvärsnitt")
        ToolTipText.SetToolTip(edtSnedstallning_e_lager, "Icke avsedd excentricitet lager")
        ToolTipText.SetToolTip(btnMd2ordningen, "Underlag för beräkning av tilläggskrafter")
    End Sub

    Private Sub dlgLagerMatt_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Assigning Checked in code does not raise the Click handler, so this only reflects the
        ' model and writes nothing back.
        chkLagerfriktionStd.Checked = cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.FriktionStd.lValue

        cyraDex.frm.SetOkAndBackaButton(Me.OKButton, Me.btnBacka, Nothing)

        ' Fills every control from the model. It runs after the checkbox is set, so the friction
        ' frame's visibility matches it.
        Skriv()

        ' Set after display, as the default outcome until OK or Backa replaces it.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub cmbLagerTyp_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmbLagerTyp.Validating
        ' The type is committed only when focus leaves the combo, not on each selection change.
        ' The frame is then redrawn so the PTFE area field appears or disappears for the new type.
        cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.Typ.Index = cmbLagerTyp.SelectedIndex
        SkrivframeLagerfriktion()
    End Sub

    Private Sub chkLagerfriktionStd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLagerfriktionStd.Click
        ' The checkbox state is stored as 1 or 0. When checked, SkrivframeLagerfriktion hides the
        ' whole friction frame.
        cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.FriktionStd.Value = IIf(chkLagerfriktionStd.Checked, 1, 0)
        SkrivframeLagerfriktion()
    End Sub


    Private Sub edtareaPTFE_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtareaPTFE.Validating
        ' Each edit box uses this pattern: the model field parses the text, and the returned text
        ' replaces what the user typed, so the box shows the model's own formatting.
        edtareaPTFE.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.areaPTFE.Validate(edtareaPTFE.Text, e.Cancel)
    End Sub


    Private Sub edtAntalLager_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtAntalLager.Validating
        edtAntalLager.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.Antal.Validate(edtAntalLager.Text, e.Cancel)
    End Sub

    Private Sub edtcclager_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtcclager.Validating
        edtcclager.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.cc.Validate(edtcclager.Text, e.Cancel)
    End Sub

    '------------------------------------------------------------------
    ' Snedställning
    '------------------------------------------------------------------



    Private Sub edtSnedstallning_e0_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtSnedstallning_e0.Validating
        ' The two eccentricities use the mm variants Validatemm and txtmm, unlike the other
        ' fields.
        edtSnedstallning_e0.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning.e0.Validatemm(edtSnedstallning_e0.Text, e.Cancel)
    End Sub

    Private Sub edtSnedstallning_e_lager_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtSnedstallning_e_lager.Validating
        edtSnedstallning_e_lager.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning.e_lager.Validatemm(edtSnedstallning_e_lager.Text, e.Cancel)
    End Sub

    Private Sub edtSnedstallning_teta_x_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtSnedstallning_teta_x.Validating
        edtSnedstallning_teta_x.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning.teta_x.Validate(edtSnedstallning_teta_x.Text, e.Cancel)
    End Sub

    Private Sub edtSnedstallning_teta_y_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtSnedstallning_teta_y.Validating
        edtSnedstallning_teta_y.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning.teta_y.Validate(edtSnedstallning_teta_y.Text, e.Cancel)
    End Sub


    Private Sub cmbMetod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMetod.SelectedIndexChanged
        ' The chosen index drives two controls. For example, the fourth entry (index 3) enables
        ' btnMd2ordningen and hides frameNb, while the fifth (index 4) disables the button and
        ' shows frameNb.
        cyraDex.Construction.Lasteffekt.Md2ordning.Metod.Index = cmbMetod.SelectedIndex
        btnMd2ordningen.Enabled = (cyraDex.Construction.Lasteffekt.Md2ordning.Metod.Index = 3)
        SkrivframeNb()
    End Sub

    Private Sub edtNbx_x_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtNbx_x.Validating
        edtNbx_x.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Nbx_x.Validate(edtNbx_x.Text, e.Cancel)
    End Sub
    Private Sub edtNby_y_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtNby_y.Validating
        edtNby_y.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Nby_y.Validate(edtNby_y.Text, e.Cancel)
    End Sub

    Private Sub edtBx_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBx.Validating
        ' Bx and By live directly on Lasteffekt, not under Grundplatta, even though t_bpl beside
        ' them does.
        edtBx.Text = cyraDex.Construction.Lasteffekt.Bx.Validate(edtBx.Text, e.Cancel)
    End Sub
    Private Sub edtBy_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBy.Validating
        edtBy.Text = cyraDex.Construction.Lasteffekt.By.Validate(edtBy.Text, e.Cancel)
    End Sub
    Private Sub edtt_bpl_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtt_bpl.Validating
        edtt_bpl.Text = cyraDex.Construction.Lasteffekt.Grundplatta.t_bpl.Validate(edtt_bpl.Text, e.Cancel)
    End Sub

    Private Sub edtXpc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtXpc.Validating
        edtXpc.Text = cyraDex.Construction.Lasteffekt.xpc.Validate(edtXpc.Text, e.Cancel)
    End Sub
    Private Sub edtYpc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYpc.Validating
        edtYpc.Text = cyraDex.Construction.Lasteffekt.ypc.Validate(edtYpc.Text, e.Cancel)
    End Sub

    Private Sub edtxm_left_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtxm_left.Validating
        edtxm_left.Text = cyraDex.Construction.Lasteffekt.xm_left.Validate(edtxm_left.Text, e.Cancel)
    End Sub
    Private Sub edtxm_right_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtxm_right.Validating
        edtxm_right.Text = cyraDex.Construction.Lasteffekt.xm_right.Validate(edtxm_right.Text, e.Cancel)
    End Sub

    Private Sub edtxv_left_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtxv_left.Validating
        edtxv_left.Text = cyraDex.Construction.Lasteffekt.xv_left.Validate(edtxv_left.Text, e.Cancel)
    End Sub
    Private Sub edtxv_right_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtxv_right.Validating
        edtxv_right.Text = cyraDex.Construction.Lasteffekt.xv_right.Validate(edtxv_right.Text, e.Cancel)
    End Sub

    Private Sub edth_jord_left_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edth_jord_left.Validating
        edth_jord_left.Text = cyraDex.Construction.Lasteffekt.Grundplatta.h_jord_left.Validate(edth_jord_left.Text, e.Cancel)
    End Sub
    Private Sub edth_jord_right_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edth_jord_right.Validating
        edth_jord_right.Text = cyraDex.Construction.Lasteffekt.Grundplatta.h_jord_right.Validate(edth_jord_right.Text, e.Cancel)
    End Sub

    Private Sub edtqoverlast_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtqoverlast.Validating
        edtqoverlast.Text = cyraDex.Construction.Lasteffekt.Grundplatta.qoverlast.Validate(edtqoverlast.Text, e.Cancel)
    End Sub
    Private Sub edtYf_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYf.Validating
        ' The control names do not match the model names: edtYf maps to gamma_jord and edtYc to
        ' gamma_btg.
        edtYf.Text = cyraDex.Construction.Lasteffekt.Grundplatta.gamma_jord.Validate(edtYf.Text, e.Cancel)
    End Sub
    Private Sub edtYc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYc.Validating
        edtYc.Text = cyraDex.Construction.Lasteffekt.Grundplatta.gamma_btg.Validate(edtYc.Text, e.Cancel)
    End Sub


    Private Sub btnCalcSnedstallning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalcSnedstallning.Click
        ' The button's Left and Top are relative to its own container and are passed as the
        ' position for the sub-dialog.
        Dim xp As Single = btnCalcSnedstallning.Left
        Dim yp As Single = btnCalcSnedstallning.Top

        cyraDex.frm.ShowDlgXY(Me, dlgSnedstallning, xp, yp)

        ' After ShowDlgXY returns, e0 and the two teta fields are reread from the model, so the
        ' boxes show what it now holds. e_lager is not refreshed here.
        edtSnedstallning_e0.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning.e0.txtmm
        edtSnedstallning_teta_x.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning.teta_x.txt
        edtSnedstallning_teta_y.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning.teta_y.txt
    End Sub

    Private Sub btnMd2ordningen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMd2ordningen.Click
        Dim xp As Single = btnMd2ordningen.Left
        Dim yp As Single = btnMd2ordningen.Top

        ' Unlike the misalignment button, nothing on this form is reread after the sub-dialog.
        cyraDex.frm.ShowDlgXY(Me, dlgMd2ordning, xp, yp)
    End Sub


    ''' <summary>
    ''' The frame helpers run first, then the method combo and the remaining fields. The button rule
    ''' repeats the one in cmbMetod_SelectedIndexChanged, so the button is correct even if no
    ''' selection event fires.
    ''' </summary>
    Private Sub Skriv()
        SkrivframeLagerfriktion()
        SkrivframeNb()

        ' The method combo is set by its text, not by index, using the model's current entry.
        cmbMetod.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Metod.text
        btnMd2ordningen.Enabled = (cyraDex.Construction.Lasteffekt.Md2ordning.Metod.Index = 3)

        edtAntalLager.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.Antal.txt
        edtcclager.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.cc.txt

        edtBx.Text = cyraDex.Construction.Lasteffekt.Bx.txt
        edtBy.Text = cyraDex.Construction.Lasteffekt.By.txt
        edtXpc.Text = cyraDex.Construction.Lasteffekt.xpc.txt
        edtYpc.Text = cyraDex.Construction.Lasteffekt.ypc.txt
        edtxm_left.Text = cyraDex.Construction.Lasteffekt.xm_left.txt
        edtxm_right.Text = cyraDex.Construction.Lasteffekt.xm_right.txt
        edtxv_left.Text = cyraDex.Construction.Lasteffekt.xv_left.txt
        edtxv_right.Text = cyraDex.Construction.Lasteffekt.xv_right.txt
        edtSnedstallning_e0.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning.e0.txtmm
        edtSnedstallning_e_lager.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning.e_lager.txtmm
        edtSnedstallning_teta_x.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning.teta_x.txt
        edtSnedstallning_teta_y.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Snedstallning.teta_y.txt
        edtt_bpl.Text = cyraDex.Construction.Lasteffekt.Grundplatta.t_bpl.txt

        edth_jord_left.Text = cyraDex.Construction.Lasteffekt.Grundplatta.h_jord_left.txt
        edth_jord_right.Text = cyraDex.Construction.Lasteffekt.Grundplatta.h_jord_right.txt
        edtqoverlast.Text = cyraDex.Construction.Lasteffekt.Grundplatta.qoverlast.txt
        edtYf.Text = cyraDex.Construction.Lasteffekt.Grundplatta.gamma_jord.txt
        edtYc.Text = cyraDex.Construction.Lasteffekt.Grundplatta.gamma_btg.txt
    End Sub

    Private Sub SkrivframeLagerfriktion()
        ' Value is tested as a boolean, so any nonzero value counts as standard friction. In that
        ' case the frame is hidden and its contents are not refreshed.
        If cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.FriktionStd.Value Then
            frameLagerfriktion.Visible = False
        Else
            frameLagerfriktion.Visible = True

            cmbLagerTyp.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.Typ.text
            ' Bearing type index 0 hides the PTFE area and both of its labels. Any other type
            ' shows them and loads the area value.
            If cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.Typ.Index = 0 Then
                edtareaPTFE.Visible = False
                lblAreaPTFE.Visible = False
                lblm2.Visible = False
            Else
                edtareaPTFE.Visible = True
                lblAreaPTFE.Visible = True
                lblm2.Visible = True

                ' The PTFE area text is only refreshed while it is visible. A hidden field keeps
                ' whatever text it last had.
                edtareaPTFE.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.areaPTFE.txt
            End If

        End If
    End Sub

    Private Sub SkrivframeNb()
        ' frameNb is visible only for method index 4. The Nbx and Nby boxes are refreshed either
        ' way, so they are current when the frame appears.
        frameNb.Visible = (cyraDex.Construction.Lasteffekt.Md2ordning.Metod.Index = 4)
        edtNbx_x.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Nbx_x.txt
        edtNby_y.Text = cyraDex.Construction.Lasteffekt.Md2ordning.Nby_y.txt
    End Sub

    '=====================================================
    '           KNAPPFUNKTIONER
    '=====================================================
    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Hide rather than Close keeps the form object alive, so the caller can still read Status.
        Me.Hide()

        '--------------------------------------------
        ' Hantering om inställningar
        '--------------------------------------------
        cyraDex.Construction.Lasteffekt.Snittkrafter.SetIndataParam()

        ' The section forces are handled before the load combination, and Status is set only after
        ' both calls return.
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.SetIndataParam()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        Me.Hide()
        ' Backa skips both SetIndataParam calls. Values already written to the model by the
        ' Validating handlers remain there.
        m_Status = enumDialogStatus.ePrevious
    End Sub

    ''' <summary>
    ''' Lets the caller read the dialog's outcome after it hides, and also lets the caller set it.
    ''' </summary>
    Public Property [Status]() As enumDialogStatus
        Get
            [Status] = m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property


End Class
