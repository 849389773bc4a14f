' Main window of the application. It shows the construction as a zoomable drawing and routes menu,
' toolbar and mouse actions to the shared cyraDex.Construction model and its dialogs. Each paint
' rebuilds drawObjects through Construction.Graphics.Create, plots the list, and only then lets
' the mouse handlers hit-test that same list. Any action that can change input ends with
' Modifierad, which repaints when the model reports a change and re-enables the result menus from
' Construction.Calculated. Construction.Graphics is shared between screen drawing and report
' preview, so each path sets its Diagram mode before using it.
Imports System.Drawing.Printing
Public Class frmMain
    ''' <summary>
    ''' Refilled by DrawGraphics on every paint, then plotted, then hit-tested by the mouse
    ''' handlers; it always matches the latest paint.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)
    Dim ToolTipText As New ToolTip()
    ''' <summary>
    ''' Starts False and is cleared while the drawing is rebuilt, so tooltips are only looked up
    ''' once a full paint has finished and drawObjects is complete.
    ''' </summary>
    Private m_bEnableMouseMove As Boolean = False
    ''' <summary>
    ''' Created in frmMain_Load; its zoom factor converts mouse pixels back to drawing units, and
    ''' its Imgx/Imgy go into Graphics.Create.
    ''' </summary>
    Private zoom As clsZoomPictureBox


    Public Sub New()

        ' Detta anrop krävs av Windows Form Designer.
        InitializeComponent()
        pictGrafik.BackColor = Color.Beige

        ' Lägg till alla initieringar efter anropet av InitializeComponent().
        Me.Text = Application.ProductName
        ' The license check runs while the form is being constructed, before Load and the first
        ' paint.
        synolor.cyraDex.frm.CheckLicensStatus(Me, dlgLicens)

    End Sub
#Region "FORM"
    Private Sub pictGrafik_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pictGrafik.Paint
        e.Graphics.Clear(Color.LightGray)
        ' The zoom transform is applied before plotting, so drawObjects hold unzoomed coordinates
        ' and the mouse handlers must divide by zoom.zoom to match them.
        zoom.ScaleTransform(e.Graphics)

        ' Rebuilding here keeps the object list in step with the current size and zoom on every
        ' repaint.
        DrawGraphics()
        For Each pDrawObject As clsDrawObject In drawObjects
            pDrawObject.Plot(e.Graphics, True, False)
        Next pDrawObject
        m_bEnableMouseMove = True
    End Sub
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        synolor.cyraDex.frm.MeGetSize(Me)
        ' Setting Checked raises CheckedChanged when the value differs, which writes the same
        ' value back to the model and calls Modifierad.
        checkbox_Palavstand.Checked = cyraDex.Construction.VisaPalavstand.Value

        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With

        ' The zoom helper must exist before Paint or the mouse handlers run, since all of them
        ' read it.
        zoom = New clsZoomPictureBox(pictGrafik, PictureBoxHolderPanel, 1.0F, 0.07F)

        Call zoom.InitializeMouseHandlers()
        EnableMenus()
    End Sub
    ''' <summary>
    ''' Bound to Resize, so it runs on every size step, not only when resizing ends. The picture
    ''' keeps a fixed margin: an 800 by 600 form gives a 760 by 500 picture.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(sender As Object, e As EventArgs) Handles Me.Resize
        pictGrafik.Width = Me.Width - 40
        pictGrafik.Height = Me.Height - 100
        synolor.cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
        pictGrafik.Invalidate()
    End Sub
    Public Sub OpenRecentFile()
        Me.Modifierad()
        synolor.cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    ''' <summary>
    ''' The drawing is refreshed only when Modifierad(True) reports a change; the menus follow
    ''' Calculated after every step.
    ''' </summary>
    Private Sub Modifierad()
        If cyraDex.Construction.Modifierad(True) Then
            pictGrafik.Invalidate()
        End If
        EnableMenus()
    End Sub
    ''' <summary>
    ''' Marks the object list as not ready, switches the shared Graphics to screen mode and lets
    ''' Create fill drawObjects for the current picture size and zoom offsets.
    ''' </summary>
    Private Sub DrawGraphics()

        Dim PicWidth As Integer = pictGrafik.Width
        Dim PicHeight As Integer = pictGrafik.Height
        Dim Imgx As Integer = zoom.Imgx
        Dim Imgy As Integer = zoom.Imgy


        m_bEnableMouseMove = False
        ' Diagram must be reset here because PreViewReport leaves the shared Graphics in ePrinter
        ' mode.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePaintMain
        cyraDex.Construction.Graphics.Create(PicWidth, PicHeight, Imgx, Imgy, drawObjects, False)
    End Sub
    Private Sub EnableMenus()

        ' Every result view and export is enabled only after the construction has been calculated.
        mnuResultat_Rapport.Enabled = cyraDex.Construction.Calculated
        mnuResultat_KraftPerLastOchPale.Enabled = cyraDex.Construction.Calculated
        mnuResultat_KraftPerPaleOchLast.Enabled = cyraDex.Construction.Calculated
        mnuResultat_Kombinerade_Palkrafter.Enabled = cyraDex.Construction.Calculated
        mnuResultat_Kombinerade_Palkrafter_detalj.Enabled = cyraDex.Construction.Calculated
        buttonMaxMinLista.Enabled = cyraDex.Construction.Calculated
        buttonExcel.Enabled = cyraDex.Construction.Calculated
        buttonPrint.Enabled = cyraDex.Construction.Calculated

    End Sub

