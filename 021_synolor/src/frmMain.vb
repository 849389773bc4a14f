' Main window for the load-combination results: it lays out a fixed 6 by 14 result grid, fills the
' combination combo box from the shared cyraDex.Construction model and shows the selected
' combination's forces and moments. Menu, toolbar and edit-box handlers open modal dialogs or
' write input into the model, then call Modifierad, which marks the construction modified and runs
' UpdateControls and SetDataToGrid to redraw the grid. The guide steps through three input dialogs
' in order. Each report item sets Rapport.Typ before PreViewReport reads it.
Imports synolorCommon
Imports synolorConstruction
Imports synolorModel
Imports synolorMath2D

Public Class frmMain
#Region " Konstruktor"
    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Me.Text = Application.ProductName
    End Sub
#End Region

#Region " Formens händelse rutiner"
    ' *********************************************************
    ' ************ Hantering av formens händelser *************
    ' *********************************************************

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Läs in tidigare sparade formatinställningar
        cyraDex.frm.MeGetSize(Me)

        ' InitGrid must run before UpdateControls, because SetDataToGrid writes into rows 0 to 13,
        ' which exist only once RowCount is 14. InitGrid also sets the form's Width and Height, so
        ' any size set before this line is replaced by the one derived from the grid.
        Call InitGrid()

        'Fyll combo med lastkombinationer
        cmbLastKomb.Items.Clear()
        ' Items are inserted at the same index as in Lista, so combo index i is list entry i.
        ' cmbLastKomb_SelectedIndexChanged relies on this when it writes SelectedIndex back as
        ' Lista.Index. An empty list gives an upper bound of -1, and the loop does not run.
        For i = 0 To cyraDex.Construction.Lasteffekt.LastKomb.Comb.Lista.Antal - 1
            cmbLastKomb.Items.Insert(i, cyraDex.Construction.Lasteffekt.LastKomb.Comb.Lista(i))
        Next

        'Sätt aktuell lastkombination i comboboxen
        cmbLastKomb.Text = cyraDex.Construction.Lasteffekt.LastKomb.Comb.Lista.Text

        'Uppdatera data i skärmkontroller
        Call UpdateControls()

        'Kontrollera giltigheten av licensnycklar
        cyraDex.frm.CheckLicensStatus(Me, dlgLicens)

        'Sätt formens caption
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)

        'Visa senast öppnade filer i filmenyn
        With cyraDex.RecentFiles
            ' frm and mnuOpenRecent are assigned before CreateOpenRecentList so that the list
            ' builder has the form and the menu it fills.
            .frm = Me
            .mnuOpenRecent = Me.mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With

    End Sub

    ''' <summary>
    ''' Despite its name, this handles Resize, so the caption and status bar are recomputed on every
    ''' size change, not only when a drag ends.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'Sätt formens caption
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub


#End Region

#Region " Övriga privata rutiner"

    ''' <summary>
    ''' Builds the fixed result grid and sizes the grid and the form from a running pixel total.
    ''' Width = 120 row header + 6 × 60 = 480. Height = 19 + 14 × 19 = 285, so the grid ends up 280
    ''' high.
    ''' </summary>
    Private Sub InitGrid()
        Dim Width As Single = 0
        Dim Height As Single = 0
        ' aKol(i) labels column i. SetDataToGrid puts akraft(i) in column i, so this order must
        ' match the order in which GetResult fills its array.
        Dim aKol(5) As String
        aKol(0) = "Px"
        aKol(1) = "Mx"
        aKol(2) = "Py"
        aKol(3) = "My"
        aKol(4) = "Pz"
        aKol(5) = "Mz"

        ' aRad(i) labels row i. SetDataToGrid fills row n with GetResult(n) for the
        ' enumSnittkraftTyp value n, so these labels must follow that enum's order.
        Dim aRad(13) As String
        aRad(0) = "Px max"
        aRad(1) = "Py max"
        aRad(2) = "Pz max"
        aRad(3) = "Sigma max -x-y"
        aRad(4) = "Sigma max +x-y"
        aRad(5) = "Sigma max +x+y"
        aRad(6) = "Sigma max -x+y"
        aRad(7) = "Px min"
        aRad(8) = "Py min"
        aRad(9) = "Pz min"
        aRad(10) = "Sigma min -x-y"
        aRad(11) = "Sigma min +x-y"
        aRad(12) = "Sigma min +x+y"
        aRad(13) = "Sigma min -x+y"

        With LastKombGrid
            ' Without this the 14th row would be the grid's empty new row.
            .AllowUserToAddRows = False
            .ColumnCount = 6
            .RowCount = 14
            ' The grid only displays results. Fixed sizes and disabled reordering keep the
            ' computed Width and Height valid.
            .ReadOnly = True
            .AllowUserToResizeRows = False
            .AllowUserToResizeColumns = False
            .AllowUserToOrderColumns = False

            ' With scrollbars off, every cell has to fit inside the size computed below. That is
            ' why the form is sized from the grid and not the other way round.
            .ScrollBars = ScrollBars.None
            .ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            .RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing

            .TopLeftHeaderCell.Value = "Kraft"
            .RowHeadersWidth = 120
            Width += 120
            Height += 19
            .ColumnHeadersHeight = 18
            For i As Int16 = 0 To .ColumnCount - 1
                .Columns(i).HeaderCell.Value = aKol(i)
                .Columns(i).Width = 60
                .Columns(i).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                Width += .Columns(i).Width
            Next
            ' Each row is set to 18 high, but 19 is added to the running total for it.
            For i As Int16 = 0 To .RowCount - 1
                .Rows(i).HeaderCell.Value = aRad(i)
                .Rows(i).Height = 18
                Height += 19
            Next

        End With


        'Sätt om formate efter storleken på griden
        Dim dTop As Short = FrameLastkombination.Top + FrameLastkombination.Height + 10
        ' This header height is set after Height was summed with 19 for the header, so it does not
        ' change the grid size computed above.
        LastKombGrid.ColumnHeadersHeight = 25
        cmbLastKomb.Left = 10
        LastKombGrid.Width = Width
        LastKombGrid.Height = Height - 5
        LastKombGrid.Top = dTop
        LastKombGrid.Left = 5

        ' With the worked numbers, the form width is 5 + 480 + 25 = 510.
        Me.Width = LastKombGrid.Left + LastKombGrid.Width + 25
        dTop = dTop + LastKombGrid.Height
        ' The form height is the frame's bottom + 10 + 280 + 70.
        Me.Height = dTop + 70
    End Sub
    ''' <summary>
    ''' Turns on the report menu items once input exists. Nothing in this form disables them again.
    ''' </summary>
    Private Sub EnableMenus()
        mnuRapport_Indata.Enabled = True
        mnuRapport_Lagerkrafter.Enabled = True
        mnuRapport_Lasteffekt.Enabled = True
        mnuRapport_Lasteffekte0.Enabled = True
        mnuRapport_LasteffektNcrL0.Enabled = True
        mnuRapport_LasteffektGrundlaggning.Enabled = True
        mnuRapport_SnittkrafterBottenplatta.Enabled = True
        mnuRapport_Lasteffekter.Enabled = True
        mnuRapport_Lastkombinationer.Enabled = True
    End Sub

    ''' <summary>
    ''' Öppnar en fil från filmenyn
    ''' </summary>
    Public Sub OpenRecentFile()
        'Markera modellen som modifierad och vad som ska uppdaters
        Call Modifierad()

        'Aktivera menyer
        Call EnableMenus()

        'Sätt formens caption
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    ''' <summary>Hanterar allt som måste göras när construction har ändrats</summary>
    Private Sub Modifierad()
        'Markera modellen som ändrad
        cyraDex.Construction.Modifierad()

        'Uppdatera data i skärmkontroller
        Call Me.UpdateControls()
    End Sub


#End Region

#Region " Meny hantering"

#Region " Arkiv"
    Private Sub mnuArkiv_OpenFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_Open.Click
        Call OpenFile()
    End Sub
    ''' <summary>
    ''' UpdateControls runs here and again inside Modifierad. The model is marked modified after
    ''' loading, and the report menus become usable.
    ''' </summary>
    Private Sub OpenFile()
        cyraDex.RecentFiles.OpenInputfile()

        'Uppdatera data i skärmkontroller
        Call Me.UpdateControls()

        'Markera modellen som modifierad och vad som ska uppdaters
        Call Me.Modifierad()

        'Aktivera menyer
        Call EnableMenus()

        'Sätt formens caption
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub mnuArkiv_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_Save.Click
        ' The caption is refreshed after saving so that it reflects the save.
        cyraDex.RecentFiles.SaveInputfile()

        'Sätt formens caption
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub mnuArkiv_SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_SaveAs.Click
        ' Nothing is passed as the argument. The caption is refreshed afterwards, as with Save.
        cyraDex.RecentFiles.SaveAsInputfile(Nothing)

        'Sätt formens caption
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub mnuArkiv_Information_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuArkiv_Information.Click
        cyraDex.frm.ShowDlgModal(Me, dlgInformation)
    End Sub

    Private Sub mnuArkiv_Exit_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Exit.Click
        End
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' Dispatch is by the item's Name string, so these names must match the toolbar items
        ' exactly. A clicked item with any other name does nothing.
        Select Case e.ClickedItem.Name
            Case "buttonOpen"
                ' Uses the same path as the Arkiv > Open menu item.
                Call OpenFile()

            Case "buttonSave"
                cyraDex.RecentFiles.SaveInputfile()

                'Sätt formens caption
                cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)

            Case "buttonPrint"
                ' Previews whatever report type is currently in Rapport.Typ, as last set by a
                ' report menu item or still at its starting value.
                Call PreViewReport()

            Case "buttonGuiden"
                Call Guiden()

            Case "buttonCopyLastKomb"
                cyraDex.Construction.CopyLog2ClipBoard()

            Case "buttonCopySnittkrafter"
                cyraDex.Construction.Snittkrafter2Cd()

            Case "buttonOverforingSkevbojning"
                cyraDex.Construction.Skevbojning2ec225()

            Case "buttonOverforingRymdpalgrupp"
                cyraDex.Construction.LastEffekt2ec701()

            Case "buttonOverforingPlattgrundlaggning"
                cyraDex.Construction.LastEffekt2ec712()


        End Select
    End Sub
#End Region

#Region " Indata"
    ' *********************************************************
    ' ********************** Indata ***************************
    ' *********************************************************
    Private Sub mnuIndata_Guiden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Guiden.Click
        Call Guiden()
    End Sub

    ''' <summary>
    ''' Runs the three input dialogs as a wizard between BeginGuide and EndGuide. The loop ends when
    ''' step_no leaves the range 1 to 3, or on eBreak. Exiting the loop with eBreak skips no
    ''' cleanup, because EndGuide follows the loop.
    ''' </summary>
    Private Sub Guiden()
        Dim result As enumDialogStatus
        ' The guide always starts with step 1, dlgLagerMatt.
        Dim step_no As Integer = 1

        'Initiera guiden
        cyraDex.frm.BeginGuide()

        'Gå igenom guiden
        While step_no > 0 And step_no < 4
            'Anropa aktuell dialogruta
            Select Case step_no
                ' Each step shows its dialog modally and then reads the button the user chose from
                ' that dialog's Status.
                Case 1
                    cyraDex.frm.ShowDlgModal(Me, dlgLagerMatt)
                    result = dlgLagerMatt.Status
                Case 2
                    cyraDex.frm.ShowDlgModal(Me, dlgLasteffekt)
                    result = dlgLasteffekt.Status
                Case 3
                    cyraDex.frm.ShowDlgModal(Me, dlgLastKombinationer)
                    result = dlgLastKombinationer.Status
            End Select

            'Markera modellen som modifierad och vad som ska uppdaters
            Call Modifierad()

            'Aktivera menyer
            Call EnableMenus()

            'Bestäm nästa steg
            Select Case result
                ' Previous from step 1 gives 0, and Next from step 3 gives 4. Both end the loop.
                ' Any other status leaves step_no unchanged, so the same dialog is shown again.
                Case enumDialogStatus.ePrevious
                    step_no -= 1
                Case enumDialogStatus.eNext
                    step_no += 1
                Case enumDialogStatus.eBreak
                    Exit While
            End Select
        End While

        'Avsluta guiden
        cyraDex.frm.EndGuide()
    End Sub

    Private Sub mnuIndata_Forutsattningar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Forutsattningar.Click
        ' Opens the dialog on its own, outside the guide. The model is then refreshed whatever the
        ' dialog returned.
        cyraDex.frm.ShowDlgModal(Me, dlgLagerMatt)

        'Markera modellen som modifierad och vad som ska uppdaters
        Call Modifierad()

    End Sub

    Private Sub mnuIndata_Lasteffekt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Lasteffekt.Click
        ' As in the guide, the report menus are enabled after this dialog.
        cyraDex.frm.ShowDlgModal(Me, dlgLasteffekt)

        'Markera modellen som modifierad och vad som ska uppdaters
        Call Modifierad()

        'Aktivera menyer
        Call EnableMenus()
    End Sub

    Private Sub mnuIndata_Lastkombinationer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Lastkombinationer.Click
        ' Refreshes the model and menus regardless of the dialog's Status.
        cyraDex.frm.ShowDlgModal(Me, dlgLastKombinationer)
        'Markera modellen som modifierad och vad som ska uppdaters
        Call Modifierad()

        'Aktivera menyer
        Call EnableMenus()
    End Sub

    Private Sub mnuIndata_Huvudlast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Huvudlast.Click
        ' Only the model is refreshed here. The menus are not enabled.
        cyraDex.frm.ShowDlgModal(Me, dlgHuvudlast)

        'Markera modellen som modifierad och vad som ska uppdaters
        Call Modifierad()
    End Sub

