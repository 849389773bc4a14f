''' <summary>
''' Dialog for editing the geometry and load inputs of a retaining-wall calculation held in the
''' shared cyraDex.Construction.Lasteffekt.Stodmur object. Skriv copies each stored parameter's text
''' into its box whenever the form becomes visible. Each box's Validating handler sends the typed
''' text through that parameter's Validate and puts the returned text back in the box. The OK and
''' Backa buttons hide the form and set Status to eNext or ePrevious, and the caller reads Status to
''' decide where to go next. Any other way of leaving the dialog leaves Status at eBreak, which is
''' set on every display.
''' </summary>
Public Class dlgGeometriLaster
    ''' <summary>
    ''' Backing field for Status. It holds eBreak while the dialog is open and eNext or ePrevious
    ''' after a button click.
    ''' </summary>
    Dim m_Status As enumDialogStatus

    Private ToolTipText As New ToolTip()

    Private Sub dlgGeometriLaster_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        ' AutomaticDelay is in milliseconds, and setting it also sets the ToolTip's initial,
        ' reshow and autopop delays from this one value.
        ToolTipText.AutomaticDelay = 250

        'Geometri
        ToolTipText.SetToolTip(edth, "Stödmurens höjd")
        ToolTipText.SetToolTip(edtb, "Stödmurens bredd")
        ToolTipText.SetToolTip(edtLengd, "Stödmuren längd")
        ToolTipText.SetToolTip(edtd, "Minsta grundläggningsdjup")
        ToolTipText.SetToolTip(edtb_tass, "Framtassens längd")
        ToolTipText.SetToolTip(edtt_mur_ok, "Murens tjocklek i överkant")
        ToolTipText.SetToolTip(edtt_mur_uk, "Murens tjocklek i underkant")
        ToolTipText.SetToolTip(edtt_bpl_vk, "Bottenplattans tjocklek vid muren")
        ToolTipText.SetToolTip(edtt_bpl_hk, "Bottenplattans tjocklek vid fria kanten")
        'laster
        ToolTipText.SetToolTip(edtk0_overlast, "Viljordtryckkoefficient för överlast")
        ToolTipText.SetToolTip(edtqoverlast, "Överlast 20 KPa")
        ToolTipText.SetToolTip(edtQz, "LinjeLast på mur")
        ToolTipText.SetToolTip(edtk0_jordtryck, "Viljordtryckkoefficient för jordtryck")
        ToolTipText.SetToolTip(edtYf, "Fyllningens tunghet")
        ToolTipText.SetToolTip(edtYfm, "Fyllningens vattenmättade tunghet")
        ToolTipText.SetToolTip(edtZgvy, "Grundvattenytans läge (anges från uk bpl)")
        ToolTipText.SetToolTip(edtYc, "Betongens tunghet")
        ToolTipText.SetToolTip(edtfi_dim, "Dimensionerande friktionsvinkel")

    End Sub

    ''' <summary>
    ''' Shown fires only the first time a form instance is displayed, so re-showing this hidden
    ''' instance does not run these steps again; VisibleChanged reloads the boxes and resets Status
    ''' each time the instance becomes visible.
    ''' </summary>
    Private Sub dlgGeometriLaster_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' The third argument is Nothing, so only the OK and Backa buttons are passed to the shared
        ' setup routine.
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        Skriv()
        Me.Status = enumDialogStatus.eBreak
    End Sub

    ''' <summary>
    ''' On the first display this handler and Shown both run, so the boxes are filled and Status is
    ''' reset twice. Later displays of the same hidden instance rely on this handler alone.
    ''' </summary>
    Private Sub dlgGeometriLaster_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
        ' Hide also raises VisibleChanged, and this test skips it, so the Status set by the button
        ' handlers after Hide is not overwritten.
        If Me.Visible Then
            Skriv()
            Me.Status = enumDialogStatus.eBreak
        End If
    End Sub

    ''' <summary>
    ''' Every Validating handler below uses the same pattern. The parameter's Validate gets the
    ''' typed text and the event's Cancel flag, and the text it returns replaces what the user
    ''' typed. If Cancel ends up True, WinForms keeps focus in the box until it passes.
    ''' </summary>
    Private Sub edth_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edth.Validating
        edth.Text = cyraDex.Construction.Lasteffekt.Stodmur.h.Validate(edth.Text, e.Cancel)
    End Sub
    Private Sub edtb_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtb.Validating
        edtb.Text = cyraDex.Construction.Lasteffekt.Stodmur.b.Validate(edtb.Text, e.Cancel)
    End Sub
    Private Sub edtb_tass_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtb_tass.Validating
        edtb_tass.Text = cyraDex.Construction.Lasteffekt.Stodmur.b_tass.Validate(edtb_tass.Text, e.Cancel)
    End Sub
    Private Sub edtt_bpl_vk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtt_bpl_vk.Validating
        edtt_bpl_vk.Text = cyraDex.Construction.Lasteffekt.Stodmur.t_bpl_vk.Validate(edtt_bpl_vk.Text, e.Cancel)
    End Sub
    Private Sub edtt_bpl_hk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtt_bpl_hk.Validating
        edtt_bpl_hk.Text = cyraDex.Construction.Lasteffekt.Stodmur.t_bpl_hk.Validate(edtt_bpl_hk.Text, e.Cancel)
    End Sub
    Private Sub edtt_mur_ok_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtt_mur_ok.Validating
        edtt_mur_ok.Text = cyraDex.Construction.Lasteffekt.Stodmur.t_mur_ok.Validate(edtt_mur_ok.Text, e.Cancel)
    End Sub
    Private Sub edtt_mur_uk_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtt_mur_uk.Validating
        edtt_mur_uk.Text = cyraDex.Construction.Lasteffekt.Stodmur.t_mur_uk.Validate(edtt_mur_uk.Text, e.Cancel)
    End Sub
    Private Sub edtLengd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtLengd.Validating
        edtLengd.Text = cyraDex.Construction.Lasteffekt.Stodmur.lengd.Validate(edtLengd.Text, e.Cancel)
    End Sub
    Private Sub edtd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtd.Validating
        edtd.Text = cyraDex.Construction.Lasteffekt.Stodmur.d.Validate(edtd.Text, e.Cancel)
    End Sub
    Private Sub edtk0_jordtryck_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtk0_jordtryck.Validating
        edtk0_jordtryck.Text = cyraDex.Construction.Lasteffekt.Stodmur.k0_jordtryck.Validate(edtk0_jordtryck.Text, e.Cancel)
    End Sub
    Private Sub edtk0_overlast_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtk0_overlast.Validating
        edtk0_overlast.Text = cyraDex.Construction.Lasteffekt.Stodmur.k0_overlast.Validate(edtk0_overlast.Text, e.Cancel)
    End Sub
    Private Sub edtqoverlast_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtqoverlast.Validating
        edtqoverlast.Text = cyraDex.Construction.Lasteffekt.Stodmur.qoverlast.Validate(edtqoverlast.Text, e.Cancel)
    End Sub
    Private Sub edtQz_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtQz.Validating
        edtQz.Text = cyraDex.Construction.Lasteffekt.Stodmur.Qz.Validate(edtQz.Text, e.Cancel)
    End Sub
    Private Sub edtZgvy_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtZgvy.Validating
        edtZgvy.Text = cyraDex.Construction.Lasteffekt.Stodmur.Zgvy.Validate(edtZgvy.Text, e.Cancel)
    End Sub
    Private Sub edtYf_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYf.Validating
        ' The Yf box is bound to the gamma_jord parameter, not to a parameter named Yf.
        edtYf.Text = cyraDex.Construction.Lasteffekt.Stodmur.gamma_jord.Validate(edtYf.Text, e.Cancel)
    End Sub
    Private Sub edtYfm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYfm.Validating
        ' Yfm is the only unit-weight box here whose parameter has the same name as the box.
        edtYfm.Text = cyraDex.Construction.Lasteffekt.Stodmur.Yfm.Validate(edtYfm.Text, e.Cancel)
    End Sub
    Private Sub edtfi_dim_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtfi_dim.Validating
        edtfi_dim.Text = cyraDex.Construction.Lasteffekt.Stodmur.fi_dim.Validate(edtfi_dim.Text, e.Cancel)
    End Sub
    Private Sub edtYc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYc.Validating
        ' The Yc box is bound to gamma_btg. Skriv reads the same pair, so a rename must change
        ' both places.
        edtYc.Text = cyraDex.Construction.Lasteffekt.Stodmur.gamma_btg.Validate(edtYc.Text, e.Cancel)
    End Sub

    ''' <summary>
    ''' The button hides the form rather than closing it, so the instance and its Stodmur bindings
    ''' survive for the next Show. The caller then reads eNext.
    ''' </summary>
    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        Me.Hide()
        Me.Status = enumDialogStatus.eNext
    End Sub
    ''' <summary>
    ''' This works like OK but reports ePrevious, so the caller can step back to the preceding
    ''' dialog.
    ''' </summary>
    Private Sub btnBacka_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBacka.Click
        Me.Hide()
        Me.Status = enumDialogStatus.ePrevious
    End Sub


    ''' <summary>
    ''' Callers read this after the dialog is hidden. eBreak means neither button was used during
    ''' the latest display.
    ''' </summary>
    Public Property Status() As enumDialogStatus
        Get
            Status = m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property

    ''' <summary>
    ''' Loads every box from the stored .txt of its Stodmur parameter. Text left in a box that never
    ''' reached Validate is therefore replaced by the stored value the next time the form is shown.
    ''' It uses the same box-to-parameter pairs as the Validating handlers.
    ''' </summary>
    Private Sub Skriv()

        edth.Text = cyraDex.Construction.Lasteffekt.Stodmur.h.txt
        edtb.Text = cyraDex.Construction.Lasteffekt.Stodmur.b.txt
        edtLengd.Text = cyraDex.Construction.Lasteffekt.Stodmur.lengd.txt
        edtd.Text = cyraDex.Construction.Lasteffekt.Stodmur.d.txt
        edtb_tass.Text = cyraDex.Construction.Lasteffekt.Stodmur.b_tass.txt
        edtt_bpl_vk.Text = cyraDex.Construction.Lasteffekt.Stodmur.t_bpl_vk.txt
        edtt_bpl_hk.Text = cyraDex.Construction.Lasteffekt.Stodmur.t_bpl_hk.txt
        edtt_mur_ok.Text = cyraDex.Construction.Lasteffekt.Stodmur.t_mur_ok.txt
        edtt_mur_uk.Text = cyraDex.Construction.Lasteffekt.Stodmur.t_mur_uk.txt

        ' The load boxes follow the geometry boxes, in the same order as the two tooltip groups in
        ' Load.
        edtk0_jordtryck.Text = cyraDex.Construction.Lasteffekt.Stodmur.k0_jordtryck.txt
        edtk0_overlast.Text = cyraDex.Construction.Lasteffekt.Stodmur.k0_overlast.txt
        edtqoverlast.Text = cyraDex.Construction.Lasteffekt.Stodmur.qoverlast.txt
        edtQz.Text = cyraDex.Construction.Lasteffekt.Stodmur.Qz.txt
        edtZgvy.Text = cyraDex.Construction.Lasteffekt.Stodmur.Zgvy.txt
        edtYf.Text = cyraDex.Construction.Lasteffekt.Stodmur.gamma_jord.txt
        edtYfm.Text = cyraDex.Construction.Lasteffekt.Stodmur.Yfm.txt
        edtfi_dim.Text = cyraDex.Construction.Lasteffekt.Stodmur.fi_dim.txt
        edtYc.Text = cyraDex.Construction.Lasteffekt.Stodmur.gamma_btg.txt


    End Sub
End Class
