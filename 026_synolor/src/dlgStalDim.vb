''' <summary>
''' Dimensionering av stålprofilen: knäcklängder, bucklingsförhindrad, stagning av tryckt fläns
''' eller momentfördelning (och ψ) i InputData, och resultatet av kontrollen (Construction.log,
''' "GMAX"): per rad E, R, k, E/R och den ekvation som ger den högsta utnyttjandegraden.
''' </summary>
Public Class dlgStalDim
    ''' <summary>
    ''' Row indices of gridResultat, in the same order as the row headers set in Load: normal force,
    ''' My, Mz, interaction, shear.
    ''' </summary>
    Private Enum enumVisa
        eNEd
        eMyEd
        eMzEd
        eUtnGrd
        eVRd
    End Enum
    Dim m_Status As enumDialogStatus
    Dim bSkriver As Boolean
    ''' <summary>Nedböjning redovisas inte för ett tvärsnitt; ingen rad visas för den.</summary>
    Public Property VisaDef As Boolean
    Public Property SteelProfile As clsSteelProfile

    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property

    ''' <summary>
    ''' Gives direct access to the shared input data. Every edit in the dialog writes straight into
    ''' it, so there is no local copy to accept or discard.
    ''' </summary>
    Private ReadOnly Property InputData As clsSteelInputData
        Get
            Return cyraDex.Construction.InputData
        End Get
    End Property

    ''' <summary>
    ''' The grid is set up once, with six columns and five fixed rows. Column 4 has no header and
    ''' holds the limit text written by SkrivUtn. Sorting is turned off so that row positions stay
    ''' in line with enumVisa.
    ''' </summary>
    Private Sub dlgStalDim_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        With gridResultat
            .AllowUserToAddRows = False
            .ColumnCount = 6
            .RowCount = 5
            .ReadOnly = True
            .AllowUserToResizeRows = False
            .RowHeadersWidth = 115
            Dim rub() As String = {"E", "R", "k", "E/R", "", "Ekvation"}
            Dim bredd() As Integer = {55, 55, 40, 45, 40, 70}
            For ic As Integer = 0 To 5
                .Columns(ic).HeaderText = rub(ic)
                .Columns(ic).Width = bredd(ic)
                .Columns(ic).SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            Dim rad() As String = {"Normalkraft N", "Böjmoment My", "Böjmoment Mz", "Interaktion", "Tvärkraft V"}
            For ir As Integer = 0 To 4
                .Rows(ir).HeaderCell.Value = rad(ir)
            Next
        End With
    End Sub

    ''' <summary>
    ''' Each time the dialog is shown, the controls are reloaded from InputData. The moment
    ''' distribution list is rebuilt and its stored Index is selected while bSkriver is True, so the
    ''' handler does not write it back. Visibility and results are refreshed after that.
    ''' </summary>
    Private Sub dlgStalDim_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        bSkriver = True
        cmbMomentfordelning.Items.Clear()
        For i As Integer = 0 To InputData.MomentfordelningLista.Antal - 1
            cmbMomentfordelning.Items.Add(InputData.MomentfordelningLista(i))
        Next
        cmbMomentfordelning.SelectedIndex = InputData.MomentfordelningLista.Index
        edtLky.Text = InputData.Lky.txt
        edtLkz.Text = InputData.Lkz.txt
        chkBuckForh.Checked = InputData.BuckForh.Value
        chkStagadVeka.Checked = InputData.Stagad_Veka.Value
        chkStagadKontinuerligt.Checked = InputData.Stagad_Kontinuerligt.Value
        edtL1Ok.Text = InputData.L1Ok.txt
        edtL1Uk.Text = InputData.L1Uk.txt
        edtPsi.Text = InputData.psi.txt
        bSkriver = False
        SkrivStagning()
        ReCalc()
        ' Status stays eBreak until OK or Back is pressed.
        m_Status = enumDialogStatus.eBreak
    End Sub

    ''' <summary>
    ''' Each Validating handler passes its text to the matching input value's Validate, together
    ''' with e.Cancel so that Validate can set it. The text that Validate returns is shown in the
    ''' box.
    ''' </summary>
    Private Sub edtLky_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtLky.Validating
        edtLky.Text = InputData.Lky.Validate(edtLky.Text, e.Cancel)
    End Sub
    Private Sub edtLkz_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtLkz.Validating
        edtLkz.Text = InputData.Lkz.Validate(edtLkz.Text, e.Cancel)
    End Sub
    Private Sub edtL1Ok_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtL1Ok.Validating
        edtL1Ok.Text = InputData.L1Ok.Validate(edtL1Ok.Text, e.Cancel)
    End Sub
    Private Sub edtL1Uk_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtL1Uk.Validating
        edtL1Uk.Text = InputData.L1Uk.Validate(edtL1Uk.Text, e.Cancel)
    End Sub
    Private Sub edtPsi_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtPsi.Validating
        edtPsi.Text = InputData.psi.Validate(edtPsi.Text, e.Cancel)
    End Sub
    ''' <summary>
    ''' The checkbox values are written on Click, which comes from the user. Setting Checked in
    ''' Shown does not raise Click, so loading the controls does not write anything back.
    ''' </summary>
    Private Sub chkBuckForh_Click(sender As Object, e As EventArgs) Handles chkBuckForh.Click
        InputData.BuckForh.Value = chkBuckForh.Checked
    End Sub
    Private Sub chkStagadVeka_Click(sender As Object, e As EventArgs) Handles chkStagadVeka.Click
        InputData.Stagad_Veka.Value = chkStagadVeka.Checked
        SkrivStagning()
    End Sub
    Private Sub chkStagadKontinuerligt_Click(sender As Object, e As EventArgs) Handles chkStagadKontinuerligt.Click
        InputData.Stagad_Kontinuerligt.Value = chkStagadKontinuerligt.Checked
        SkrivStagning()
    End Sub
    Private Sub cmbMomentfordelning_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbMomentfordelning.SelectedIndexChanged
        If bSkriver Then Exit Sub
        InputData.MomentfordelningLista.Index = cmbMomentfordelning.SelectedIndex
        SkrivStagning()
    End Sub

    ''' <summary>Stagningsavstånd när tryckt fläns är stagad, annars momentfördelning (och ψ).</summary>
    Private Sub SkrivStagning()
        ' When the compressed flange is braced, the continuous-bracing checkbox is shown, and the
        ' spacing frame is shown only if the bracing is not continuous. Otherwise the moment
        ' distribution is shown, and ψ too when ShowPsi is set. For example, braced and continuous
        ' leaves only chkStagadKontinuerligt visible among these controls.
        Dim bStagad As Boolean = InputData.Stagad_Veka.Value
        chkStagadKontinuerligt.Visible = bStagad
        frameStagningsavstand.Visible = bStagad And Not InputData.Stagad_Kontinuerligt.Value
        lblMomentfordelning.Visible = Not bStagad
        cmbMomentfordelning.Visible = Not bStagad
        lblPsi.Visible = Not bStagad And InputData.ShowPsi
        edtPsi.Visible = lblPsi.Visible
    End Sub

    Private Sub btnReCalc_Click(sender As Object, e As EventArgs) Handles btnReCalc.Click
        ReCalc()
    End Sub

    ''' <summary>
    ''' The profile label is always updated, but the results are written only when CheckModifierad
    ''' returns True.
    ''' </summary>
    Private Sub ReCalc()
        lblProfil.Text = SteelProfile.Desc & "   " & InputData.pSteelGrade.Desc()
        If cyraDex.Construction.CheckModifierad() Then SkrivResultat()
    End Sub

    Private Sub SkrivResultat()
        Dim NEd, NRd, kMy, MyEd, MyRd, kMz, MzEd, MzRd, utn, VEd, VRd As Single
        Dim EqName As String = ""
        ' All cells are cleared first, so rows that SkrivRad skips because E is near zero do not
        ' keep old values.
        For ir As Integer = 0 To gridResultat.RowCount - 1
            For ic As Integer = 0 To gridResultat.ColumnCount - 1
                gridResultat(ic, ir).Value = ""
            Next
        Next
        ' Ec_Log_M fills the local variables with the governing ("GMAX") normal force, moments,
        ' resistances, k factors and utilisation, along with the name of the governing equation.
        cyraDex.Construction.log.Ec_Log_M(0, NEd, NRd, kMy, MyEd, MyRd, kMz, MzEd, MzRd, utn, EqName, "GMAX")
        SkrivRad(enumVisa.eNEd, NEd, NRd, 0, False)
        SkrivRad(enumVisa.eMyEd, MyEd, MyRd, kMy, True)
        SkrivRad(enumVisa.eMzEd, MzEd, MzRd, kMz, True)
        SkrivUtn(enumVisa.eUtnGrd, utn, EqName)
        ' The shear check is read separately and overwrites utn and EqName. Its utilisation goes
        ' into the shear row, while the interaction row keeps the earlier values.
        cyraDex.Construction.log.Ec_Log_V(0, VEd, VRd, utn, EqName, "GMAX")
        SkrivRad(enumVisa.eVRd, VEd, VRd, 0, False)
        SkrivUtn(enumVisa.eVRd, utn, EqName)
    End Sub

    Private Sub SkrivRad(ByVal irow As Integer, ByVal E As Single, ByVal R As Single, ByVal k As Single, ByVal bk As Boolean)
        ' A row with |E| ≤ 0.001 stays blank. The ratio is written only when R > 0.1 and is taken
        ' as an absolute value, so E = -12 and R = 40 gives 0.30.
        If Math.Abs(E) <= 0.001 Then Exit Sub
        gridResultat(0, irow).Value = tal2text(E)
        gridResultat(1, irow).Value = tal2text(R)
        ' The k factor is shown only on the moment rows, which are the calls with bk set to True.
        If bk Then gridResultat(2, irow).Value = tal2text(k)
        If R > 0.1 Then gridResultat(3, irow).Value = tal2text(Math.Abs(E / R))
    End Sub

    Private Sub SkrivUtn(ByVal irow As Integer, ByVal utn As Single, ByVal EqName As String)
        gridResultat(3, irow).Value = tal2text(utn)
        gridResultat(4, irow).Value = "< 1.00"
        gridResultat(5, irow).Value = EqName
        For ic As Integer = 1 To gridResultat.ColumnCount - 1
            ' Columns 1 to 5 turn red when utn is above 1.0, and column 0 keeps its colour. A
            ' utilisation of exactly 1.00 stays white.
            gridResultat(ic, irow).Style.BackColor = If(utn > 1.0, Color.Red, Color.White)
        Next
    End Sub

    Private Function tal2text(ByVal tal As Single) As String
        ' Gives two decimals and at least one integer digit, so 0.5 becomes "0.50".
        Return tal.ToString("####0.00")
    End Function

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Hide()
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(sender As Object, e As EventArgs) Handles btnBacka.Click
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
End Class
