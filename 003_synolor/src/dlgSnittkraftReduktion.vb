''' <summary>
''' Edits, one support at a time, how moment and shear force are reduced, using the rows in
''' cyraDex.Construction.ForceReduction.list. The ForceRowReduction field holds the row being edited
''' and m_OldIndex its list position, and the two must stay paired. SetDataToGui copies that row
''' into the radio buttons and width box, and GetDataFromGui copies the controls back. Changing the
''' list selection writes the current row back before loading the next one. OK and Back do the same
''' write-back, then hide the form and set Status for the caller to read.
''' </summary>
Public Class dlgSnittkraftReduktion
    ''' <summary>
    ''' Is eBreak from Shown until OK or Back sets eNext or ePrevious, so other ways of leaving keep
    ''' eBreak.
    ''' </summary>
    Private m_Status As enumDialogStatus
    ''' <summary>
    ''' Position in ForceReduction.list of the row shown in the controls, used as the slot that
    ''' edits are written back to.
    ''' </summary>
    Private m_OldIndex As Int16
    Dim ToolTipText As New ToolTip()

    ''' <summary>
    ''' Replaced in Shown by the list row at m_OldIndex, so this initial instance is never edited.
    ''' </summary>
    Private ForceRowReduction As New clsForceRowReduction

    Private Sub dlgSnittkraftReduktion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Tooltips are chosen once at load: Swedish when the language is Sv, English for any other
        ' value.
        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            ToolTipText.SetToolTip(btnMoment_None, "Ingen reduktion")
            ToolTipText.SetToolTip(btnMoment_RB8, "Momentreduktion med r*b/8")
            ToolTipText.SetToolTip(btnMoment_ElementEdge, "Moment hämtas från närmsta FEM-element")
            ToolTipText.SetToolTip(btnMoment_SupportEdge, "Moment interpoleras till stödets kant")
            ToolTipText.SetToolTip(btnShear_None, "Ingen reduktion'")
            ToolTipText.SetToolTip(btnShear_ElementEdge, "Skjuvningskraft hämtas från närmsta FEM-element")
            ToolTipText.SetToolTip(btnShear_SupportEdge, "Skjuvningskraft interpoleras till stödets kant")
            ToolTipText.SetToolTip(edtUpplagsBredd, "Stödets längd används vid beräkning av r*b/8 och kant")
        Else
            ToolTipText.SetToolTip(btnMoment_None, "No reduction")
            ToolTipText.SetToolTip(btnMoment_RB8, "Moment reduction whith r*b/8")
            ToolTipText.SetToolTip(btnMoment_ElementEdge, "Moment is picked from nearest FEM element")
            ToolTipText.SetToolTip(btnMoment_SupportEdge, "Moment is interpolated to the support edge")
            ToolTipText.SetToolTip(btnShear_None, "No reduction'")
            ToolTipText.SetToolTip(btnShear_ElementEdge, "Shear force is picked from nearest FEM element")
            ToolTipText.SetToolTip(btnShear_SupportEdge, "Shear force is interpolated to the support edge")
            ToolTipText.SetToolTip(edtUpplagsBredd, "Support length is used when calculating r*b/8 and edge")
        End If
    End Sub

    Private Sub dlgSnittkraftReduktion_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)

        ' Rebuilt on every show in list order, so a listSupport index equals the
        ' ForceReduction.list index.
        listSupport.Items.Clear()
        For Each force As clsForceRowReduction In cyraDex.Construction.ForceReduction.list
            listSupport.Items.Add(force.Text)
        Next
        If listSupport.Items.Count > 0 Then
            ' This raises SelectedIndexChanged, but the handler returns at once while m_OldIndex
            ' still equals 0, so nothing is written back before the row below is loaded.
            listSupport.SelectedIndex = 0
        End If
        m_OldIndex = CShort(listSupport.SelectedIndex) ' Objektets array-index.
        ForceRowReduction = cyraDex.Construction.ForceReduction.list(m_OldIndex)

        OKButton.Text = cyraDex.frm.OKButtonCaptionStang()
        SetDataToGui()
        ' Set after the controls are filled, meaning no choice has been made yet.
        m_Status = enumDialogStatus.eBreak
    End Sub

    Private Sub SetDataToGui()

        btnMoment_None.Checked = (ForceRowReduction.eMoment = enumForceRowReduction.None)
        btnMoment_RB8.Checked = (ForceRowReduction.eMoment = enumForceRowReduction.rb8)
        btnMoment_ElementEdge.Checked = (ForceRowReduction.eMoment = enumForceRowReduction.FE_ElementEdge)
        btnMoment_SupportEdge.Checked = (ForceRowReduction.eMoment = enumForceRowReduction.SupportEdge)

        ' The shear group has no rb8 button, so a shear value of rb8 leaves all three shear
        ' buttons unchecked.
        btnShear_None.Checked = (ForceRowReduction.eTvarkraft = enumForceRowReduction.None)
        btnShear_ElementEdge.Checked = (ForceRowReduction.eTvarkraft = enumForceRowReduction.FE_ElementEdge)
        btnShear_SupportEdge.Checked = (ForceRowReduction.eTvarkraft = enumForceRowReduction.SupportEdge)

        edtUpplagsBredd.Text = ForceRowReduction.UpplagsBredd.txtmm
    End Sub
    Private Sub GetDataFromGui()

        ' If no button in a group is checked, that value keeps its old setting because no branch
        ' assigns it.
        If btnMoment_None.Checked Then
            ForceRowReduction.eMoment = enumForceRowReduction.None
        ElseIf btnMoment_RB8.Checked Then
            ForceRowReduction.eMoment = enumForceRowReduction.rb8
        ElseIf btnMoment_SupportEdge.Checked Then
            ForceRowReduction.eMoment = enumForceRowReduction.SupportEdge
        ElseIf btnMoment_ElementEdge.Checked Then
            ForceRowReduction.eMoment = enumForceRowReduction.FE_ElementEdge
        End If

        If btnShear_None.Checked Then
            ForceRowReduction.eTvarkraft = enumForceRowReduction.None
        ElseIf btnShear_ElementEdge.Checked Then
            ForceRowReduction.eTvarkraft = enumForceRowReduction.FE_ElementEdge
        ElseIf btnShear_SupportEdge.Checked Then
            ForceRowReduction.eTvarkraft = enumForceRowReduction.SupportEdge
        End If

        ' The text goes through the txtmm property, which handles the conversion to the stored
        ' width.
        ForceRowReduction.UpplagsBredd.txtmm = edtUpplagsBredd.Text

    End Sub
    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        ' Hide keeps the form instance alive, so the caller can still read Status afterwards.
        Me.Hide()
        ' Läs av formuläret.
        GetDataFromGui()
        ' Stores the edited row back in the same slot it was taken from in Shown or the selection
        ' handler.
        cyraDex.Construction.ForceReduction.list(m_OldIndex) = ForceRowReduction
        m_Status = enumDialogStatus.eNext
    End Sub
    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBacka.Click
        Me.Hide()
        ' Läs av formuläret.
        GetDataFromGui()
        cyraDex.Construction.ForceReduction.list(m_OldIndex) = ForceRowReduction
        ' Differs from OK only in the status it reports.
        m_Status = enumDialogStatus.ePrevious
    End Sub
    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal Value As enumDialogStatus)
            m_Status = Value
        End Set
    End Property

    Private Sub listUpplag_SelectedIndexChanged(sender As Object, e As EventArgs) Handles listSupport.SelectedIndexChanged
        ' Väntar med detta. Det skall bara hanteras när man navigerar mellan, inte, som nu,om man väljer. Kan omgöras så man får ett nyttvärde.
        If listSupport.SelectedIndex = m_OldIndex Then Exit Sub
        ' Först spara gammal.
        GetDataFromGui()
        ' Must happen before m_OldIndex changes, or the old row's edits would be written into the
        ' newly selected slot.
        cyraDex.Construction.ForceReduction.list(m_OldIndex) = ForceRowReduction
        ' Sen sätt ny.
        m_OldIndex = CShort(listSupport.SelectedIndex)
        ForceRowReduction = cyraDex.Construction.ForceReduction.list(m_OldIndex)
        SetDataToGui()
    End Sub

End Class
