''' <summary>
''' The main window of Balk trä: the continuous timber beam drawn in the picture (right click on
''' the beam edits the spans, on a support the support), the input dialogs (alone or in the
''' guide), the timber design, the diagrams and the reports.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Graphics.Create fills this list in DrawGraphics. Paint plots it, MouseDown hit-tests it and
    ''' MouseMove uses it for tooltips.
    ''' </summary>
    Dim drawObjects As New List(Of clsDrawObject)
    Dim ToolTipText As New ToolTip

    Public Sub New()
        InitializeComponent()
        pictGrafik.BackColor = Color.LightGray
        Me.Text = Application.ProductName
        ' The column load menu is shown only when visaPelare is set.
        mnuIndata_Pelarlaster.Visible = visaPelare
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The window size is restored and the recent-files list is attached to the menu.
        ' Modifierad(True) then forces a first calculation and drawing.
        cyraDex.frm.MeGetSize(Me)
        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
        Modifierad(True)
    End Sub

    Private Sub pictGrafik_Paint(sender As Object, e As PaintEventArgs) Handles pictGrafik.Paint
        ' Paint only plots the existing objects. Rebuilding them is the job of DrawGraphics, so it
        ' happens on resize and after changes, not on every repaint.
        e.Graphics.Clear(Color.LightGray)
        For Each drawObject As clsDrawObject In drawObjects
            drawObject.Plot(e.Graphics)
        Next
    End Sub

    Private Sub pictGrafik_Resize(sender As Object, e As EventArgs) Handles pictGrafik.Resize
        ' The objects are created for the current picture size, so a resize has to rebuild them.
        DrawGraphics()
    End Sub

    ''' <summary>Recalculates when the input has changed (or bCalc) and redraws the beam.</summary>
    Private Sub Modifierad(Optional bCalc As Boolean = False)
        ' bCalc is passed on to CheckModifierad, and DrawGraphics always follows, so the picture
        ' matches the input.
        cyraDex.Construction.CheckModifierad(bCalc)
        DrawGraphics()
    End Sub

    Private Sub DrawGraphics()
        ' The diagram is set to eBeam before Create, because PreViewReport switches it to
        ' ePrinter.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.eBeam
        cyraDex.Construction.Graphics.Create(pictGrafik.Width, pictGrafik.Height, drawObjects)
        ' Invalidate raises Paint, which plots the rebuilt list.
        pictGrafik.Invalidate()
    End Sub

    Public Sub OpenRecentFile()
        ' Opening a recent file forces a recalculation before the caption is updated.
        Modifierad(True)
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
    End Sub

    Private Sub OpenFile()
        cyraDex.RecentFiles.OpenInputfile()
        Modifierad(True)
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
    End Sub

    Private Sub SaveFile()
        ' Saving does not recalculate; it only refreshes the caption and the status bar.
        cyraDex.RecentFiles.SaveInputfile()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
    End Sub

    Private Sub mnuArkiv_Open_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Open.Click
        OpenFile()
    End Sub
    Private Sub mnuArkiv_Save_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Save.Click
        SaveFile()
    End Sub
    Private Sub mnuArkiv_SaveAs_Click(sender As Object, e As EventArgs) Handles mnuArkiv_SaveAs.Click
        cyraDex.RecentFiles.SaveAsInputfile()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
    End Sub
    Private Sub mnuArkiv_Information_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Information.Click
        cyraDex.frm.ShowDlgModal(Me, dlgInformation)
    End Sub
    ''' <summary>
    ''' End stops the application at once, without raising the form's closing events.
    ''' </summary>
    Private Sub mnuArkiv_Exit_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Exit.Click
        End
    End Sub

    Private Sub mnuIndata_Guiden_Click(sender As Object, e As EventArgs) Handles mnuIndata_Guiden.Click
        Guiden()
    End Sub
    Private Sub mnuIndata_Grunddata_Click(sender As Object, e As EventArgs) Handles mnuIndata_Grunddata.Click
        cyraDex.frm.ShowDlgModal(Me, dlgGrunddata)
        Modifierad()
    End Sub
    Private Sub mnuIndata_Material_Click(sender As Object, e As EventArgs) Handles mnuIndata_Material.Click
        ' The current section is handed to dlgTra before the dialog is shown. Modifierad
        ' afterwards recalculates if the input changed and redraws the beam.
        dlgTra.tra = cyraDex.Construction.Section
        cyraDex.frm.ShowDlgModal(Me, dlgTra)
        Modifierad()
    End Sub
    Private Sub mnuIndataLaster_Click(sender As Object, e As EventArgs) Handles mnuIndataLaster.Click
        ShowLaster()
        Modifierad()
    End Sub
    Private Sub mnuIndata_Pelarlaster_Click(sender As Object, e As EventArgs) Handles mnuIndata_Pelarlaster.Click
        cyraDex.frm.ShowDlgModal(Me, dlgColumnLoad)
        Modifierad()
    End Sub

    ''' <summary>The load dialog of the beam type; its Status.</summary>
    Private Function ShowLaster() As enumDialogStatus
        ' FloorBeam opens dlgBjalklag, and every other load type opens dlgTakLaster. The Status is
        ' returned so that the guide can take its next step.
        If cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.FloorBeam Then
            cyraDex.frm.ShowDlgModal(Me, dlgBjalklag)
            Return dlgBjalklag.Status
        Else
            cyraDex.frm.ShowDlgModal(Me, dlgTakLaster)
            Return dlgTakLaster.Status
        End If
    End Function

    ''' <summary>
    ''' Steps 1 to 4 are grunddata, material, loads and design. Föregående from step 1, Nästa from
    ''' step 4 or closing a dialog ends the guide.
    ''' </summary>
    Private Sub Guiden()
        ' nIndata is the current step, and the loop runs only while it is between 1 and 4. Back at
        ' step 1 gives 0 and Next at step 4 gives 5, and both end the loop, while eBreak leaves it
        ' at once.
        Dim nIndata As Integer = 1
        Dim enumDlgstatus As enumDialogStatus

        cyraDex.frm.BeginGuide()
        While nIndata > 0 And nIndata < 5
            Select Case nIndata
                Case 1
                    cyraDex.frm.ShowDlgModal(Me, dlgGrunddata)
                    enumDlgstatus = dlgGrunddata.Status
                Case 2
                    dlgTra.tra = cyraDex.Construction.Section
                    cyraDex.frm.ShowDlgModal(Me, dlgTra)
                    enumDlgstatus = dlgTra.Status
                Case 3
                    enumDlgstatus = ShowLaster()
                Case 4
                    dlgEc5Dim.Tra = cyraDex.Construction.Section
                    cyraDex.frm.ShowDlgModal(Me, dlgEc5Dim)
                    enumDlgstatus = dlgEc5Dim.Status
            End Select
            ' Modifierad runs after every step, whatever the status, so the picture follows each
            ' dialog. Any other status leaves nIndata unchanged, so the same dialog is shown
            ' again.
            Modifierad()
            Select Case enumDlgstatus
                Case enumDialogStatus.ePrevious
                    nIndata -= 1
                Case enumDialogStatus.eNext
                    nIndata += 1
                Case enumDialogStatus.eBreak
                    Exit While
            End Select
        End While
        ' Every way out of the loop reaches EndGuide, which pairs with BeginGuide.
        cyraDex.frm.EndGuide()
    End Sub

    Private Sub mnuDimensionera_Dimensionera_Click(sender As Object, e As EventArgs) Handles mnuDimensionera_Dimensionera.Click
        dlgEc5Dim.Tra = cyraDex.Construction.Section
        cyraDex.frm.ShowDlgModal(Me, dlgEc5Dim)
        Modifierad()
    End Sub

    Private Sub mnuResultat_Diagram_Click(sender As Object, e As EventArgs) Handles mnuResultat_Diagram.Click
        cyraDex.frm.ShowDiagram(Me, frmDiagram)
        ' The deflection of the report follows the combination chosen in the diagram.
        Modifierad(True)
    End Sub
    Private Sub mnuResultat_Rapport_Click(sender As Object, e As EventArgs) Handles mnuResultat_Rapport.Click
        PreViewReport(enumReportType.eRapport)
    End Sub
    Private Sub mnuResultat_Rapportstatik_Click(sender As Object, e As EventArgs) Handles mnuResultat_Rapportstatik.Click
        PreViewReport(enumReportType.eStatikRapport)
    End Sub
    Private Sub mnuResultat_RapportTra_Click(sender As Object, e As EventArgs) Handles mnuResultat_RapportTra.Click
        PreViewReport(enumReportType.eTraRapport)
    End Sub

    ''' <summary>Pages 1 to 3 (beam, moment and shear, deflection) and the report eTyp.</summary>
    Private Sub PreViewReport(eTyp As enumReportType)
        ' The report type is set and Graphics is switched to printing pages 1 to 3. After the
        ' preview, DrawGraphics sets the diagram back to eBeam and rebuilds the objects on screen.
        cyraDex.Construction.Calculate.ReportType = eTyp
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinter
            .PageNumbers = New List(Of Integer) From {1, 2, 3}
        End With
        synolorPrintPreviewDialog.PreViewReport(Me, 10)
        DrawGraphics()
    End Sub

    Private Sub mnuResultat_KopieraTillKlippbordet_Click(sender As Object, e As EventArgs) Handles mnuResultat_KopieraTillKlippbordet.Click
        ' The beam picture is rebuilt after the copy, in the same way as after the preview.
        cyraDex.frm.CopyToClipboard(pictGrafik, enumGraphics.eBeam)
        DrawGraphics()
    End Sub

    Private Sub mnuHjalp_Om_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Om.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub
    Private Sub mnuHjalp_Arende_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Arende.Click
        cyraDex.frm.ShowDlgModal(Me, dlgArende)
    End Sub
    Private Sub mnuHjalp_Anvandarmanual_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Anvandarmanual.Click
        cyraDex.Info.ManualWebService()
    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' The toolbar is dispatched by item name, and items with other names are ignored.
        Select Case e.ClickedItem.Name
            Case "buttonOpen"
                OpenFile()
            Case "buttonSave"
                SaveFile()
            Case "buttonPrint"
                PreViewReport(enumReportType.eRapport)
            Case "buttonGuiden"
                Guiden()
        End Select
    End Sub

    ''' <summary>Right click: on the beam the span lengths, on a support the support.</summary>
    Private Sub pictGrafik_MouseDown(sender As Object, e As MouseEventArgs) Handles pictGrafik.MouseDown
        If e.Button <> MouseButtons.Right Then Exit Sub
        ' The loop goes from the last drawn object to the first, so the topmost object gets the
        ' click, and Exit For handles only that one. The click point is made relative to the
        ' object's start, lxstart and lzstart.
        For nIndex As Integer = drawObjects.Count - 1 To 0 Step -1
            Dim obj As clsDrawObject = drawObjects(nIndex)
            If (obj.bBalk Or obj.bUpplag) AndAlso obj.Klickad(e.X - obj.lxstart, e.Y - obj.lzstart) Then
                If obj.bUpplag Then
                    ' The support dialog gets its node by obj.Id. The node's Modifierad flag is
                    ' copied to NodeList so that the following Modifierad() call sees the change.
                    dlgBrytpunkt.node = clsNodeFile.List(obj.Id)
                    cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgBrytpunkt, e.X, e.Y)
                    cyraDex.Construction.NodeList.Modifierad = dlgBrytpunkt.node.Modifierad
                Else
                    cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgFaltLengder, e.X, e.Y)
                End If
                Modifierad()
                Exit For
            End If
        Next
    End Sub

    Private Sub pictGrafik_MouseMove(sender As Object, e As MouseEventArgs) Handles pictGrafik.MouseMove
        ' The static values keep the last mouse position between calls and start at -1, so the
        ' first move is always handled. A repeated event at the same point is skipped, and the
        ' cursor becomes a hand when bKlickad is set.
        Static nX As Integer = -1
        Static nY As Integer = -1
        Dim bKlickad As Boolean
        If nX = e.X And nY = e.Y Then Exit Sub
        nX = e.X
        nY = e.Y
        ToolTipText.SetToolTip(pictGrafik, cyraDex.Construction.MouseMove(e.X, e.Y, drawObjects, bKlickad))
        Me.Cursor = If(bKlickad, Cursors.Hand, Cursors.Default)
    End Sub
End Class
