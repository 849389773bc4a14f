' Edits a bolt connection held in the shared cyraDex.Construction.Bolt object and shows its
' computed capacities, minimum distances and dimensions. Load fills the three choice lists and the
' two check boxes from that object. Shown then copies the remaining stored values into the
' controls with Skriv before the first Resultat. Each edit handler writes one value straight into
' the object, not into the form, and calls Resultat, which runs Bolt.Update and rebuilds the
' result list so it follows each change.
Imports System.ComponentModel

Public Class dlgSkruvDim

    ''' <summary>
    ''' Tooltip component shared by the two check boxes and the thickness box; its delay and texts
    ''' are set in Load.
    ''' </summary>
    Private ToolTipText As New ToolTip

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub dlgSkruvDim_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i As Short

        '	***** Kombinationsruta fyllning/system Skruvkvalité *****
        cmbSkruvKvalite.Items.Clear()
        ' Items are inserted at index i in list order, so a combo's SelectedIndex equals the
        ' position in the Bolt list; the Validating handlers rely on this when they copy
        ' SelectedIndex back as Index. With Antal 0 the loop body never runs and the box stays
        ' empty.
        For i = 0 To cyraDex.Construction.Bolt.Kvalite.Antal - 1
            cmbSkruvKvalite.Items.Insert(i, cyraDex.Construction.Bolt.Kvalite.item(i))
        Next i

        '	***** Kombinationsruta fyllning/system Skruvdimension *****
        cmbSkruvDimension.Items.Clear()
        For i = 0 To cyraDex.Construction.Bolt.Dimension.Antal - 1
            cmbSkruvDimension.Items.Insert(i, cyraDex.Construction.Bolt.Dimension.item(i))
        Next i

        '	***** Kombinationsruta fyllning/system Plåtkvalité *****
        cmbPlatKvalite.Items.Clear()
        For i = 0 To cyraDex.Construction.Bolt.PlatKvalite.Antal - 1
            cmbPlatKvalite.Items.Insert(i, cyraDex.Construction.Bolt.PlatKvalite.item(i))
        Next i

        ' Setting Checked raises CheckedChanged when it differs from the current state, so these
        ' lines can already write the value back and call Resultat during Load.
        chkStam.Checked = cyraDex.Construction.Bolt.Stam.Value
        chkNormalstora.Checked = cyraDex.Construction.Bolt.Normalstora.Value

        '	***** Tabber positioner result listRutan *****
        listResult.CustomTabOffsets.Clear()

        ' A single tab stop at offset 50 lines up every value that follows the Chr(9) in each
        ' result row.
        listResult.CustomTabOffsets.Add(50)
        listResult.UseCustomTabOffsets = True

        ' ***** Tooltip coding*****
        ToolTipText.AutomaticDelay = 250

        ToolTipText.SetToolTip(Me.chkStam, "Skjuvning genom skruvstammen")
        ToolTipText.SetToolTip(Me.chkNormalstora, "Normalstora runda hål")
        ToolTipText.SetToolTip(Me.edtt, "Förbandets minsta plåttjocklek")


    End Sub

    ''' <summary>
    ''' Runs after Load, so the combos already hold their items when Skriv sets their Text; Resultat
    ''' then fills the result list for the first time.
    ''' </summary>
    Private Sub dlgSkruvDim_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Skriv()
        Resultat()
    End Sub

    Private Sub edte1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edte1.Validating
        ' Validatemm receives the typed text and e.Cancel, and its return value replaces the box
        ' text; Resultat runs afterwards whatever e.Cancel ends up as.
        edte1.Text = cyraDex.Construction.Bolt.e1.Validatemm(edte1.Text, e.Cancel)
        Resultat()
    End Sub

    Private Sub edtp1_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtp1.Validating
        edtp1.Text = cyraDex.Construction.Bolt.p1.Validatemm(edtp1.Text, e.Cancel)
        Resultat()
    End Sub

    Private Sub edte2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edte2.Validating
        edte2.Text = cyraDex.Construction.Bolt.e2.Validatemm(edte2.Text, e.Cancel)
        Resultat()
    End Sub

    Private Sub edtp2_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtp2.Validating
        edtp2.Text = cyraDex.Construction.Bolt.p2.Validatemm(edtp2.Text, e.Cancel)
        Resultat()
    End Sub

    Private Sub edtt_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtt.Validating
        edtt.Text = cyraDex.Construction.Bolt.t.Validatemm(edtt.Text, e.Cancel)
        Resultat()
    End Sub

    Private Sub cmbSkruvKvalite_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cmbSkruvKvalite.Validating
        ' SelectedIndex is -1 when nothing in the list is selected, and that goes to Index
        ' unchanged. Setting e.Cancel to False lets focus always leave the box.
        cyraDex.Construction.Bolt.Kvalite.Index = cmbSkruvKvalite.SelectedIndex
        e.Cancel = False
        Resultat()
    End Sub

    Private Sub cmbSkruvDimension_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cmbSkruvDimension.Validating
        cyraDex.Construction.Bolt.Dimension.Index = cmbSkruvDimension.SelectedIndex
        e.Cancel = False
        Resultat()
    End Sub

    Private Sub cmbPlatKvalite_Validating(ByVal sender As Object, ByVal e As CancelEventArgs) Handles cmbPlatKvalite.Validating
        cyraDex.Construction.Bolt.PlatKvalite.Index = cmbPlatKvalite.SelectedIndex
        e.Cancel = False
        Resultat()
    End Sub

    ''' <summary>
    ''' Takes effect on each click, while the text and list boxes update the object only on
    ''' Validating.
    ''' </summary>
    Private Sub chkStam_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkStam.CheckedChanged
        cyraDex.Construction.Bolt.Stam.Value = chkStam.Checked
        Resultat()
    End Sub

    Private Sub chkNormalstora_CheckedChanged(sender As Object, e As EventArgs) Handles chkNormalstora.CheckedChanged
        cyraDex.Construction.Bolt.Normalstora.Value = chkNormalstora.Checked
        Resultat()
    End Sub

    ''' <summary>
    ''' Copies stored values into the controls, except for its first line, which writes the check
    ''' box state into the object so Stam takes whatever chkStam shows.
    ''' </summary>
    Sub Skriv()
        cyraDex.Construction.Bolt.Stam.Value = chkStam.Checked
        cmbSkruvKvalite.Text = cyraDex.Construction.Bolt.Kvalite.Text
        cmbSkruvDimension.Text = cyraDex.Construction.Bolt.Dimension.Text
        cmbPlatKvalite.Text = cyraDex.Construction.Bolt.PlatKvalite.Text
        edtt.Text = cyraDex.Construction.Bolt.t.txtmm
        edte1.Text = cyraDex.Construction.Bolt.e1.txtmm
        edtp1.Text = cyraDex.Construction.Bolt.p1.txtmm
        edte2.Text = cyraDex.Construction.Bolt.e2.txtmm
        edtp2.Text = cyraDex.Construction.Bolt.p2.txtmm
    End Sub

    ''' <summary>
    ''' Update is called before any result is read, so the list reflects the values last written by
    ''' the handlers. Rows are grouped under headings with a " " row between groups, and every
    ''' number is formatted with "0", that is, rounded to a whole number.
    ''' </summary>
    Sub Resultat()
        With cyraDex.Construction.Bolt
            .Update()

            listResult.Items.Clear()

            listResult.Items.Add("Tvärkraft")
            listResult.Items.Add("Fv,rd=" & Chr(9) & .Fv_rd.ToString("0") & " kN")
            listResult.Items.Add("Fb,rd inre=" & Chr(9) & .Fb_rd_inre.ToString("0") & " kN")
            listResult.Items.Add("Fb,rd kant=" & Chr(9) & .Fb_rd_kant.ToString("0") & " kN")
            listResult.Items.Add(" ")

            listResult.Items.Add("Drag")
            listResult.Items.Add("Ft,rd=" & Chr(9) & .Ft_rd.ToString("0") & " kN")
            listResult.Items.Add(" ")

            listResult.Items.Add("Tvärkraft grundskruv")
            listResult.Items.Add("Fvb,rd=" & Chr(9) & .Fvb_rd.ToString("0") & " kN")
            listResult.Items.Add(" ")

            listResult.Items.Add("Mått och area")
            ' Lengths are multiplied by 1000 and areas by 1,000,000 to show mm and mm2. For
            ' example, a d of 0.016 prints as "d=" then a tab and "16 mm", and an As of 0.000157
            ' prints as "157 mm2".
            listResult.Items.Add("d=" & Chr(9) & (.d * 1000).ToString("0") & " mm")
            listResult.Items.Add("d0=" & Chr(9) & (.d0 * 1000).ToString("0") & " mm")
            listResult.Items.Add("A=" & Chr(9) & (.Area * 1000000.0).ToString("0") & " mm2")
            listResult.Items.Add("As=" & Chr(9) & (.Areas * 1000000.0).ToString("0") & " mm2")
            listResult.Items.Add(" ")

            listResult.Items.Add("Minavstånd")
            listResult.Items.Add("e1 min=" & Chr(9) & (.e1_min * 1000).ToString("0") & " mm")
            listResult.Items.Add("e2 min=" & Chr(9) & (.e2_min * 1000).ToString("0") & " mm")
            listResult.Items.Add("p1 min=" & Chr(9) & (.p1_min * 1000).ToString("0") & " mm")
            listResult.Items.Add("p2 min=" & Chr(9) & (.p2_min * 1000).ToString("0") & " mm")
            listResult.Items.Add(" ")

            listResult.Items.Add("Borttgräns")
            listResult.Items.Add("fub=" & Chr(9) & .fub.ToString("0") & " MPa")
            listResult.Items.Add("fu plt=" & Chr(9) & .fuplt.ToString("0") & " MPa")
            listResult.Items.Add(" ")

            listResult.Items.Add("Geometri")
            listResult.Items.Add("s=" & Chr(9) & (.Top_diam * 1000).ToString("0") & " mm")
            listResult.Items.Add("k=" & Chr(9) & (.Top_height * 1000).ToString("0") & " mm")
            listResult.Items.Add("Hylsa=" & Chr(9) & (.socket_size * 1000).ToString("0") & " mm")

        End With
    End Sub

    ''' <summary>
    ''' Recalculates and rebuilds the list every time it receives focus.
    ''' </summary>
    Private Sub listResult_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles listResult.GotFocus
        Resultat()
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_88.LinkClicked
        ' Passes a fixed key to cyraDex.Info.LinkLabelWebService; the two link handlers differ
        ' only in that key.
        cyraDex.Info.LinkLabelWebService("SB88")
    End Sub

    Private Sub LinkLabel_109_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel_109.LinkClicked
        cyraDex.Info.LinkLabelWebService("SB109")
    End Sub
End Class
