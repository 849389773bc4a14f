' Edits the concrete material settings held in cyraDex.Construction.BetongMaterial in a modal
' dialog. These cover the design situation, the concrete class, reinforcement and cover for three
' edges, Dmax and non-standard strength values, plus the national annex and the fywd cap when
' bridge design is on. Load fills the combo boxes, and Shown copies the current model values into
' the controls through skriv. Each control's Validating handler writes its value back to the model
' as focus leaves. OK and Backa both save through SetIndata, hide the dialog and set Status.
' SetArmeringKantMed must be called before the dialog is shown, because skriv reads those flags to
' decide what to show.
Imports System.ComponentModel

Public Class dlgBetong

    ''' <summary>
    ''' Result read through Status. Shown resets it to eBreak, so it stays eBreak unless OK (eNext)
    ''' or Backa (ePrevious) is clicked.
    ''' </summary>
    Private m_Status As enumDialogStatus
    ''' <summary>
    ''' Per-edge flags set through SetArmeringKantMed. They default to False, and if none is set
    ''' skriv hides both frames and narrows the dialog.
    ''' </summary>
    Private m_bOk As Boolean
    Private m_buk As Boolean
    Private m_bByg As Boolean

    ''' <summary>
    ''' Each list is inserted at index i so that combo index equals model list index, which the
    ''' Validating handlers rely on when they write SelectedIndex straight back as Index.
    ''' </summary>
    Private Sub dlgBetong_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim iCount As Short
        Dim i As Short

        cmbDesignsituation.Items.Clear()
        ' The loop bound is count minus one, so an empty list gives -1 and the loop adds nothing.
        iCount = clsDesignsituation.cmbcount - 1
        i = 0
        Do While (i <= iCount)
            cmbDesignsituation.Items.Insert(i, clsDesignsituation.Items(i))
            i = i + 1
        Loop

        cmbBtgKlass.Items.Clear()
        iCount = cyraDex.Construction.BetongMaterial.Betong.items.Count() - 1
        i = 0
        Do While (i <= iCount)
            cmbBtgKlass.Items.Insert(i, cyraDex.Construction.BetongMaterial.Betong.items(i))
            i = i + 1
        Loop
        ' Only the part of Desc before the first '/' is used, so the selection matches only if
        ' that text equals one of the inserted items.
        cmbBtgKlass.SelectedItem = cyraDex.Construction.BetongMaterial.Betong.Desc.Split("/"c)(0)

        cmbArmBetOk.Items.Clear()
        iCount = cyraDex.Construction.BetongMaterial.ArmeringOk.Lista.Antal - 1
        i = 0
        Do While (i <= iCount)
            cmbArmBetOk.Items.Insert(i, cyraDex.Construction.BetongMaterial.ArmeringOk.Lista(i))
            i = i + 1
        Loop

        cmbArmBetUk.Items.Clear()
        iCount = cyraDex.Construction.BetongMaterial.ArmeringUk.Lista.Antal - 1
        i = 0
        Do While (i <= iCount)
            cmbArmBetUk.Items.Insert(i, cyraDex.Construction.BetongMaterial.ArmeringUk.Lista(i))
            i = i + 1
        Loop

        cmbArmBetByg.Items.Clear()
        iCount = cyraDex.Construction.BetongMaterial.ArmeringByg.Lista.Antal - 1
        i = 0
        Do While (i <= iCount)
            cmbArmBetByg.Items.Insert(i, cyraDex.Construction.BetongMaterial.ArmeringByg.Lista(i))
            i = i + 1
        Loop

    End Sub

    Private Sub dlgBetong_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' The annex radio buttons, the fywd checkbox and its tooltips exist only for bridge
        ' design, and the whole frame is hidden otherwise.
        If clsEcNad.BridgeDesign Then
            frameBroNorm.Visible = True
            rbtnEc2.Checked = clsEcNad.Nad = enumEcNad.eStd
            rbtnNA_Sverige.Checked = clsEcNad.NadSweden
            rbtnNA_Norge.Checked = clsEcNad.Nad = enumEcNad.eNorway
            chkFsvMax.Checked = clsfywdmax.om.Value

            ' Tooltip text is chosen by the current language, English or Swedish.
            Dim ToolTip As New System.Windows.Forms.ToolTip
            If clsfrm.CurrentLanguage = enumLanguage.En Then
                ToolTip.SetToolTip(chkFsvMax, "Max design yield for shear reinforcement")
                ToolTip.SetToolTip(edtfywd, "Design yield fywd for shear reinforcement [MPa]")
            Else
                ToolTip.SetToolTip(chkFsvMax, "Max fywd tex mht bruksgränstillståndet")
                ToolTip.SetToolTip(edtfywd, "Dimensionernade stålspänning byglar [MPa]")
            End If
        Else
            frameBroNorm.Visible = False
        End If
        ' The design situation can be changed only when ULS is set.
        cmbDesignsituation.Enabled = cyraDex.Construction.BetongMaterial.Designsituation.ULS

        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        skriv()
        ' Set after skriv so every showing starts as eBreak, which closing the dialog by other
        ' means leaves in place.
        m_Status = enumDialogStatus.eBreak
    End Sub
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Only records the flag, so it takes effect the next time skriv runs, normally on Shown. Enum
    ''' values other than the three cases are ignored.
    ''' </summary>
    Public Sub SetArmeringKantMed(ByVal e As enumKant, ByVal bMed As Boolean)
        Select Case e
            Case enumKant.eok
                m_bOk = bMed
            Case enumKant.euk
                m_buk = bMed
            Case enumKant.ebyg
                m_bByg = bMed
        End Select
    End Sub

    ''' <summary>
    ''' For the top and bottom edges the same text goes to both the edge label and the cover label.
    ''' Stirrups have only one label because they have no cover field.
    ''' </summary>
    Public Sub SetTextArmeringKant(ByVal e As enumKant, ByVal sz As String)
        Select Case e
            Case enumKant.eok
                Me.lblOverkant.Text = sz
                Me.lblCmOk.Text = sz
            Case enumKant.euk
                Me.lblUnderkant.Text = sz
                Me.lblCmUk.Text = sz
            Case enumKant.ebyg
                Me.lblByglar.Text = sz
        End Select
    End Sub

    ''' <summary>
    ''' Copies model values into the controls. It runs on Shown and again after the environment
    ''' dialog closes.
    ''' </summary>
    Private Sub skriv()
        cmbDesignsituation.Text = cyraDex.Construction.BetongMaterial.Designsituation.text
        cmbBtgKlass.Text = cyraDex.Construction.BetongMaterial.Betong.Desc.Split("/"c)(0)

        SkrivFsvMax()

        framePlassering.Visible = m_bOk Or m_buk Or m_bByg
        frameArmering.Visible = m_bOk Or m_buk Or m_bByg

        If m_bOk Or m_buk Or m_bByg Then
            ' Text is filled only for enabled edges, but visibility is set for every edge so a
            ' disabled edge's controls stay hidden.
            If m_bOk Then
                cmbArmBetOk.Text = cyraDex.Construction.BetongMaterial.ArmeringOk.Lista.text
                edtDiamOk.Text = cyraDex.Construction.BetongMaterial.ArmeringOk.diam.txtmm
                edtCmOk.Text = cyraDex.Construction.BetongMaterial.CmOk.txtmm
            End If
            cmbArmBetOk.Visible = m_bOk
            edtDiamOk.Visible = m_bOk
            lblOverkant.Visible = m_bOk
            edtCmOk.Visible = m_bOk
            lblCmOk.Visible = m_bOk
            If m_buk Then
                cmbArmBetUk.Text = cyraDex.Construction.BetongMaterial.ArmeringUk.Lista.text
                edtDiamUk.Text = cyraDex.Construction.BetongMaterial.ArmeringUk.diam.txtmm
                edtCmUk.Text = cyraDex.Construction.BetongMaterial.CmUk.txtmm
            End If
            cmbArmBetUk.Visible = m_buk
            edtDiamUk.Visible = m_buk
            lblUnderkant.Visible = m_buk
            edtCmUk.Visible = m_buk
            lblCmUk.Visible = m_buk
            If m_bByg Then
                cmbArmBetByg.Text = cyraDex.Construction.BetongMaterial.ArmeringByg.Lista.text
                edtDiamByg.Text = cyraDex.Construction.BetongMaterial.ArmeringByg.diam.txtmm
            End If
            cmbArmBetByg.Visible = m_bByg
            edtDiamByg.Visible = m_bByg
            lblByglar.Visible = m_bByg

            ' Dmax is written only when some edge is shown, since it lives in the reinforcement
            ' frame.
            edtDmax.Text = cyraDex.Construction.BetongMaterial.Dmax.txtmm
        Else
            ' With no edges the dialog is fixed at 280 px and the buttons are right-aligned. For
            ' example, with 75 px buttons OK.Left = 280-75-20 = 185 and Backa.Left = 185-75-10 =
            ' 100.
            Me.Width = 280
            OKButton.Left = Me.Width - OKButton.Width - 20
            btnBacka.Left = OKButton.Left - btnBacka.Width - 10
        End If
        SkrivgrbHallfBtg()
    End Sub
    ''' <summary>
    ''' The strength group is shown only for a non-standard class, and its four fields are then
    ''' filled from that class's NonStd values.
    ''' </summary>
    Private Sub SkrivgrbHallfBtg()
        Dim bNonStd As Boolean
        bNonStd = cyraDex.Construction.BetongMaterial.Betong.isNonStd
        grbHallfBtg.Visible = bNonStd
        If bNonStd Then
            With cyraDex.Construction.BetongMaterial.Betong.NonStd
                edtfcck.Text = .fcc.txt
                edtfctk.Text = .fct.txt
                edtEck.Text = .Eck.txt
                edtecu.Text = .ecu.txt
            End With
        End If
    End Sub

    ''' <summary>
    ''' The fywd box is shown, and refilled from the model, only while the checkbox is ticked. When
    ''' it is unticked the text is left as it was.
    ''' </summary>
    Private Sub SkrivFsvMax()
        Dim bVis As Boolean
        bVis = chkFsvMax.Checked
        If bVis Then edtfywd.Text = clsfywdmax.value.txt
        edtfywd.Visible = bVis
    End Sub
    Private Sub buttonMiljo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles buttonMiljo.Click
        ' skriv runs after the modal dialog returns, so the controls are refreshed from the model.
        cyraDex.frm.ShowDlgModal(Me, dlgMiljo)
        skriv()
    End Sub

    '***************************************************************************************************************
    '             Validering 
    '***************************************************************************************************************
    Private Sub cmbSfakt_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbDesignsituation.Validating
        ' SelectedIndex is written as given, and e.Cancel is always False so focus can always
        ' leave.
        cyraDex.Construction.BetongMaterial.Designsituation.Value = cmbDesignsituation.SelectedIndex
        e.Cancel = False
    End Sub
    Private Sub edtfywd_Validating(sender As Object, e As CancelEventArgs) Handles edtfywd.Validating
        ' The returned text replaces the entry, and e.Cancel is passed along with it.
        edtfywd.Text = clsfywdmax.value.Validate(edtfywd.Text, e.Cancel)
    End Sub

    Private Sub cmbArmBetOk_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbArmBetOk.Validating
        ' A direct index copy works because Load inserted items in model order.
        cyraDex.Construction.BetongMaterial.ArmeringOk.Lista.Index = cmbArmBetOk.SelectedIndex
        e.Cancel = False
    End Sub
    Private Sub cmbArmBetUk_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbArmBetUk.Validating
        cyraDex.Construction.BetongMaterial.ArmeringUk.Lista.Index = cmbArmBetUk.SelectedIndex
        e.Cancel = False
    End Sub
    Private Sub cmbArmBetByg_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbArmBetByg.Validating
        cyraDex.Construction.BetongMaterial.ArmeringByg.Lista.Index = cmbArmBetByg.SelectedIndex
        e.Cancel = False
    End Sub
    Private Sub cmbBtgKlass_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles cmbBtgKlass.Validating
        ' Text typed that matches no item gives -1, which leaves the current class unchanged.
        If Not (cmbBtgKlass.SelectedIndex = -1) Then
            cyraDex.Construction.BetongMaterial.Betong.Index = cmbBtgKlass.SelectedIndex
            SkrivgrbHallfBtg()
        End If
        e.Cancel = False
    End Sub
    ''' <summary>
    ''' Cover, Dmax and diameter boxes use Validatemm, the millimetre counterpart of the txtmm text
    ''' they were filled from.
    ''' </summary>
    Private Sub edtCmOk_Validating(sender As Object, e As CancelEventArgs) Handles edtCmOk.Validating
        edtCmOk.Text = cyraDex.Construction.BetongMaterial.CmOk.Validatemm(edtCmOk.Text, e.Cancel)
    End Sub
    Private Sub edtCmUk_Validating(sender As Object, e As CancelEventArgs) Handles edtCmUk.Validating
        edtCmUk.Text = cyraDex.Construction.BetongMaterial.CmUk.Validatemm(edtCmUk.Text, e.Cancel)
    End Sub
    Private Sub edtDmax_Validating(sender As Object, e As CancelEventArgs) Handles edtDmax.Validating
        edtDmax.Text = cyraDex.Construction.BetongMaterial.Dmax.Validatemm(edtDmax.Text, e.Cancel)
    End Sub
    Private Sub edtDiamOk_Validating(sender As Object, e As CancelEventArgs) Handles edtDiamOk.Validating
        edtDiamOk.Text = cyraDex.Construction.BetongMaterial.ArmeringOk.diam.Validatemm(edtDiamOk.Text, e.Cancel)
    End Sub
    Private Sub edtDiamUk_Validating(sender As Object, e As CancelEventArgs) Handles edtDiamUk.Validating
        edtDiamUk.Text = cyraDex.Construction.BetongMaterial.ArmeringUk.diam.Validatemm(edtDiamUk.Text, e.Cancel)
    End Sub
    Private Sub edtDiamByg_Validating(sender As Object, e As CancelEventArgs) Handles edtDiamByg.Validating
        edtDiamByg.Text = cyraDex.Construction.BetongMaterial.ArmeringByg.diam.Validatemm(edtDiamByg.Text, e.Cancel)
    End Sub
    ''' <summary>
    ''' These four write into the NonStd values of the class currently selected, so they follow
    ''' whichever class the combo last set.
    ''' </summary>
    Private Sub edtfcck_Validating(sender As Object, e As CancelEventArgs) Handles edtfcck.Validating
        edtfcck.Text = cyraDex.Construction.BetongMaterial.Betong.NonStd.fcc.Validate(edtfcck.Text, e.Cancel)
    End Sub
    Private Sub edtfctk_Validating(sender As Object, e As CancelEventArgs) Handles edtfctk.Validating
        edtfctk.Text = cyraDex.Construction.BetongMaterial.Betong.NonStd.fct.Validate(edtfctk.Text, e.Cancel)
    End Sub
    Private Sub edtEck_Validating(sender As Object, e As CancelEventArgs) Handles edtEck.Validating
        edtEck.Text = cyraDex.Construction.BetongMaterial.Betong.NonStd.Eck.Validate(edtEck.Text, e.Cancel)
    End Sub
    Private Sub edtecu_Validating(sender As Object, e As CancelEventArgs) Handles edtecu.Validating
        edtecu.Text = cyraDex.Construction.BetongMaterial.Betong.NonStd.ecu.Validate(edtecu.Text, e.Cancel)
    End Sub

    ''' <summary>
    ''' Re-evaluates visibility of the fywd box on each click.
    ''' </summary>
    Private Sub chkFsvMax_Click(sender As Object, e As EventArgs) Handles chkFsvMax.Click
        SkrivFsvMax()
    End Sub
    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OKButton.Click
        ' Input is saved before hiding, and Status is set in the same handler so the caller reads
        ' eNext once the dialog returns.
        SetIndata()
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBacka.Click
        ' Going back saves the input just as OK does, and differs only in the status.
        SetIndata()
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
    Property Status() As enumDialogStatus
        Get
            Status = m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property

    ''' <summary>
    ''' This runs whether or not the annex frame was visible. If no radio button is checked the
    ''' annex is left unchanged.
    ''' </summary>
    Private Sub SetIndata()
        If (rbtnEc2.Checked) Then
            clsEcNad.Nad = enumEcNad.eStd
        ElseIf (rbtnNA_Sverige.Checked) Then
            ' The Swedish annex is set through NadSweden rather than through Nad.
            clsEcNad.NadSweden = True
        ElseIf (rbtnNA_Norge.Checked) Then
            clsEcNad.Nad = enumEcNad.eNorway
        End If
        ' The fywd flag is stored only for bridge design, where the checkbox is shown.
        If clsEcNad.BridgeDesign Then clsfywdmax.om.Value = chkFsvMax.Checked
        ' Called last, after the annex has been set.
        cyraDex.Construction.BetongMaterial.SetIndataParam()
    End Sub

    ''' <summary>
    ''' Repeats the Validating logic so that picking a class updates the strength group at once,
    ''' without waiting for focus to leave.
    ''' </summary>
    Private Sub cmbBtgKlass_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBtgKlass.SelectedIndexChanged
        If Not (cmbBtgKlass.SelectedIndex = -1) Then
            cyraDex.Construction.BetongMaterial.Betong.Index = cmbBtgKlass.SelectedIndex
            SkrivgrbHallfBtg()
        End If

    End Sub
End Class