#End Region

#Region " Hjälp"
    Private Sub mnuHjalp_Om_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHjalp_Om.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub
    Private Sub mnuHjalp_Arende_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHjalp_Arende.Click
        cyraDex.frm.ShowDlgModal(Me, dlgArende)
    End Sub
#End Region

#End Region

#Region " Rapporter"

    ''' <summary>
    ''' PreViewReport reads the report to produce from cyraDex.Construction.Rapport.Typ, so callers
    ''' set Typ first.
    ''' </summary>
    Private Sub PreViewReport()
        'Visa rapporten i förhandsgranskning
        synolorPrintPreviewDialog.PreViewReport(Me, 10)
    End Sub

    Private Sub mnuRapport_Indata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRapport_Indata.Click
        ' Each report item follows the same pattern. It sets the type, then opens the shared
        ' preview.
        cyraDex.Construction.Rapport.Typ = enumReportType.eIndata
        Call PreViewReport()
    End Sub

    Private Sub mnuRapport_Lasteffekt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRapport_Lasteffekt.Click
        cyraDex.Construction.Rapport.Typ = enumReportType.eLastkomb
        Call PreViewReport()
    End Sub

    Private Sub mnuRapport_Lasteffekte0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRapport_Lasteffekte0.Click
        cyraDex.Construction.Rapport.Typ = enumReportType.eLastkomb_e0
        Call PreViewReport()
    End Sub

    Private Sub mnuRapport_LasteffektNcrL0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRapport_LasteffektNcrL0.Click
        cyraDex.Construction.Rapport.Typ = enumReportType.eLastkomb_L0_NCr
        Call PreViewReport()
    End Sub

    Private Sub mnuRapport_LasteffektGrundlaggning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRapport_LasteffektGrundlaggning.Click
        cyraDex.Construction.Rapport.Typ = enumReportType.eGrundplatta
        Call PreViewReport()
    End Sub

    Private Sub mnuRapport_SnittkrafterBottenplatta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRapport_SnittkrafterBottenplatta.Click
        cyraDex.Construction.Rapport.Typ = enumReportType.eBottenplattaSnittkrafter
        Call PreViewReport()
    End Sub
    Private Sub mnuRapport_Lagerkrafter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRapport_Lagerkrafter.Click
        cyraDex.Construction.Rapport.Typ = enumReportType.eLagerkrafter
        Call PreViewReport()
    End Sub

    Private Sub mnuRapport_Lasteffekter_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRapport_Lasteffekter.Click
        cyraDex.Construction.Rapport.Typ = enumReportType.eLasteffekter
        Call PreViewReport()
    End Sub

    Private Sub mnuRapport_Lastkombinationer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRapport_Lastkombinationer.Click
        cyraDex.Construction.Rapport.Typ = enumReportType.eLastkombinationer
        Call PreViewReport()
    End Sub

