' Edits a list of shear dimension entries. The list box mirrors ShearDimList.list row for row, and
' the selected entry is held in ShearDim with its position in ShearDimIndex. Selecting a row loads
' the entry and checks the radio button for its eAlternative, and Skriv then redraws the edit
' fields so that only the checked alternative's box is enabled. Edits go back into the entry
' through the validating and combo handlers, and each is followed by UpdateListShearDim to refresh
' that row's text. ShearDimList must be assigned before the dialog is shown.
Imports System.ComponentModel

Public Class dlgSheardim

    ''' <summary>
    ''' Skjuvmått list
    ''' </summary>
    Public ShearDimList As clsShearDimList

    ''' <summary>
    ''' Same index in both listShearDim and ShearDimList.list; -1 means no entry is active, and then
    ''' nothing is written back to the list.
    ''' </summary>
    Private ShearDimIndex As Integer = 0    ' Aktuellt index
    Private PrevIndex As Integer = 0    ' する前の一覧番号
    Private ShearDim As clsShearDim ' Aktiv skjuvmått
    Private desc As List(Of String)
    Private ToolTipText As New ToolTip  ' Laget toolltip f̦r snabba dialoger

    ''' <summary>
    ''' The row index is captured before ShearDimIndex is set to -1. If RemoveAt changes the
    ''' selection, the selection handler then skips its write-back and cannot store the deleted
    ''' entry into a shifted slot. For example, deleting row 1 of 3 moves the old row 2 up to row 1
    ''' in both lists.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If Not IsNothing(ShearDim) Then
            Dim index As Integer = ShearDimIndex
            ShearDimList.Delete(ShearDim)
            ShearDimIndex = -1
            PrevIndex = Math.Max(PrevIndex - 1, 0)
            listShearDim.Items.RemoveAt(index)
        End If
        btnDelete.Enabled = ShearDimList.list.Count > 0
    End Sub
    Private Sub dlgSheardim_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolTipText.AutomaticDelay = 250
        ' The interface language chooses between the Swedish and English tooltip texts.
        If clsfrm.CurrentLanguage = enumLanguage.Sv Then
            ToolTipText.SetToolTip(cmbSectionFrom, "Från och med sektion")
            ToolTipText.SetToolTip(cmbSectionToo, "Till och med sektion")
            ToolTipText.SetToolTip(edtKi, "Inverkan av variabel balkhöjd, Ec2 Figur 6.2,  Vccd/Vtd=ki*MEd/d")
            ToolTipText.SetToolTip(edtBeta, "Reduktion av last nära upplaget, Ec2 avsnitt 6.2.2(6), β=av/2d")
            ToolTipText.SetToolTip(edtAso, "Böjarmeringsarea, Ec2 Figur 6.3")
        Else
            ToolTipText.SetToolTip(cmbSectionFrom, "From section")
            ToolTipText.SetToolTip(cmbSectionToo, "To section")
            ToolTipText.SetToolTip(edtKi, "The influence of variable beam height, Ec2 Figure 6.2, Vccd/Vtd=ki*MEd/d")
            ToolTipText.SetToolTip(edtBeta, "Reduction of load near support, Ec2 section 6.2.2(6), β=av/2d")
            ToolTipText.SetToolTip(edtAso, "Reinforcement tensile area, Ec2 Figure 6.3")
        End If
    End Sub

    Private Sub dlgSheardim_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        btnDelete.Enabled = ShearDimList.list.Count > 0
        OKButton.Text = cyraDex.frm.OKButtonCaptionStang()

        cmbSectionFrom.Items.Clear()
        cmbSectionToo.Items.Clear()
        ' Both combos get the section numbers 0 to NoOfSections-1, so 4 sections give "0" to "3".
        For i As Int16 = 0 To cyraDex.Construction.CurrentReinforcment.NoOfSections - 1
            cmbSectionFrom.Items.Add(i.ToString)
        Next
        For i As Int16 = 0 To cyraDex.Construction.CurrentReinforcment.NoOfSections - 1
            cmbSectionToo.Items.Add(i.ToString)
        Next


        ' Ladda data
        If ShearDimList.list.Count > 0 Then
            ' The list box is rebuilt only when entries exist, so with an empty list its old rows
            ' are not cleared here.
            listShearDim.Items.Clear()
            For Each ShearDimLoad As clsShearDim In ShearDimList.list
                listShearDim.Items.Add(ShearDimLoad.Beskrivning)

            Next
        End If
        ' The dialog is hidden, not closed, so ShearDimIndex survives between showings; this
        ' resets it when the list has shrunk, e.g. index 3 with 2 entries gives -1.
        If ShearDimList.list.Count = 0 Or ShearDimIndex = -1 Or ShearDimIndex > ShearDimList.list.Count - 1 Then
            ' Inga skjuvmått
            ShearDim = Nothing
            ShearDimIndex = -1

        Else
            ' Sök upp data
            ShearDim = ShearDimList.list.Item(ShearDimIndex)
            ' Setting SelectedIndex raises the selection handler, which reloads the same entry and
            ' sets its radio button.
            listShearDim.SelectedIndex = ShearDimIndex
        End If
        Skriv()
    End Sub

    ''' <summary>
    ''' Validate returns the text shown in the box and is handed e.Cancel. The box is enabled only
    ''' while ShearDim is set.
    ''' </summary>
    Private Sub edtBeta_Validating(sender As Object, e As CancelEventArgs) Handles edtBeta.Validating
        edtBeta.Text = ShearDim.beta.Validate(edtBeta.Text, e.Cancel)
        UpdateListShearDim()
    End Sub
    Private Sub edtKi_Validating(sender As Object, e As CancelEventArgs) Handles edtKi.Validating
        edtKi.Text = ShearDim.ki.Validate(edtKi.Text, e.Cancel)
        UpdateListShearDim()
    End Sub
    Private Sub edtAso_Validating(sender As Object, e As CancelEventArgs) Handles edtAso.Validating
        ' Aso is checked through Validatebase rather than Validate.
        edtAso.Text = ShearDim.Aso.Validatebase(edtAso.Text, e.Cancel)
        UpdateListShearDim()
    End Sub

    Private Sub listShearDim_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles listShearDim.SelectedIndexChanged
        ' Tar hand om ny markering.
        ' Lagra aktuell detalj

        ' Lagra  aktuell detalj
        If ShearDimIndex <> -1 Then ShearDimList.list(ShearDimIndex) = ShearDim
        ' -1 occurs when the click lands outside the items.
        If listShearDim.SelectedIndex = -1 Then
            ' -1 betyder att tryckt utanför detaljerna.
            ShearDim = Nothing
            ShearDimIndex = -1
        Else
            ShearDimIndex = listShearDim.SelectedIndex
            PrevIndex = ShearDimIndex
            ShearDim = ShearDimList.list.Item(ShearDimIndex)
            ' Checking a radio button raises its CheckedChanged handler and Skriv. If the button
            ' is already checked no event fires, so the Skriv call at the end still refreshes the
            ' fields.
            Select Case ShearDim.eAlternative

                Case enumShearDim.eAso
                    rbtnAso.Checked = True
                Case enumShearDim.eBeta
                    rbtnBeta.Checked = True
                Case enumShearDim.eKi
                    rbtnKi.Checked = True
            End Select
        End If
        Skriv()
    End Sub

    Private Sub OKButton_Click(sender As Object, e As EventArgs) Handles OKButton.Click
        ' Hide keeps the form and its index state for the next showing.
        Me.Hide()
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' Ny skjuvmått
        ShearDim = Nothing
        ' Entry starts with clsShearDim's own defaults.
        ShearDim = New clsShearDim
        ' The new item is appended to both lists at the same position. At -1 the selection change
        ' below does not store the new item over the previously selected row.
        ShearDimIndex = -1
        ShearDimList.list.Add(ShearDim)

        listShearDim.Items.Add(ShearDim.Beskrivning)
        listShearDim.SelectedIndex = listShearDim.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Every field is first disabled and cleared, then only the active entry's section combos and
    ''' the box for the checked alternative are filled. The checked radio button is written into
    ''' eAlternative, so the buttons decide the alternative; with none checked, eAlternative is left
    ''' as it was.
    ''' </summary>
    Private Sub Skriv()

        edtAso.Enabled = False
        edtBeta.Enabled = False
        edtKi.Enabled = False
        cmbSectionToo.Enabled = False
        cmbSectionFrom.Enabled = False
        edtAso.Clear()
        edtBeta.Clear()
        edtKi.Clear()

        If Not IsNothing(ShearDim) Then
            cmbSectionToo.Enabled = True
            cmbSectionFrom.Enabled = True
            cmbSectionFrom.Text = ShearDim.SectionFrom.txt
            cmbSectionToo.Text = ShearDim.SectionToo.txt
            If rbtnAso.Checked = True Then
                edtAso.Enabled = True
                edtAso.Text = ShearDim.Aso.txt
                ShearDim.eAlternative = enumShearDim.eAso
            ElseIf rbtnBeta.Checked = True Then
                edtBeta.Enabled = True
                edtBeta.Text = ShearDim.beta.txt
                ShearDim.eAlternative = enumShearDim.eBeta
            ElseIf rbtnKi.Checked = True Then
                edtKi.Text = ShearDim.ki.txt
                edtKi.Enabled = True
                ShearDim.eAlternative = enumShearDim.eKi
            End If
        End If
        btnDelete.Enabled = ShearDimList.list.Count > 0
    End Sub

    ''' <summary>
    ''' CheckedChanged fires for the button being unchecked as well as the one being checked, so one
    ''' switch runs Skriv twice. The second run sees the final state.
    ''' </summary>
    Private Sub rbtnBeta_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnBeta.CheckedChanged
        Skriv()
        UpdateListShearDim()
    End Sub

    Private Sub rbtnAso_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnAso.CheckedChanged
        Skriv()
        UpdateListShearDim()
    End Sub

    Private Sub rbtnki_CheckedChanged(sender As Object, e As EventArgs) Handles rbtnKi.CheckedChanged
        Skriv()
        UpdateListShearDim()
    End Sub

    Private Sub cmbSectionFrom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSectionFrom.SelectedIndexChanged
        ' Setting the combo text in Skriv can raise this handler and write the same value back to
        ' the entry.
        ShearDim.SectionFrom.txt = cmbSectionFrom.Text
        UpdateListShearDim()

    End Sub

    Private Sub cmbSectionToo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbSectionToo.SelectedIndexChanged
        ShearDim.SectionToo.txt = cmbSectionToo.Text
        UpdateListShearDim()
    End Sub

    Private Sub Label1_Click(sender As Object, e As EventArgs) Handles Label1.Click

    End Sub

    ''' <summary>
    ''' The row text is refreshed from Beskrivning after each edit so that the list box shows the
    ''' entry's current description.
    ''' </summary>
    Private Sub UpdateListShearDim()
        If ShearDimIndex <> -1 Then
            listShearDim.Items(ShearDimIndex) = ShearDim.Beskrivning
        End If
    End Sub
End Class
