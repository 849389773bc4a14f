''' <summary>
''' Main window of the pile program: it draws the construction in pictGrafik through a zoom helper,
''' opens the input dialogs one by one or as a five-step guide, previews reports and writes pile
''' forces or the pile plan to files. Each paint asks cyraDex.Construction.Graphics to rebuild
''' drawObjects at the picture size and the zoom's image offsets, then plots every object; mouse
''' moves ask the construction for a tooltip over those same objects. After each input dialog,
''' Modifierad asks the construction whether anything changed and, if so, updates the result menus
''' and repaints. zoom is created in Load and used by Paint and MouseMove.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Rebuilt by Graphics.Create on every paint and shared with MouseMove, which looks up the
    ''' object under the mouse in it.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)
    Dim ToolTipText As New ToolTip()
    ''' <summary>
    ''' False from the start of each rebuild until the end of Paint, and before the first paint, so
    ''' MouseMove never looks up a tooltip in a half-built list.
    ''' </summary>
    Private m_bEnableMouseMove As Boolean = False
    Private zoom As clsZoomPictureBox

    Public Sub New()

        ' Detta anrop krävs av Windows Form Designer.
        InitializeComponent()
        pictGrafik.BackColor = Color.Beige

        ' Lägg till alla initieringar efter anropet av InitializeComponent().
        Me.Text = Application.ProductName

    End Sub
#Region "FORM"
    Private Sub pictGrafik_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pictGrafik.Paint
        e.Graphics.Clear(Color.LightGray)
        ' Applied before anything is plotted, so every object below is drawn under the zoom's
        ' transform.
        zoom.ScaleTransform(e.Graphics)
        ' Rebuilds drawObjects on every paint, so a repaint always reflects the current
        ' construction and zoom.
        DrawGraphics()
        For Each pDrawObject As clsDrawObject In drawObjects
            pDrawObject.Plot(e.Graphics, True, False)
        Next pDrawObject
        ' Re-enabled only once every object is plotted, closing the window opened by DrawGraphics.
        m_bEnableMouseMove = True
    End Sub
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        synolor.cyraDex.frm.MeGetSize(Me)
        ' Setting Checked may raise CheckedChanged, which writes the same value back and calls
        ' Modifierad.
        checkbox_Palavstand.Checked = cyraDex.Construction.VisaPalavstand.Value

        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With

        ' Must exist before the first paint, since Paint calls zoom.ScaleTransform and MouseMove
        ' divides by zoom.zoom.
        zoom = New clsZoomPictureBox(pictGrafik, PictureBoxHolderPanel, 1.0F, 0.07F)
        Call zoom.InitializeMouseHandlers()
    End Sub
    ''' <summary>
    ''' Handles Resize, so it runs on every size change, not only at the end of a drag; the picture
    ''' keeps a 40 by 100 pixel margin, e.g. a 1000 by 700 form gives a 960 by 600 picture.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(sender As Object, e As EventArgs) Handles Me.Resize
        pictGrafik.Width = Me.Width - 40
        pictGrafik.Height = Me.Height - 100
        synolor.cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
        ' Invalidate raises Paint, which rebuilds the drawing at the new size.
        pictGrafik.Invalidate()
    End Sub
    Public Sub OpenRecentFile()
        ' Same steps as after OpenFile's read: check for changes, then refresh caption and status
        ' bar.
        Me.Modifierad()
        synolor.cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    Private Sub Modifierad()
        ' Modifierad(True) reports whether the construction changed; only then are the menus
        ' updated and the picture repainted, so a dialog closed without changes costs no redraw.
        If cyraDex.Construction.Modifierad(True) Then
            EnableMenus()
            pictGrafik.Invalidate()
        End If
    End Sub
    Private Sub DrawGraphics()
        ' Blocks tooltips while drawObjects is rebuilt; Paint re-enables them after plotting.
        m_bEnableMouseMove = False
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePaintMain
        ' Width and height are the picture's pixel size and Imgx and Imgy come from the zoom, so
        ' the drawing matches what pictGrafik shows.
        cyraDex.Construction.Graphics.Create(pictGrafik.Width, pictGrafik.Height, zoom.Imgx, zoom.Imgy, drawObjects, False)
    End Sub
    ''' <summary>
    ''' clsEc701 sets MaxMinCalculated when Calc has given the pile forces (Calculated is clsEc702's
    ''' combined forces).
    ''' </summary>
    Private Sub EnableMenus()
        ' All three use the same flag, so results, printing and the max/min list are enabled or
        ' disabled together.
        mnuResultat.Enabled = cyraDex.Construction.MaxMinCalculated
        buttonPrint.Enabled = cyraDex.Construction.MaxMinCalculated
        buttonMaxMinLista.Enabled = cyraDex.Construction.MaxMinCalculated
    End Sub
#End Region

#Region "Arkiv"
    Private Sub mnuArkiv_OpenFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_Open.Click
        OpenFile()
    End Sub
    Private Sub OpenFile()
        cyraDex.RecentFiles.OpenInputfile()
        Me.Modifierad()
        synolor.cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    Private Sub mnuArkiv_Information_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_Information.Click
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
    ''' <summary>
    ''' End stops the process at once, without raising FormClosing on any form and without asking to
    ''' save.
    ''' </summary>
    Private Sub mnuArkiv_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_Exit.Click
        End
    End Sub
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' Items are matched by Name; a button not listed does nothing here, and buttonGuiden is
        ' served by its own Click handler.
        Select Case e.ClickedItem.Name
            Case buttonOpen.Name
                OpenFile()
            Case buttonSave.Name
                cyraDex.RecentFiles.SaveInputfile()
                synolor.cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
            Case buttonPrint.Name
                cyraDex.Construction.ReportType = enumReportType.eRapport
                ' Print shows the total report, pages 1 and 2, as the Rapport menu does.
                PreViewReport(True)
        End Select
    End Sub
    Private Sub buttonGuiden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonGuiden.Click, mnuIndata_Guiden.Click
        Guiden()
    End Sub
    Private Sub Guiden()
        ' Steps 1 to 5 are the five dialogs; the loop ends when Back leaves step 1 (steg 0), OK
        ' leaves step 5 (steg 6) or a dialog reports eBreak.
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
                    synolor.cyraDex.frm.ShowDlgModal(Me, dlgLaster)
                    status = dlgLaster.Status
                Case Is = 5
                    synolor.cyraDex.frm.ShowDlgModal(Me, dlgLastKombinationer)
                    status = dlgLastKombinationer.Status
            End Select
            ' Runs after every step whatever the status, so a step's changes are taken in even
            ' when the guide is broken off.
            Me.Modifierad()
            ' Any other status leaves steg unchanged, so the same dialog is shown again.
            Select Case status
                Case Is = enumDialogStatus.ePrevious
                    steg -= 1
                Case Is = enumDialogStatus.eNext
                    steg += 1
                Case Is = enumDialogStatus.eBreak
                    Exit Do
            End Select
        Loop
        synolor.cyraDex.frm.EndGuide()
    End Sub
    Private Sub mnuHjalp_Om_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHjalp_Om.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub
    Private Sub mnuHjalp_Arende_Click(sender As System.Object, e As System.EventArgs) Handles mnuHjalp_Arende.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgArende)
    End Sub
    Private Sub mnuHjalp_Anvandarmanual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHjalp_Anvandarmanual.Click
        cyraDex.Info.ManualWebService(Nothing)
    End Sub
