''' <summary>
''' Val av stålkvalitet och profil: profiltyp ("Alla" först), profilerna av den typen och om
''' profilen är vriden 90 grader. Profilen väljs genom Construction.GetProfile, så att den blir
''' programmets aktuella profil (Construction.Section).
''' </summary>
Public Class dlgStal
    Dim m_Status As enumDialogStatus
    ''' <summary>
    ''' True while the dialog fills its own controls, so that the SelectedIndexChanged handlers
    ''' ignore the changes the code makes itself.
    ''' </summary>
    Dim bSkriver As Boolean
    Public steelProfil As clsSteelProfile

    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property

    ''' <summary>
    ''' The grade and type lists are filled under bSkriver, and then SkrivProfiler runs once for the
    ''' chosen type. Status starts as eBreak, so the caller sees eBreak if the dialog is closed
    ''' without OK or Back.
    ''' </summary>
    Private Sub dlgStal_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        bSkriver = True
        cmbKvalitet.Items.Clear()
        cmbKvalitet.Items.AddRange(clsListOfSteelGrades.szListOfSteelGrades.ToArray())
        cmbKvalitet.Text = cyraDex.Construction.InputData.pSteelGrade.Desc()
        cmbTyp.Items.Clear()
        cmbTyp.Items.AddRange(CType(clsSteelProfileList.Instance.GetTypeItems(), Object()))
        cmbTyp.Text = steelProfil.Typ
        chkRot90.Checked = steelProfil.Rot90
        bSkriver = False
        SkrivProfiler()
        m_Status = enumDialogStatus.eBreak
    End Sub

    ''' <summary>The profiles of the chosen type, the current one selected.</summary>
    Private Sub SkrivProfiler()
        bSkriver = True
        lstProfil.Items.Clear()
        For Each profile As clsSteelProfile In clsSteelProfileList.Instance.profiles
            If cmbTyp.Text = "Alla" Or profile.Typ = cmbTyp.Text Then lstProfil.Items.Add(profile.Desc)
        Next
        ' The index from GetSelectedIndex is capped at the last item, so a list of 5 profiles with
        ' a stored index of 7 selects index 4. The selection is made while bSkriver is True, so it
        ' does not call GetProfile.
        If lstProfil.Items.Count > 0 Then lstProfil.SelectedIndex = Math.Min(clsSteelProfileList.Instance.GetSelectedIndex(cmbTyp.Text), lstProfil.Items.Count - 1)
        bSkriver = False
    End Sub

    Private Sub cmbTyp_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbTyp.SelectedIndexChanged
        If Not bSkriver Then SkrivProfiler()
    End Sub

    Private Sub lstProfil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstProfil.SelectedIndexChanged
        ' Ignores selections made while the list is being filled, and the cleared state where
        ' SelectedIndex is -1.
        If bSkriver Or lstProfil.SelectedIndex < 0 Then Exit Sub
        ' The profile is found by its shown description through FindRecNr and made current through
        ' GetProfile. The checkbox's rotation is then applied to that new profile.
        steelProfil = cyraDex.Construction.GetProfile(clsSteelProfileList.Instance.FindRecNr(lstProfil.Text))
        steelProfil.Rot90 = chkRot90.Checked
    End Sub

    Private Sub cmbKvalitet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbKvalitet.SelectedIndexChanged
        ' A grade change is written to InputData.pSteelGrade only after the dialog has finished
        ' filling its controls.
        If Not bSkriver Then clsListOfSteelGrades.Instance.pSteelGradeModifierad(cyraDex.Construction.InputData.pSteelGrade, cmbKvalitet.Text)
    End Sub

    Private Sub chkRot90_Click(sender As Object, e As EventArgs) Handles chkRot90.Click
        steelProfil.Rot90 = chkRot90.Checked
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        Me.Hide()
        ' eNext moves the guide forward, and btnBacka sets ePrevious instead.
        m_Status = enumDialogStatus.eNext
    End Sub

    Private Sub btnBacka_Click(sender As Object, e As EventArgs) Handles btnBacka.Click
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
End Class
