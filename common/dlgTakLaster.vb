''' <summary>
''' The roof loads (Load.Roof): spacing, self-weight, the beam's own weight, snow (zone, exposure)
''' and wind; for a frame's roof (clsRoofLoad: caeEc120, caeEc231) also the roof type, the list of
''' roofs' self-weights, the switch for the beam's weight, the safety class of the load, snow by
''' roof type and the local snow. A beam's roof (clsBeamRoofLoad: caeEc110, caeEc510) has none of
''' these, so the dialog leaves them out there and reaches Roof late-bound. Nästa and Föregående set
''' Status for the load guide.
''' </summary>
Public Class dlgTakLaster
    ''' <summary>
    ''' Read by the load guide through Status once the dialog hides. Shown resets it to eBreak, and
    ''' only OK (eNext) and Backa (ePrevious) change it afterwards.
    ''' </summary>
    Private m_Status As enumDialogStatus
    ''' <summary>
    ''' True while Skriv copies the model into the controls. The SelectedIndexChanged and
    ''' CheckedChanged handlers fired by those assignments then skip writing the same values back
    ''' into the model.
    ''' </summary>
    Private m_bSkriver As Boolean
    ''' <summary>
    ''' Set in Load when the roof has a SnowLocal member, which marks the frame's roof. Every
    ''' frame-only member is reached only behind this flag, because a late-bound call to a member
    ''' the beam's roof lacks fails at run time.
    ''' </summary>
    Private m_bRam As Boolean

    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    ''' <summary>
    ''' Fetched from cyraDex.Construction on each use, so the dialog edits whatever roof the current
    ''' model holds. It is typed Object so that either roof class binds late.
    ''' </summary>
    Private ReadOnly Property Roof As Object
        Get
            Return cyraDex.Construction.Load.Roof
        End Get
    End Property

    ''' <summary>The safety class of the frame's load (the beam's load has none).</summary>
    Private ReadOnly Property SafetyClass As Object
        Get
            Dim load As Object = cyraDex.Construction.Load
            Return load.SafetyClass
        End Get
    End Property

    ''' <summary>
    ''' Clears the combo first, so filling it again adds no duplicates. Items go in from 0 to
    ''' Antal-1, so combo position i is list index i, which Skriv and the SelectedIndexChanged
    ''' handlers rely on. An Antal of zero leaves the combo empty.
    ''' </summary>
    Friend Shared Sub FyllLista(ByVal cmb As ComboBox, ByVal lista As clsAlternativLista)
        cmb.Items.Clear()
        For i As Integer = 0 To lista.Antal - 1
            cmb.Items.Add(lista(i))
        Next
    End Sub

    Private Sub dlgTakLaster_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Any public member named SnowLocal on the roof's runtime type counts, whether it is a
        ' property, field or method.
        m_bRam = Roof.GetType().GetMember("SnowLocal").Length > 0
        FyllLista(cmbSnozon, Roof.Snow.Sk)
        FyllLista(cmbVref, Roof.Wind.Vref)
        FyllLista(cmbTerrang, Roof.Wind.TerrangTyp)
        If m_bRam Then
            FyllLista(cmbTaktyp, Roof.Type.Lista)
            FyllLista(cmbSakerhetsklass, SafetyClass.Lista)
            cmbEgenvikter.Items.Clear()
            ' The combo position of each roof's self-weight is the index that
            ' cmbEgenvikter_SelectedIndexChanged passes to GetEgenvikt. An AntalEgenvikter of zero
            ' adds nothing.
            For i As Short = 0 To Roof.AntalEgenvikter - 1
                cmbEgenvikter.Items.Add(Roof.ListaEgenvikt(i))
            Next
            Dim tip As New ToolTip
            tip.SetToolTip(cmbEgenvikter, Roof.ListaEgenviktToolTipText())
            tip.SetToolTip(cmbSnozon, Roof.ListaOrterToolTipText())
        Else
            ' The beam's roof: its rows stand first in each group, the frame's rows are taken off.
            For Each c As Control In New Control() {lblTaktyp, cmbTaktyp, lblSakerhetsklass, cmbSakerhetsklass, lblEgenvikter, cmbEgenvikter}
                ' The controls are removed rather than hidden. Aktivera still sets Enabled on the
                ' removed ones through their fields, but they no longer show.
                grpTak.Controls.Remove(c)
            Next
            For Each c As Control In New Control() {chkTakTyp, chkSnoficka, chkMothall, lblHojd, edtHojd, lblStart, edtStart, lblUtbredd, edtUtbredd}
                grpSno.Controls.Remove(c)
            Next
            lblDelning.Text = "Balkavstånd c/c [m]"
            ' Setting Checked raises chkAutoBalk_CheckedChanged, which returns at once because
            ' m_bRam is False. The disabled, checked box matches Aktivera, which always enables
            ' edtBeamweight on the beam's roof.
            chkAutoBalk.Checked = True
            chkAutoBalk.Enabled = False
            ' Each group ends 10 px below its last remaining control, the snow group starts 5 px
            ' under the roof group, and the form ends 10 px below it. For example, if edtCe.Bottom
            ' is 120, grpSno gets a height of 130.
            grpTak.Height = edtBeamweight.Bottom + 10
            grpSno.Top = grpTak.Bottom + 5
            grpSno.Height = edtCe.Bottom + 10
            ClientSize = New Size(ClientSize.Width, grpSno.Bottom + 10)
        End If
    End Sub

    Private Sub dlgTakLaster_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        ' Skriv runs before the status is set. Any handler it fires is held back by m_bSkriver and
        ' cannot change m_Status anyway.
        Skriv()
        ' Stays eBreak unless a button sets it, so closing the window reads as a break.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub Skriv()
        m_bSkriver = True
        edtDelning.Text = Roof.Delning.txt
        edtEgentyngd.Text = Roof.Egentyngd.txt
        edtBeamweight.Text = Roof.Beamweight.txt
        With Roof.Snow
            chkSno.Checked = .Finns.Value
            ' Works because FyllLista put the items in list order, so the model's Index is the
            ' combo position.
            cmbSnozon.SelectedIndex = .Sk.Index
            edtCe.Text = .Ce.txt
        End With
        If m_bRam Then
            cmbTaktyp.SelectedIndex = Roof.Type.Lista.Index
            ' Showing no roof as chosen means picking any roof, including the one picked last
            ' time, raises SelectedIndexChanged and loads its self-weight. The handler ignores the
            ' -1 itself.
            cmbEgenvikter.SelectedIndex = -1
            chkAutoBalk.Checked = Roof.AutoBeamweight.Value
            cmbSakerhetsklass.SelectedIndex = SafetyClass.Lista.Index
            chkTakTyp.Checked = Roof.Snow.GenLastTakTyp.Value
            With Roof.SnowLocal
                chkSnoficka.Checked = .Finns.Value
                chkMothall.Checked = .Mothall.Value
                edtHojd.Text = .Hojd.txt
                edtStart.Text = .Start.txt
                edtUtbredd.Text = .Utbredd.txt
            End With
        End If
        With Roof.Wind
            chkVind.Checked = .Finns.Value
            cmbVref.SelectedIndex = .Vref.Index
            cmbTerrang.SelectedIndex = .TerrangTyp.Index
            edtHref.Text = .HRef.txt
        End With
        ' The flag is cleared before Aktivera, which reads the model rather than the controls.
        m_bSkriver = False
        Aktivera()
    End Sub

    ''' <summary>The snow and wind fields are open only when the load is on; qp is shown.</summary>
    Private Sub Aktivera()
        ' Aktivera reads the model's flags, not the checkboxes, so each handler must write its
        ' value into the model before calling it.
        Dim bSno As Boolean = Roof.Snow.Finns.Value
        cmbSnozon.Enabled = bSno
        edtCe.Enabled = bSno
        chkTakTyp.Enabled = bSno
        chkSnoficka.Enabled = bSno
        ' AndAlso stops before SnowLocal unless m_bRam is True, so the beam's roof is never asked
        ' for it. The local snow fields open only when both snow and local snow are on.
        Dim bLokal As Boolean = bSno AndAlso m_bRam AndAlso Roof.SnowLocal.Finns.Value
        chkMothall.Enabled = bLokal
        edtHojd.Enabled = bLokal
        edtStart.Enabled = bLokal
        edtUtbredd.Enabled = bLokal
        Dim bVind As Boolean = Roof.Wind.Finns.Value
        cmbVref.Enabled = bVind
        cmbTerrang.Enabled = bVind
        edtHref.Enabled = bVind
        ' qp is computed anew from the wind data on every call, which is why the wind handlers
        ' call Aktivera after each change.
        lblqpVarde.Text = Roof.Wind.qp().ToString("0.00")
        ' On the beam's roof the weight is always editable. On the frame's roof it is editable
        ' only while AutoBeamweight is on.
        edtBeamweight.Enabled = Not m_bRam OrElse Roof.AutoBeamweight.Value
    End Sub

    Private Sub cmbTaktyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbTaktyp.SelectedIndexChanged
        If Not m_bSkriver And cmbTaktyp.SelectedIndex >= 0 Then Roof.Type.Lista.Index = cmbTaktyp.SelectedIndex
    End Sub
    ''' <summary>Choosing a roof of the list takes its self-weight.</summary>
    Private Sub cmbEgenvikter_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbEgenvikter.SelectedIndexChanged
        If m_bSkriver Or cmbEgenvikter.SelectedIndex < 0 Then Exit Sub
        Roof.Egentyngd.num = Roof.GetEgenvikt(CShort(cmbEgenvikter.SelectedIndex))
        edtEgentyngd.Text = Roof.Egentyngd.txt
    End Sub
    Private Sub cmbSakerhetsklass_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSakerhetsklass.SelectedIndexChanged
        If Not m_bSkriver And cmbSakerhetsklass.SelectedIndex >= 0 Then SafetyClass.Lista.Index = cmbSakerhetsklass.SelectedIndex
    End Sub
    Private Sub cmbSnozon_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbSnozon.SelectedIndexChanged
        If Not m_bSkriver And cmbSnozon.SelectedIndex >= 0 Then Roof.Snow.Sk.Index = cmbSnozon.SelectedIndex
    End Sub
    Private Sub cmbVref_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbVref.SelectedIndexChanged
        If Not m_bSkriver And cmbVref.SelectedIndex >= 0 Then Roof.Wind.Vref.Index = cmbVref.SelectedIndex
        ' Aktivera runs even while Skriv fills the controls, since it only reads the model. Here
        ' it refreshes qp for the new reference wind speed.
        Aktivera()
    End Sub
    Private Sub cmbTerrang_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbTerrang.SelectedIndexChanged
        If Not m_bSkriver And cmbTerrang.SelectedIndex >= 0 Then Roof.Wind.TerrangTyp.Index = cmbTerrang.SelectedIndex
        Aktivera()
    End Sub

    Private Sub chkAutoBalk_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkAutoBalk.CheckedChanged
        ' The m_bRam guard matters because the Load handler checks this box on the beam's roof,
        ' which has no AutoBeamweight.
        If m_bSkriver Or Not m_bRam Then Exit Sub
        Roof.AutoBeamweight.Value = chkAutoBalk.Checked
        Aktivera()
    End Sub
    ''' <summary>Snow off also turns the frame's roof-type snow and local snow off (UpdateSnowSettings).</summary>
    Private Sub chkSno_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSno.CheckedChanged
        If m_bSkriver Then Exit Sub
        Roof.Snow.Finns.Value = chkSno.Checked
        ' UpdateSnowSettings may change further snow values in the model. Skriv therefore rewrites
        ' every control, and it then calls Aktivera itself.
        If m_bRam Then Roof.UpdateSnowSettings()
        Skriv()
    End Sub
    Private Sub chkTakTyp_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkTakTyp.CheckedChanged
        If Not m_bSkriver Then Roof.Snow.GenLastTakTyp.Value = chkTakTyp.Checked
    End Sub
    Private Sub chkSnoficka_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkSnoficka.CheckedChanged
        If m_bSkriver Then Exit Sub
        Roof.SnowLocal.Finns.Value = chkSnoficka.Checked
        Aktivera()
    End Sub
    Private Sub chkMothall_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkMothall.CheckedChanged
        If Not m_bSkriver Then Roof.SnowLocal.Mothall.Value = chkMothall.Checked
    End Sub
    Private Sub chkVind_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkVind.CheckedChanged
        If m_bSkriver Then Exit Sub
        Roof.Wind.Finns.Value = chkVind.Checked
        Aktivera()
    End Sub

    Private Sub edtDelning_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtDelning.Validating
        ' Each Validating handler passes the typed text and e.Cancel to the model value's
        ' Validate, and the returned text replaces what was typed.
        edtDelning.Text = Roof.Delning.Validate(edtDelning.Text, e.Cancel)
    End Sub
    Private Sub edtEgentyngd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtEgentyngd.Validating
        edtEgentyngd.Text = Roof.Egentyngd.Validate(edtEgentyngd.Text, e.Cancel)
    End Sub
    Private Sub edtBeamweight_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtBeamweight.Validating
        edtBeamweight.Text = Roof.Beamweight.Validate(edtBeamweight.Text, e.Cancel)
    End Sub
    Private Sub edtCe_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtCe.Validating
        edtCe.Text = Roof.Snow.Ce.Validate(edtCe.Text, e.Cancel)
    End Sub
    Private Sub edtHojd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtHojd.Validating
        edtHojd.Text = Roof.SnowLocal.Hojd.Validate(edtHojd.Text, e.Cancel)
    End Sub
    Private Sub edtStart_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtStart.Validating
        edtStart.Text = Roof.SnowLocal.Start.Validate(edtStart.Text, e.Cancel)
    End Sub
    Private Sub edtUtbredd_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtUtbredd.Validating
        edtUtbredd.Text = Roof.SnowLocal.Utbredd.Validate(edtUtbredd.Text, e.Cancel)
    End Sub
    Private Sub edtHref_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtHref.Validating
        edtHref.Text = Roof.Wind.HRef.Validate(edtHref.Text, e.Cancel)
        ' Refreshes the shown qp once the new reference height is in the model.
        Aktivera()
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        ' Hide ends the modal dialog, but the status is set within the same handler, before the
        ' caller reads Status.
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub
    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBacka.Click
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
End Class
