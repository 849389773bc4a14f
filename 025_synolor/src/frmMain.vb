''' <summary>
''' The main window of Pelare trä: the hall drawn with its columns (a click chooses the column to
''' check), the input dialogs (alone or in the guide), the EC5 check and the reports.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Graphics.Create fills this list and the Paint handler plots it in list order. MouseDown
    ''' searches the same list, so a click hits what is currently on screen.
    ''' </summary>
    Dim drawObjects As New List(Of clsDrawObject)
    ''' <summary>
    ''' One ToolTip is reused; MouseMove replaces its text instead of creating a new one per event.
    ''' </summary>
    Dim ToolTipText As New ToolTip

    Public Sub New()
        InitializeComponent()
        ' This matches the colour that the Paint handler clears to, so the control looks the same
        ' before the first Paint.
        pictGrafik.BackColor = Color.LightGray
        Me.Text = Application.ProductName
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cyraDex.frm.MeGetSize(Me)
        ' The form and the menu are handed over before CreateOpenRecentList runs, because that
        ' list is built into this menu.
        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
        ' Runs the check and builds the drawing once at load, so the first Paint has objects to
        ' plot.
        Modifierad()
    End Sub

    Private Sub pictGrafik_Paint(sender As Object, e As PaintEventArgs) Handles pictGrafik.Paint
        e.Graphics.Clear(Color.LightGray)
        For Each drawObject As clsDrawObject In drawObjects
            drawObject.Plot(e.Graphics)
        Next
    End Sub

    Private Sub pictGrafik_Resize(sender As Object, e As EventArgs) Handles pictGrafik.Resize
        ' The drawing's scale comes from the window size, for example Min(width·0.8/bx, …) in
        ' PaintMain. A resize therefore has to rebuild every object, not just repaint.
        DrawGraphics()
    End Sub

    ''' <summary>The input into the objects, a new check (CheckModifierad) and the hall redrawn.</summary>
    Private Sub Modifierad()
        ' The check runs before the drawing is rebuilt, so the drawing shows the state after the
        ' new input.
        cyraDex.Construction.CheckModifierad()
        DrawGraphics()
    End Sub

    Private Sub DrawGraphics()
        ' Reset to the screen diagram each time, because PreViewReport switches Graphics to
        ' ePrinter.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePaintMain
        cyraDex.Construction.Graphics.Create(pictGrafik.Width, pictGrafik.Height, drawObjects)
        ' Invalidate only queues a Paint; the objects built above are plotted there.
        pictGrafik.Invalidate()
    End Sub

    ''' <summary>
    ''' Column id (index in Pelare.Lista) becomes the one checked: its loads (a column of a floor
    ''' when the hall has floor loads, else of the roof), its length and buckling lengths.
    ''' </summary>
    Friend Sub ValjPelare(ByVal id As Integer)
        ' Set first, so the redraw in Modifierad paints this column red. id must be a valid index
        ' into Pelare.Lista, and it comes from the Id that PaintMain gave the clicked object.
        cyraDex.Construction.PelarId = id
        With cyraDex.Construction.Pelare
            ' The floor-load choice decides which area the column takes, floor or roof.
            If .Load.Bjalklagslaster.Value Then
                .Inner_bjl(.Lista(id))
            Else
                .Inner_Tak(.Lista(id))
            End If
            ' The buckling lengths are set after the loads and before the new check in Modifierad.
            .SetLcr()
        End With
        Modifierad()
    End Sub

    Public Sub OpenRecentFile()
        Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
    End Sub

    Private Sub OpenFile()
        cyraDex.RecentFiles.OpenInputfile()
        ' After a file is read, the objects hold new input, so the check and the drawing are
        ' redone. SaveFile leaves the input unchanged and skips this step.
        Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
    End Sub

    Private Sub SaveFile()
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
    Private Sub mnuArkiv_Exit_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Exit.Click
        End
    End Sub

    Private Sub mnuIndata_Guiden_Click(sender As Object, e As EventArgs) Handles mnuIndata_Guiden.Click
        Guiden()
    End Sub
    Private Sub mnuIndata_Material_Click(sender As Object, e As EventArgs) Handles mnuIndata_Material.Click
        ' The dialog is given the section object before it is shown, so it edits that object.
        dlgTra.tra = cyraDex.Construction.Section
        cyraDex.frm.ShowDlgModal(Me, dlgTra)
        Modifierad()
    End Sub
    Private Sub mnuIndata_Snittkrafter_Click(sender As Object, e As EventArgs) Handles mnuIndata_Snittkrafter.Click
        cyraDex.frm.ShowDlgModal(Me, dlgSnittkrafter)
        Modifierad()
    End Sub

    ''' <summary>
    ''' Steps 1 to 3 are material, section forces and design. Föregående from step 1, Nästa from
    ''' step 3 or closing a dialog ends the guide.
    ''' </summary>
    Private Sub Guiden()
        ' nIndata is the current step. The loop stops when it leaves 1 to 3: Previous at step 1
        ' makes it 0, and Next at step 3 makes it 4.
        Dim nIndata As Integer = 1
        ' Assigned in every branch, because nIndata is always 1, 2 or 3 inside the loop.
        Dim enumDlgstatus As enumDialogStatus

        cyraDex.frm.BeginGuide()
        While nIndata > 0 And nIndata < 4
            Select Case nIndata
                Case 1
                    dlgTra.tra = cyraDex.Construction.Section
                    cyraDex.frm.ShowDlgModal(Me, dlgTra)
                    enumDlgstatus = dlgTra.Status
                Case 2
                    cyraDex.frm.ShowDlgModal(Me, dlgSnittkrafter)
                    enumDlgstatus = dlgSnittkrafter.Status
                Case 3
                    dlgEc5Dim.Tra = cyraDex.Construction.Section
                    cyraDex.frm.ShowDlgModal(Me, dlgEc5Dim)
                    enumDlgstatus = dlgEc5Dim.Status
            End Select
            ' The check and the drawing are redone after each step, whichever button closed the
            ' dialog.
            Modifierad()
            ' A status other than these three leaves nIndata unchanged, so the same dialog is
            ' shown again.
            Select Case enumDlgstatus
                Case enumDialogStatus.ePrevious
                    nIndata -= 1
                Case enumDialogStatus.eNext
                    nIndata += 1
                Case enumDialogStatus.eBreak
                    Exit While
            End Select
        End While
        ' Also reached after Exit While, so EndGuide always pairs with BeginGuide.
        cyraDex.frm.EndGuide()
    End Sub

    Private Sub mnuDimensionera_Dimensionera_Click(sender As Object, e As EventArgs) Handles mnuDimensionera_Dimensionera.Click
        dlgEc5Dim.Tra = cyraDex.Construction.Section
        cyraDex.frm.ShowDlgModal(Me, dlgEc5Dim)
        Modifierad()
    End Sub

    Private Sub mnuResultat_Rapport_Click(sender As Object, e As EventArgs) Handles mnuResultat_Rapport.Click
        PreViewReport(clsEc502.enumRapportTyp.eRapport_Standard)
    End Sub
    Private Sub mnuResultat_RapportVind_Click(sender As Object, e As EventArgs) Handles mnuResultat_RapportVind.Click
        PreViewReport(clsEc502.enumRapportTyp.eRapport_Vindlaster)
    End Sub

    ''' <summary>Page 1 the hall, then the report eTyp.</summary>
    Private Sub PreViewReport(eTyp As clsEc502.enumRapportTyp)
        ' The report type and the printer diagram with page 1 are set before the preview runs,
        ' because the preview uses them.
        cyraDex.Construction.Typ = eTyp
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinter
            .PageNumbers = New List(Of Integer) From {1}
        End With
        synolorPrintPreviewDialog.PreViewReport(Me, 10)
        ' Rebuilds the screen objects, with Diagram set back to ePaintMain.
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
        ' Items are matched by name; an item with any other name does nothing.
        Select Case e.ClickedItem.Name
            Case "buttonOpen"
                OpenFile()
            Case "buttonSave"
                SaveFile()
            Case "buttonPrint"
                PreViewReport(clsEc502.enumRapportTyp.eRapport_Standard)
            Case "buttonGuiden"
                Guiden()
        End Select
    End Sub

    ''' <summary>A click on a column chooses it (the hit test of clsEc502.MouseMove).</summary>
    Private Sub pictGrafik_MouseDown(sender As Object, e As MouseEventArgs) Handles pictGrafik.MouseDown
        ' Searched from last to first: the Paint handler plots later objects on top, so the top
        ' one is hit first.
        For nIndex As Integer = drawObjects.Count - 1 To 0 Step -1
            Dim obj As clsDrawObject = drawObjects(nIndex)
            ' Only geometry objects with an Id other than -1 can be chosen. Klickad takes the
            ' point relative to the object's own start position.
            If obj.bGeometri AndAlso obj.Id <> -1 AndAlso obj.Klickad(e.X - obj.lxstart, e.Y - obj.lzstart) Then
                ValjPelare(obj.Id)
                Exit For
            End If
        Next
    End Sub

    Private Sub pictGrafik_MouseMove(sender As Object, e As MouseEventArgs) Handles pictGrafik.MouseMove
        ' Static keeps the last position between calls. The start value of -1 lets the first move
        ' through.
        Static nX As Integer = -1
        Static nY As Integer = -1
        ' Repeated events at the same point return early, so the tooltip is not reset each time.
        If nX = e.X And nY = e.Y Then Exit Sub
        nX = e.X
        nY = e.Y
        ' Construction.MouseMove gives the tooltip text for the point from the same list of drawn
        ' objects.
        ToolTipText.SetToolTip(pictGrafik, cyraDex.Construction.MouseMove(e.X, e.Y, drawObjects))
    End Sub
End Class
