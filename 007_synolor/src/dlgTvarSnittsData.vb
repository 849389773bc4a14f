''' <summary>
''' The sections of the frame: adds, changes (dlgTvarsnittSta for a section given by its
''' dimensions, dlgIyArea for one given by Iy and area) and removes them, and gives each bar type
''' in use its section. Nästa and Föregående set Status for the guide.
''' </summary>
Public Class dlgTvarSnittsData
    ''' <summary>
    ''' Set to eBreak in Shown and to eNext or ePrevious by the buttons; the guide reads it after
    ''' the dialog returns.
    ''' </summary>
    Private m_Status As enumDialogStatus
    ''' <summary>
    ''' True while the combo boxes are being filled or set by code, so the SelectedIndexChanged
    ''' handlers exit early and write no section key back to a bar type.
    ''' </summary>
    Private m_bFyller As Boolean

    Public Property Status() As enumDialogStatus
        Get
            Return m_Status
        End Get
        Set(ByVal value As enumDialogStatus)
            m_Status = value
        End Set
    End Property

    Private ReadOnly Property Sections As clsSectionTypeSectionList
        Get
            Return cyraDex.Construction.Sections
        End Get
    End Property

    Private Sub dlgTvarSnittsData_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        cyraDex.frm.SetOkAndBackaButton(OKButton, btnBacka, Nothing)
        Fyll()
        ' Stays eBreak unless a button sets it, so closing the window reads as a break.
        m_Status = enumDialogStatus.eBreak
    End Sub

    ''' <summary>One line per section, e.g. "1 Rektangulärt, h = 500 mm" or "2 Iy = 2000,0, A = 200,0".</summary>
    Private Function SectionText(ByVal i As Integer) As String
        ' i is zero-based while the line shows i + 1, the same number cmbTvarsnitt lists for that
        ' section.
        Dim item As clsSectionTypeSection = Sections.Items(i)
        Dim sz As String = (i + 1).ToString & " "
        Select Case item.SectionType
            Case enumSectionType.ematt
                sz &= item.Section.Lista.text & ", h = " & item.Section.h.txtmm & " mm, E = " & item.Section.Emodul.txt & " GPa"
            Case enumSectionType.eIyArea
                sz &= "Iy = " & item.Section.Iy.txt & " E-8 m4, A = " & item.Section.Area.txt & " E-4 m², E = " & item.Section.Emodul.txt & " GPa"
            Case Else
                sz &= item.SectionType.ToString
        End Select
        Return sz
    End Function

    Private Sub Fyll()
        m_bFyller = True
        ' Keeps the selection across the refill: no selection (-1) becomes 0, and the index is
        ' clamped to the new last item below, e.g. item 3 chosen of 4 with one removed gives 2.
        Dim iVald As Integer = Math.Max(lstTvarsnitt.SelectedIndex, 0)
        lstTvarsnitt.Items.Clear()
        cmbTvarsnitt.Items.Clear()
        For i As Integer = 0 To Sections.Items.Count - 1
            lstTvarsnitt.Items.Add(SectionText(i))
            ' Combo position k stands for section k, so a bar type's section key is used directly
            ' as the combo index.
            cmbTvarsnitt.Items.Add((i + 1).ToString)
        Next
        If lstTvarsnitt.Items.Count > 0 Then lstTvarsnitt.SelectedIndex = Math.Min(iVald, lstTvarsnitt.Items.Count - 1)
        ' The bar types in use, or every type when no bar has one yet.
        Dim typ As Object = cmbStangTyp.SelectedItem
        cmbStangTyp.Items.Clear()
        For Each t As clsStangTyp.clsStructStangTyp In clsStangTyp.Instance.GetLista()
            If t.Aktiv Then cmbStangTyp.Items.Add(t.Text)
        Next
        If cmbStangTyp.Items.Count = 0 Then
            For Each t As clsStangTyp.clsStructStangTyp In clsStangTyp.Instance.GetLista()
                cmbStangTyp.Items.Add(t.Text)
            Next
        End If
        ' Cleared before the selection is restored, so this assignment raises the handler, which
        ' then shows the chosen type's section in cmbTvarsnitt.
        m_bFyller = False
        If typ IsNot Nothing AndAlso cmbStangTyp.Items.Contains(typ) Then cmbStangTyp.SelectedItem = typ Else cmbStangTyp.SelectedIndex = 0
    End Sub

    Private Sub cmbStangTyp_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbStangTyp.SelectedIndexChanged
        If m_bFyller Or cmbStangTyp.SelectedIndex < 0 Then Exit Sub
        ' The section key is a zero-based section index; a key past the end, e.g. 3 with three
        ' sections, leaves cmbTvarsnitt with no selection (-1).
        Dim key As Integer = clsStangTyp.Instance.GetSectionTypeKey(clsStangTyp.Instance.GetStangTypeKey(cmbStangTyp.Text))
        ' Raised around the programmatic change so cmbTvarsnitt's handler does not write the same
        ' key straight back.
        m_bFyller = True
        cmbTvarsnitt.SelectedIndex = If(key < cmbTvarsnitt.Items.Count, key, -1)
        m_bFyller = False
    End Sub

    Private Sub cmbTvarsnitt_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbTvarsnitt.SelectedIndexChanged
        If m_bFyller Or cmbTvarsnitt.SelectedIndex < 0 Or cmbStangTyp.SelectedIndex < 0 Then Exit Sub
        Dim eTyp As enumStangTypLista = clsStangTyp.Instance.GetStangTypeKey(cmbStangTyp.Text)
        ' Writes only when the chosen section differs from the type's current key.
        If clsStangTyp.Instance.GetSectionTypeKey(eTyp) <> cmbTvarsnitt.SelectedIndex Then
            clsStangTyp.Instance.SetSectionTypeKey(eTyp, cmbTvarsnitt.SelectedIndex)
        End If
    End Sub

    Private Sub btnNyMatt_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNyMatt.Click
        ' New sections are appended, so after Fyll the last index is the new one, which is
        ' selected and opened at once.
        Sections.Add(New clsSectionTypeSection(enumSectionType.ematt))
        Fyll()
        lstTvarsnitt.SelectedIndex = Sections.Items.Count - 1
        Andra()
    End Sub
    Private Sub btnNyIyArea_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNyIyArea.Click
        Sections.Add(New clsSectionTypeSection(enumSectionType.eIyArea))
        Fyll()
        lstTvarsnitt.SelectedIndex = Sections.Items.Count - 1
        Andra()
    End Sub
    Private Sub btnAndra_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAndra.Click
        Andra()
    End Sub
    Private Sub lstTvarsnitt_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstTvarsnitt.DoubleClick
        Andra()
    End Sub

    ''' <summary>Opens the chosen section in its dialog.</summary>
    Private Sub Andra()
        ' Works on the list selection; the New buttons select the new item before calling here.
        Dim i As Integer = lstTvarsnitt.SelectedIndex
        If i < 0 Then Exit Sub
        Dim item As clsSectionTypeSection = Sections.Items(i)
        Select Case item.SectionType
            Case enumSectionType.ematt
                dlgTvarsnittSta.Matt = item.Section
                cyraDex.frm.ShowDlgModal(Me, dlgTvarsnittSta)
            Case enumSectionType.eIyArea
                dlgIyArea.IyArea = item.Section
                dlgIyArea.btnStandard = False
                cyraDex.frm.ShowDlgModal(Me, dlgIyArea)
        End Select
        ' Refilled after the modal dialog returns, so the list line shows the edited values.
        Fyll()
    End Sub

    ''' <summary>Removes the chosen section; a bar type on it or after it follows (the last one is kept).</summary>
    Private Sub btnTaBort_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTaBort.Click
        Dim i As Integer = lstTvarsnitt.SelectedIndex
        ' At least one section is always kept; with only one left the button does nothing.
        If i < 0 Or Sections.Items.Count <= 1 Then Exit Sub
        Sections.Remove(i)
        For Each t As clsStangTyp.clsStructStangTyp In clsStangTyp.Instance.GetLista()
            ' Keys above i move down one to follow their section; a key equal to i moves down only
            ' when the last section was removed, e.g. sections 0 to 3 with 3 removed: key 3
            ' becomes 2 and key 2 stays. Otherwise a key equal to i keeps i, now the section that
            ' followed.
            If t.SectionTypeKey > i Or (t.SectionTypeKey = i And i = Sections.Items.Count) Then
                clsStangTyp.Instance.SetSectionTypeKey(t.eStangTypeKey, t.SectionTypeKey - 1)
            End If
        Next
        Sections.Update()
        Fyll()
    End Sub

    Private Sub OKButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles OKButton.Click
        Me.Hide()
        ' eNext moves the guide one step on; Back sets ePrevious to step back.
        m_Status = enumDialogStatus.eNext
    End Sub
    Private Sub btnBacka_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBacka.Click
        Me.Hide()
        m_Status = enumDialogStatus.ePrevious
    End Sub
End Class