#End Region

#Region "Arkiv"
    Private Sub mnuArkiv_OpenFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_Open.Click
        OpenFile()
    End Sub
    ''' <summary>
    ''' The file is opened first so that Modifierad sees the new data and the caption shows the new
    ''' file name.
    ''' </summary>
    Private Sub OpenFile()
        cyraDex.RecentFiles.OpenInputfile()
        Me.Modifierad()
        synolor.cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    Private Sub mnuArkiv_Information_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mnuArkiv_Information.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgInformation)
    End Sub
    Private Sub mnuArkiv_Save_Click(sender As System.Object, e As System.EventArgs) Handles mnuArkiv_Save.Click
        cyraDex.RecentFiles.SaveInputfile()
        synolor.cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    Private Sub mnuArkiv_SaveAs_Click(sender As System.Object, e As EventArgs) Handles mnuArkiv_SaveAs.Click
        cyraDex.RecentFiles.SaveAsInputfile(Nothing)
        synolor.cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    Private Sub mnuArkiv_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_Exit.Click
        End
    End Sub
    ''' <summary>
    ''' Dispatches on the clicked item's Name; items not listed here, such as buttonGuiden, are
    ''' handled by their own Click handlers. The toolbar print button previews only page 1 of the
    ''' report, while the menu report passes True and gets pages 1 and 2.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Dim strName As String = (e.ClickedItem.Name)
        Select Case strName
            Case Is = buttonOpen.Name
                OpenFile()
            Case Is = buttonSave.Name
                cyraDex.RecentFiles.SaveInputfile()
                synolor.cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
            Case Is = buttonPrint.Name
                cyraDex.Construction.ReportType = enumReportType.eRapport
                PreViewReport()
        End Select
    End Sub
    Private Sub buttonGuiden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonGuiden.Click
        Guiden()
    End Sub
    Private Sub mnuIndata_Guiden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Guiden.Click
        Guiden()
    End Sub
    ''' <summary>
    ''' Runs the input dialogs as a wizard whose step number is driven by each dialog's Status.
    ''' ePrevious on step 1 gives 0 and eNext on step 5 gives 6, and both end the loop. eBreak exits
    ''' at once. Any other status leaves the step unchanged, so the same dialog is shown again. For
    ''' example, Next, Next, Previous shows steps 1, 2, 3 and then 2 again.
    ''' </summary>
    Private Sub Guiden()
        Dim steg As Integer = 1
        Dim status As enumDialogStatus
        synolor.cyraDex.frm.BeginGuide()
        Do While steg > 0 And steg < 6
            Select Case steg
                Case Is = 1
                    synolor.cyraDex.frm.ShowDlgModal(Me, dlgSystemdata)
                    status = dlgSystemdata.Status
                Case Is = 2
                    synolor.cyraDex.frm.ShowDlgModal(Me, dlgPalData)
                    status = dlgPalData.Status
                Case Is = 3
                    synolor.cyraDex.frm.ShowDlgModal(Me, dlgPalar)
                    status = dlgPalar.Status
                Case Is = 4
                    synolor.cyraDex.frm.ShowDlgModal(Me, dlgLasteffekt)
                    ' The load-effect change is reported to the model before Modifierad checks for
                    ' changes, in both the wizard and the menu path.
                    cyraDex.Construction.LasteffektModifierad()
                    status = dlgLasteffekt.Status
                Case Is = 5
                    synolor.cyraDex.frm.ShowDlgModal(Me, dlgCalc)
                    status = dlgCalc.Status
            End Select
            ' Refreshing after every step keeps the drawing and menus current while the wizard is
            ' still open.
            Me.Modifierad()
            Select Case status
                Case Is = enumDialogStatus.ePrevious
                    steg -= 1
                Case Is = enumDialogStatus.eNext
                    steg += 1
                Case Is = enumDialogStatus.eBreak
                    Exit Do
            End Select
        Loop
        ' EndGuide is reached on every exit path, because the loop only leaves through its
        ' condition or Exit Do.
        synolor.cyraDex.frm.EndGuide()
    End Sub
    Private Sub mnuHjalp_Om_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHjalp_Om.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub
    Private Sub mnuHjalp_Arende_Click(sender As System.Object, e As System.EventArgs) Handles mnuHjalp_Arende.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgArende)
    End Sub