#End Region
#Region "indata"
    ''' <summary>
    ''' A total report previews pages 1 and 2, and any other report previews page 1 only.
    ''' </summary>
    Private Sub PreViewReport(Optional ByVal bTotal As Boolean = False)
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinter
            .PageNumbers = If(bTotal, New List(Of Integer)({1, 2}), New List(Of Integer)({1}))
        End With
        synolorPrintPreviewDialog.PreViewReport(Me, 10) 'Förstorar med en factor 10
    End Sub
    Private Sub mnuIndata_Systemdata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Systemdata.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgSystemdata)
        Me.Modifierad()
    End Sub
    Private Sub mnuIndata_Paltyper_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Paltyper.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgPalData)
        Me.Modifierad()
    End Sub
    Private Sub mnuIndata_Palar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Palar.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgPalar)
        Me.Modifierad()
    End Sub
    Private Sub mnuIndata_Laster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Laster.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgLaster)
        Me.Modifierad()
    End Sub
    Private Sub mnuIndata_Lastkombinationer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Lastkombinationer.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgLastKombinationer)
        Me.Modifierad()
    End Sub
#End Region
#Region "Resultat"
    Private Sub mnuResultat_Rapport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultat_Rapport.Click
        cyraDex.Construction.ReportType = enumReportType.eRapport
        PreViewReport(True)
    End Sub
    Private Sub mnuResultat_Deformationer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultat_Deformationer.Click
        cyraDex.Construction.ReportType = enumReportType.eDeformationer
        PreViewReport()
    End Sub
    Private Sub mnuResultat_Palcentrum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultat_Palcentrum.Click
        cyraDex.Construction.ReportType = enumReportType.ePalcentrum
        PreViewReport()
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
    Private Sub buttonMaxMinLista_Click(sender As Object, e As System.EventArgs) Handles buttonMaxMinLista.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgMaxMinPalkrafter)
    End Sub
    Private Sub buttonPalPlan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonPalPlan.Click
        synolor.cyraDex.frm.ShowDiagram(Me, frmPalPlan)
    End Sub
    Private Sub buttonMaxMinDiagram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonMaxMinDiagram.Click
        ' Calc(True) runs before the diagram opens, so it is drawn from freshly calculated values.
        cyraDex.Construction.Calc(True)
        synolor.cyraDex.frm.ShowDiagram(Me, frmDiagram)
    End Sub
    Private Sub buttonPalcentrum_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonPalcentrum.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, frmPalcentrum)
    End Sub
#End Region
#Region "Överför"
    Private Sub mnuOverfor_PalkrafterTillSkv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOverfor_PalkrafterTillSkv.Click
        Dim sFil As String = cyraDex.GetFileNameForSave("Spara", "Alla filer (*.skv)|*.skv")
        ' String comparison treats Nothing as empty, so an empty name also counts as cancelled and
        ' nothing is written.
        If sFil <> Nothing Then
            cyraDex.Construction.WritePalkrafter2Skv(sFil)
        End If
    End Sub
    Private Sub mnuOverfor_PalplanTillAutocad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOverfor_PalplanTillAutocad.Click
        Dim sFil As String = cyraDex.stdfrmFileNameGet("Pålplan till Autocad", "Alla filer(*.dxf)|*.dxf")
        If sFil <> Nothing Then
            ' The path is set first, then the sketch is drawn and written, in that order.
            cyraDex.Construction.PalPlanSkiss.FilePath = sFil
            cyraDex.Construction.PalPlanSkiss.Draw()
            cyraDex.Construction.PalPlanSkiss.writefile()
        End If
    End Sub
    Private Sub mnuOverfor_Export_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOverfor_Export.Click
        synolor.cyraDex.frm.ShowDlgModal(Me, dlgExport)
    End Sub
#End Region

    Private Sub pictGrafik_MouseMove(ByVal sender As System.Windows.Forms.PictureBox, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictGrafik.MouseMove
        ' Static keeps the last position between calls; both start at 0, so a first move to (0, 0)
        ' gets no tooltip.
        Static lngOldX As Integer
        Static lngOldY As Integer
        If (m_bEnableMouseMove = True) Then
            ' Kontroll att mus ej fortfarande står stilla på en plats
            If lngOldX = e.X And lngOldY = e.Y Then
                Exit Sub
            End If
            lngOldX = e.X
            lngOldY = e.Y
            ' Dividing the pixel position by the zoom factor gives the position drawObjects use,
            ' e.g. x 300 at zoom 1.5 gives 200.
            ToolTipText.SetToolTip(pictGrafik, cyraDex.Construction.MouseMove(e.X / zoom.zoom, e.Y / zoom.zoom, drawObjects))
        End If
    End Sub
    Private Sub checkbox_Palavstand_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles checkbox_Palavstand.CheckedChanged
        ' Stored in the construction, then Modifierad repaints if the construction reports a
        ' change.
        cyraDex.Construction.VisaPalavstand.Value = checkbox_Palavstand.Checked
        Me.Modifierad()
    End Sub
End Class