#End Region

#Region " Skärmkontrollernas händelser"


#Region " Lastfall"
    Private Sub cmbLastKomb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLastKomb.SelectedIndexChanged
        ' The combo index is used directly as the list index, which relies on the one-to-one
        ' insertion done in frmMain_Load. Modifierad then refills the grid for the newly selected
        ' combination.
        cyraDex.Construction.Lasteffekt.LastKomb.Comb.Lista.Index = cmbLastKomb.SelectedIndex

        'Uppdatera grafik
        Call Modifierad()
    End Sub

#End Region

    Private Sub edtPlusHojdLager_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtPlusHojdLager.Validating
        ' Validate receives the typed text and e.Cancel, and its return value replaces the box
        ' text. Modifierad runs whether or not validation cancelled.
        edtPlusHojdLager.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.PlusHojd.Validate(edtPlusHojdLager.Text, e.Cancel)

        'Uppdatera grafik
        Call Modifierad()
    End Sub
    Private Sub edtPlusHojd_Validating(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles edtPlusHojd.Validating
        ' Same pattern as the bearing height above, but for AktuellPlusHojd.
        edtPlusHojd.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.AktuellPlusHojd.Validate(edtPlusHojd.Text, e.Cancel)

        'Uppdatera grafik
        Call Modifierad()
    End Sub

#End Region

#Region " Uppdatera data på skärmkontrollerna  "


    ''' <summary>Visar data på formen</summary>
    Private Sub UpdateControls()

        'Sätt plushöjd i skärmkontroller
        edtPlusHojd.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.AktuellPlusHojd.txt
        ' Both boxes are reloaded from the model, so text the model did not accept is replaced by
        ' the model's own text.
        edtPlusHojdLager.Text = cyraDex.Construction.Lasteffekt.Snittkrafter.Lager.PlusHojd.txt

        'Fyll kontroller med data
        Call Me.SetDataToGrid()
    End Sub


    ''' <summary>
    ''' Fyller griden med resultat
    ''' </summary>
    Private Sub SetDataToGrid()
        ' Reused for every row. GetResult fills the six values Px, Mx, Py, My, Pz, Mz in column
        ' order.
        Dim akraft(5) As Single  'Krafter och moment just nu
        With LastKombGrid
            ' Loops over the enum values from eSnittKraftTyp_Max_Px up to the value 13 and uses
            ' each value as the row index. This needs the 14 rows created by InitGrid.
            For n As enumSnittkraftTyp = enumSnittkraftTyp.eSnittKraftTyp_Max_Px To CType(13, enumSnittkraftTyp)
                'Hämta krafter och moment för aktuell lastkomb och snittkrafttyp
                cyraDex.Construction.Lasteffekt.LastKomb.GetResult(n, akraft)

                ' Column i gets akraft(i). The format "###,0" rounds to a whole number with group
                ' separators, so 12345.6 shows as 12,346 (with the current culture's separator)
                ' and 0 shows as 0.
                For i As Integer = 0 To .ColumnCount - 1
                    Select Case i
                        Case 0
                            LastKombGrid(i, n).Value = akraft(0).ToString("###,0")
                        Case 1
                            LastKombGrid(i, n).Value = akraft(1).ToString("###,0")
                        Case 2
                            LastKombGrid(i, n).Value = akraft(2).ToString("###,0")
                        Case 3
                            LastKombGrid(i, n).Value = akraft(3).ToString("###,0")
                        Case 4
                            LastKombGrid(i, n).Value = akraft(4).ToString("###,0")
                        Case 5
                            LastKombGrid(i, n).Value = akraft(5).ToString("###,0")
                    End Select
                Next
            Next
        End With


    End Sub

#End Region

    Private Sub mnuHjalp_Användarmanual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHjalp_Användarmanual.Click
        ' Nothing is passed as the argument.
        cyraDex.Info.ManualWebService(Nothing)
    End Sub

    Private Sub mnuHjalp_Licens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHjalp_Licens.Click
        ' The caption and status bar are refreshed after the license dialog closes.
        cyraDex.frm.ShowDlgModal(Me, dlgLicens)

        'Sätt formens caption
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)

    End Sub

End Class
