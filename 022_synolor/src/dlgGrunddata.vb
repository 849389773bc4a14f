''' <summary>
''' One wizard step for ground data. Each field reads from and writes back to cyraDex.Construction,
''' and the caller reads Status, not DialogResult, to decide where to go next.
''' </summary>
Public Class dlgGrunddata
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the navigation result that the caller reads through Status. Shown sets it to eBreak,
    ''' and only OKButton and btnBacka replace that. So closing the window any other way leaves
    ''' eBreak.
    ''' </summary>
    Private m_Status As enumDialogStatus
    ''' <summary>
    ''' Created with the form instance and configured once in the Load handler, before any control
    ''' can show a tip.
    ''' </summary>
    Private ToolTipText As New ToolTip
    Private Sub dlgGrunddata_Load(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With ToolTipText
            ' AutomaticDelay derives the other ToolTip delays from this one number. With 250 ms,
            ' InitialDelay is 250 ms, ReshowDelay is 50 ms (a fifth) and AutoPopDelay is 2500 ms
            ' (ten times).
            .AutomaticDelay = 250
            .SetToolTip(chkCalcEgvJordtryck, "Om programmet skall beräkna inverkan av jord och betong vid beräkning av jordtrycket.")
            .SetToolTip(edtDmin, "Minsta grundläggningsdjup")
            .SetToolTip(edtMrklut, "Markytans lutningsvinkel mot horisontalplanet")
            .SetToolTip(edtZgvy, "Grundvattennivå anges ifrån uk grundplatta, positiv nedåt, i z-riktningen.")
            .SetToolTip(edtKoapv, "Jordtryckskoefficient aktivt jordtryck")
            .SetToolTip(edtKoaph, "Jordtryckskoefficient passivt jordtryck")
            .SetToolTip(edtYrdj, "")
            .SetToolTip(edtYdmin, "Befintlig jords tunghet")
            .SetToolTip(edtYmdmin, "Befintlig jords tunghet i vattenmättat tillstånd")
            .SetToolTip(edtYf, "Fyllningens tunghet")
            .SetToolTip(edtYfm, "Fyllningens tunghet i vattenmättat tillstånd")
            .SetToolTip(edtYc, "Betongens tunghet, används för beräkning av grundplattans egentyngd")
            .SetToolTip(edtQursp, "Ursprungligt jordtryck på grundläggningsnivån")
            .SetToolTip(edtYrds, "")
            .SetToolTip(edtEta, "")
            .SetToolTip(edtTbdmax, "Maximalt mobiliserbar skjuvkraft utmed grundplattans undersida, som andel av vertikalkraften")
            .SetToolTip(edtYrdg, "")
        End With
    End Sub

    Private Sub dlgGrunddata_Shown(ByVal Sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' Shown runs after Load, once the controls exist and are visible. WinForms raises Shown
        ' only on an instance's first display, and the buttons only Hide the form. So the loading
        ' below does not repeat if this same instance is shown again.
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        ' lValue is treated as a number: CBool turns any nonzero value into a checked box and zero
        ' into an unchecked one.
        chkPlattstrimla.Checked = CBool(cyraDex.Construction.PlattstrimlaJN.lValue)
        chkCalcEgvJordtryck.Checked = CBool(cyraDex.Construction.CalcEgvJordtryckJN.lValue)
        ' Loads the text boxes from the same Construction values that their Validating handlers
        ' write back to, so an untouched field round-trips unchanged.
        skriv()
        ' eBreak is assigned last, after all loading is done. Only an explicit OK or Backa click
        ' replaces it.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub chkPlattstrimla_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkPlattstrimla.Validating
        ' IIf yields 1 or 0 as an Object, and CBool turns it back into True or False. The stored
        ' value simply follows the check state. It is written only when the checkbox loses focus
        ' and validates.
        cyraDex.Construction.PlattstrimlaJN.Value = CBool(IIf(chkPlattstrimla.Checked, 1, 0))
        ' A checkbox always holds a legal state, so focus is never held here.
        e.Cancel = False
    End Sub
    Private Sub chkCalcEgvJordtryck_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles chkCalcEgvJordtryck.Validating
        cyraDex.Construction.CalcEgvJordtryckJN.Value = CBool(IIf(chkCalcEgvJordtryck.Checked, 1, 0))
        e.Cancel = False
    End Sub
    Private Sub edtDmin_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtDmin.Validating
        ' Every text box follows this pattern. The value object checks the typed text and returns
        ' the text to display, which overwrites what the user typed. It also receives e.Cancel,
        ' the flag that decides whether focus may leave the box.
        edtDmin.Text = cyraDex.Construction.Mark.Dmin.Validate(edtDmin.Text, e.Cancel)
    End Sub
    Private Sub edtMrklut_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtMrklut.Validating
        edtMrklut.Text = cyraDex.Construction.Mark.Mrklut.Validate(edtMrklut.Text, e.Cancel)
    End Sub
    Private Sub edtZgvy_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtZgvy.Validating
        edtZgvy.Text = cyraDex.Construction.Mark.Zgvy.Validate(edtZgvy.Text, e.Cancel)
    End Sub
    Private Sub edtKoapv_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtKoapv.Validating
        edtKoapv.Text = cyraDex.Construction.Mark.Koapv.Validate(edtKoapv.Text, e.Cancel)
    End Sub
    Private Sub edtKoaph_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtKoaph.Validating
        edtKoaph.Text = cyraDex.Construction.Mark.Koaph.Validate(edtKoaph.Text, e.Cancel)
    End Sub
    Private Sub edtYrdj_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYrdj.Validating
        ' edtYrdj, edtYrds and edtYrdg each map to a different Yrd, under Mark, Sattning and
        ' Glidning respectively. Swapping their targets would silently store values in the wrong
        ' group.
        edtYrdj.Text = cyraDex.Construction.Mark.Yrd.Validate(edtYrdj.Text, e.Cancel)
    End Sub
    Private Sub edtYdmin_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYdmin.Validating
        edtYdmin.Text = cyraDex.Construction.Mark.Ydmin.Validate(edtYdmin.Text, e.Cancel)
    End Sub
    Private Sub edtYmdmin_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYmdmin.Validating
        edtYmdmin.Text = cyraDex.Construction.Mark.Ymdmin.Validate(edtYmdmin.Text, e.Cancel)
    End Sub
    Private Sub edtYf_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYf.Validating
        edtYf.Text = cyraDex.Construction.Mark.Yf.Validate(edtYf.Text, e.Cancel)
    End Sub
    Private Sub edtYfm_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYfm.Validating
        edtYfm.Text = cyraDex.Construction.Mark.Yfm.Validate(edtYfm.Text, e.Cancel)
    End Sub
    Private Sub edtYc_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYc.Validating
        edtYc.Text = cyraDex.Construction.Mark.Yc.Validate(edtYc.Text, e.Cancel)
    End Sub
    Private Sub edtQursp_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtQursp.Validating
        ' From here on the targets change from Mark to Sattning, and then to Glidning, although
        ' all the fields appear on one page.
        edtQursp.Text = cyraDex.Construction.Sattning.Qursp.Validate(edtQursp.Text, e.Cancel)
    End Sub
    Private Sub edtYrds_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYrds.Validating
        edtYrds.Text = cyraDex.Construction.Sattning.Yrd.Validate(edtYrds.Text, e.Cancel)
    End Sub
    Private Sub edtEta_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtEta.Validating
        edtEta.Text = cyraDex.Construction.Sattning.Eta.Validate(edtEta.Text, e.Cancel)
    End Sub
    Private Sub edtTbdmax_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtTbdmax.Validating
        edtTbdmax.Text = cyraDex.Construction.Glidning.Tbdmax.Validate(edtTbdmax.Text, e.Cancel)
    End Sub
    Private Sub edtYrdg_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtYrdg.Validating
        edtYrdg.Text = cyraDex.Construction.Glidning.Yrd.Validate(edtYrdg.Text, e.Cancel)

    End Sub

    Private Sub OKButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles OKButton.Click
        ' Hide keeps the form instance and its controls alive rather than disposing them. The data
        ' itself already lives in Construction, written by the Validating handlers.
        Me.Hide()
        ' eNext tells the caller to move forward in the wizard.
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnBacka.Click
        Me.Hide()
        ' ePrevious tells the caller to step back to the previous page.
        m_Status = enumDialogStatus.ePrevious
    End Sub
    ''' <summary>
    ''' Besides Shown and the two buttons, only this setter changes the value. It lets the caller
    ''' overwrite the result.
    ''' </summary>
    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property
    ''' <summary>
    ''' Copies each value's txt into its box. It covers only the text boxes; the two checkboxes are
    ''' loaded directly in Shown. Its field-to-value pairs must match the Validating handlers above,
    ''' or edits would be stored under a different value than the one displayed.
    ''' </summary>
    Private Sub skriv()
        edtDmin.Text = cyraDex.Construction.Mark.Dmin.txt
        edtMrklut.Text = cyraDex.Construction.Mark.Mrklut.txt
        edtZgvy.Text = cyraDex.Construction.Mark.Zgvy.txt
        edtKoapv.Text = cyraDex.Construction.Mark.Koapv.txt
        edtKoaph.Text = cyraDex.Construction.Mark.Koaph.txt
        edtYrdj.Text = cyraDex.Construction.Mark.Yrd.txt
        edtYdmin.Text = cyraDex.Construction.Mark.Ydmin.txt
        edtYmdmin.Text = cyraDex.Construction.Mark.Ymdmin.txt
        edtYf.Text = cyraDex.Construction.Mark.Yf.txt
        edtYfm.Text = cyraDex.Construction.Mark.Yfm.txt
        edtYc.Text = cyraDex.Construction.Mark.Yc.txt
        edtQursp.Text = cyraDex.Construction.Sattning.Qursp.txt
        edtYrds.Text = cyraDex.Construction.Sattning.Yrd.txt
        edtEta.Text = cyraDex.Construction.Sattning.Eta.txt
        edtTbdmax.Text = cyraDex.Construction.Glidning.Tbdmax.txt
        edtYrdg.Text = cyraDex.Construction.Glidning.Yrd.txt
    End Sub

End Class