#End Region
#Region "indata"
    ''' <summary>
    ''' Points the shared Graphics at the printer and picks the pages: bTotal gives pages 1 and 2,
    ''' otherwise only page 1. The caller sets ReportType first, and that choice is what gets
    ''' previewed.
    ''' </summary>
    Private Sub PreViewReport(Optional ByVal bTotal As Boolean = False)
        If bTotal = True Then
            With cyraDex.Construction.Graphics
                .Diagram = enumGraphics.ePrinter
                .PageNumbers = New List(Of Integer)({1, 2})
            End With
        Else
            With cyraDex.Construction.Graphics
                .Diagram = enumGraphics.ePrinter
                .PageNumbers = New List(Of Integer)({1})
            End With
        End If

        synolorPrintPreviewDialog.PreViewReport(Me, 10) 'Förstorar med en factor 10
    End Sub
    Private Sub mnuIndata_Systemdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Systemdata.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgSystemdata)
    End Sub
    Private Sub mnuIndata_Paltyper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Paltyper.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgPalData)
    End Sub
    Private Sub mnuIndata_Palar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Palar.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgPalar)
        Me.Modifierad()
    End Sub
    Private Sub mnuIndata_Laster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Laster.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgLasteffekt)
        cyraDex.Construction.LasteffektModifierad()
        Me.Modifierad()
    End Sub
    Private Sub mnuIndata_Lastkombinationer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Lastkombinationer.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgLastKombinationer)
    End Sub
#End Region
#Region "Resultat"
    Private Sub buttonMaxMinLista_Click(sender As Object, e As System.EventArgs) Handles buttonMaxMinLista.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgMaxMinPalkrafter)
    End Sub
    Private Sub mnuResultat_KraftPerLastOchPale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultat_KraftPerLastOchPale.Click
        cyraDex.Construction.ReportType = enumReportType.ePalkrafter_1
        PreViewReport()
    End Sub
    Private Sub mnuResultat_KraftPerPaleOchLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultat_KraftPerPaleOchLast.Click
        cyraDex.Construction.ReportType = enumReportType.ePalkrafter_2
        PreViewReport()
    End Sub
    Private Sub mnuResultat_Lastkombinering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultat_Lastkombinering.Click
        cyraDex.Construction.ReportType = enumReportType.eLastkombinationer
        PreViewReport()
    End Sub
    Private Sub mnuResultat_Rapport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultat_Rapport.Click
        cyraDex.Construction.ReportType = enumReportType.eRapport
        PreViewReport(True)
    End Sub
    Private Sub mnuResultat_Kombinerade_Palkrafter_Click(sender As System.Object, e As System.EventArgs) Handles mnuResultat_Kombinerade_Palkrafter.Click
        cyraDex.Construction.ReportType = enumReportType.ePalkrafter_Kombinerade
        PreViewReport()
    End Sub
    Private Sub mnuResultat_Kombinerade_Palkrafter_detalj_Click(sender As System.Object, e As System.EventArgs) Handles mnuResultat_Kombinerade_Palkrafter_detalj.Click
        cyraDex.Construction.ReportType = enumReportType.ePalkrafter_Kombinerade_Detalj
        PreViewReport()
    End Sub
    Private Sub buttonPalPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonPalPlan.Click
        synolor.cyraDex.frm.ShowDiagram(Me, frmPalPlan)


    End Sub
    Private Sub buttonMaxMinDiagram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonMaxMinDiagram.Click
        ' The model is recalculated before the diagram opens, so the diagram shows current values.
        cyraDex.Construction.Calc(True)
        synolor.cyraDex.frm.ShowDiagram(Me, frmDiagram)
    End Sub
    Private Sub mnuOverfor_PalkrafterTillSkv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOverfor_PalkrafterTillSkv.Click
        Dim sFil As String = Nothing
        sFil = cyraDex.GetFileNameForSave("Spara", "Alla filer (*.skv)|*.skv")
        ' VB string comparison treats Nothing and an empty string as equal, so a cancelled or
        ' empty file choice skips the export.
        If sFil <> Nothing Then
            cyraDex.Construction.WritePalkrafter2Skv(sFil)
        End If
    End Sub
    Private Sub mnuOverfor_PalplanTillAutocad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles mnuOverfor_PalplanTillAutocad.Click
        Dim sFil As String = ""
        sFil = cyraDex.stdfrmFileNameGet("Pålplan till Autocad", "Alla filer(*.dxf)|*.dxf")
        If sFil <> Nothing Then
            ' The path must be set before Draw and writefile, which produce and save the sketch in
            ' that order.
            cyraDex.Construction.PalPlanSkiss.FilePath = sFil
            cyraDex.Construction.PalPlanSkiss.Draw()
            cyraDex.Construction.PalPlanSkiss.writefile()
        End If
    End Sub
    Private Sub mnuHjalp_Anvandarmanual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHjalp_Anvandarmanual.Click
        cyraDex.Info.ManualWebService(Nothing)
    End Sub
    Private Sub mnuHjalp_Licens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHjalp_Licens.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgLicens)
        synolor.cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub pictGrafik_MouseMove(ByVal sender As System.Windows.Forms.PictureBox, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictGrafik.MouseMove
        ' Static variables keep the last position between calls, so a repeated MouseMove at the
        ' same pixel does no lookup.
        Static lngOldX As Integer
        Static lngOldY As Integer


        If (m_bEnableMouseMove = True) Then

            ' Kontroll att mus ej fortfarande står stilla på en plats
            If lngOldX = e.X And lngOldY = e.Y Then
                Exit Sub
            End If
            lngOldX = e.X
            lngOldY = e.Y
            ' Pixel coordinates are divided by the zoom factor to reach drawing units; at zoom 2.0
            ' a pointer at (300, 120) is looked up at (150, 60).
            ToolTipText.SetToolTip(pictGrafik, cyraDex.Construction.MouseMove(e.X / zoom.zoom, e.Y / zoom.zoom, drawObjects))
        End If
    End Sub

    Private Sub Picture1_MouseDown(sender As PictureBox, e As MouseEventArgs) Handles pictGrafik.MouseDown

        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' Integer division by &H100000 maps MouseButtons.Right to 2; with the right button
            ' already required, this always gives 2.
            Dim clickButtonValue As Short = e.Button \ &H100000
            Dim clickModifier As Short = System.Windows.Forms.Control.ModifierKeys \ &H10000
            Dim i As Integer
            Dim iPalId As Integer
            Dim x As Integer = e.X
            ' Assigning the quotient to an Integer rounds to the nearest even integer on a tie, so
            ' e.X 301 at zoom 2.0 gives 150.5 and then 150.
            x = x / zoom.zoom
            Dim y As Integer = e.Y
            y = y / zoom.zoom

            ' Walking backwards tests the last plotted object first, so an object drawn on top
            ' wins over the ones beneath it.
            For i = drawObjects.Count - 1 To 0 Step -1
                Dim xx = x - drawObjects(i).lxstart
                Dim zz = y - drawObjects(i).lzstart
                ' Klickad gets the click relative to the object's start point rather than absolute
                ' drawing coordinates.
                If drawObjects(i).Klickad(xx, zz) Then
                    If drawObjects(i).bGeometri Then
                        iPalId = drawObjects(i).Id
                        dlgPale.pal = clsPalFile.List(iPalId)
                        ' The dialog is placed at the raw pixel position, while hit-testing used
                        ' the zoom-scaled one.
                        cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgPale, e.X, e.Y)
                        ' The pile group is flagged as changed before Modifierad, so the model can
                        ' report the change and the view repaints.
                        cyraDex.Construction.IndataModifierad() = enumPalGruppData.ePalar
                        Me.Modifierad()
                    End If
                    ' The search stops at the first hit, even when that object is not a geometry
                    ' object and opens no dialog.
                    Exit For
                End If
            Next i
        End If
    End Sub


    Private Sub checkbox_Palavstand_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles checkbox_Palavstand.CheckedChanged
        ' The model owns the setting; the checkbox only mirrors it and triggers a refresh.
        cyraDex.Construction.VisaPalavstand.Value = checkbox_Palavstand.Checked
        Me.Modifierad()
    End Sub

    Private Sub mnuBeräkna_KombineradePålkrafter_Click(sender As System.Object, e As System.EventArgs) Handles mnuBeräkna_KombineradePålkrafter.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgCalc)
        Me.Modifierad()
    End Sub

    Private Sub buttonExcel_Click(sender As Object, e As EventArgs) Handles buttonExcel.Click
        ' Uses the eKrafter2ClipBoard mode and, like the other result actions, is only enabled
        ' once Calculated is set.
        cyraDex.Construction.AllaPalkrafter(enumPalkrafter.eKrafter2ClipBoard)
    End Sub
#End Region
End Class
