''' <summary>
''' Main window that draws the construction held in cyraDex.Construction on pictGrafik and lets the
''' user edit it through the mouse, the toolbar, menus and chained dialog wizards. Each paint passes
''' drawObjects to Construction.Graphics.Create and then plots that list. The mouse handlers
''' hit-test the same list from back to front to open edit dialogs, toggle selections or add knuts
''' and stangs. AddingKnut and AddingBalk form two mutually exclusive edit modes that the toolbar
''' toggles and Escape clears. Nearly every edit ends in Modifierad, and any action that would
''' discard input asks saveChanges first.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Shared between painting and hit-testing: Paint plots it in order, so later entries are drawn
    ''' on top, and the mouse handlers walk it backwards so the topmost object under the cursor
    ''' wins.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)
    Private ToolTipText As New ToolTip
    Private zoom As clsZoomPictureBox
    ''' <summary>
    ''' Set when a file is opened so that the next Paint resets the zoom to 1 once and then clears
    ''' the flag.
    ''' </summary>
    Private openingFile As Boolean = False
    ''' <summary>
    ''' Knut-placing mode; StartAddingKnut and StartAddingBalk keep this and AddingBalk from both
    ''' being True at once.
    ''' </summary>
    Private AddingKnut As Boolean = False
    Private AddingBalk As Boolean = False
    ''' <summary>
    ''' Measures the time since the last rotating hint was shown; UpdateTextTooltip restarts it each
    ''' time it swaps in a new message.
    ''' </summary>
    Private timer As New Stopwatch
    Private messageCounter As Integer = 0
    ''' <summary>
    ''' Minimum number of milliseconds a rotating hint stays on Label1 before the next one may
    ''' replace it.
    ''' </summary>
    Private scrollTime As Integer = 7000
    ''' <summary>
    ''' Each read advances messageCounter before indexing, so reads cycle through Messages; with
    ''' five messages and the counter starting at 0, successive reads return entries 1, 2, 3, 4, 0,
    ''' 1 and so on.
    ''' </summary>
    Private ReadOnly Property Message As String
        Get
            messageCounter = (messageCounter + 1) Mod Messages.Count
            Return Messages(messageCounter)
        End Get
    End Property
    Private Messages As New List(Of String)({"För att välja knutar och stänger håll nere [shift] och markera med vänster musknapp",
        "För att lägga till laster markerar du en knut eller stång med vänster musknapp och väljer last från verktygsfältet",
        "För att ändra på en laster håll mus markören över lasten och tryck på höger musknapp",
        "För att lägga till ett upplag håll mus markören över knuten och tryck på höger musknapp",
        "För att zooma håller du ner [Ctrl] och använder skrollhjulet"})
    ''' <summary>
    ''' The license check runs only after InitializeComponent because it needs the form and its
    ''' controls to exist.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Must come before InitMessageLabel, which copies this colour so the hint label blends
        ' into the drawing area.
        pictGrafik.BackColor = Color.LightGray
        ' Add any initialization after the InitializeComponent() call.
        cyraDex.frm.CheckLicensStatus(Me, dlgLicens)

        ' Start the watch.
        timer.Start()
        InitMessageLabel()
        InitDrawingAreaTextBoxes()
    End Sub
    ''' <summary>
    ''' Copies the drawing window sizes and the grid setting from the construction into their
    ''' controls so the form starts in sync with the model.
    ''' </summary>
    Private Sub InitDrawingAreaTextBoxes()

        edtdrawingAreaHeight.Text = cyraDex.Construction.dzwindow.txt
        edtdrawingAreaWidth.Text = cyraDex.Construction.dxwindow.txt

        chkGrid.Checked = cyraDex.Construction.isGrid.Value
    End Sub
    Private Sub InitMessageLabel()
        Label1.BackColor = pictGrafik.BackColor
        Label1.ForeColor = SystemColors.HotTrack
        Label1.Font = New Font("Segoe UI", 10, FontStyle.Regular)
        Label1.Text = ""
    End Sub
    ''' <summary>
    ''' Picks one hint by priority: no knuts yet, then no stangs yet, then a pending selection, and
    ''' only after that a rotating general message.
    ''' </summary>
    Private Sub UpdateTextTooltip()
        Dim tekst As String = Nothing
        If clsKnutFile.List.Count = 0 Then
            tekst = "För att lägga till knutar väljer du knut från verktygsfältet och placerar ut dessa med vänster musknapp"
        ElseIf clsStangFile.Lista.Count = 0 Then
            tekst = "För att lägga till stänger väljer du stång från verktygsfältet och markera knutar som skall förbindas"
        ElseIf cyraDex.Construction.SelectedElements.Count <> 0 Or cyraDex.Construction.SelectedNodes.Count <> 0 Then
            tekst = "För att ta bort knutar och stänger trycker du på [delete]"
        Else
            ' Called on every mouse move, so rotation only advances while the mouse moves and at
            ' most once per scrollTime.
            If timer.ElapsedMilliseconds > scrollTime Then
                timer.Restart()
                tekst = Message
            End If


        End If
        ' When no branch produced text, the label keeps whatever it showed before instead of being
        ' blanked.
        Label1.Text = If(String.IsNullOrEmpty(tekst), Label1.Text, tekst)
    End Sub
    ''' <summary>
    ''' Clears the background, applies the zoom transform to the Graphics, rebuilds the drawing
    ''' through DrawGraphics, and then plots every draw object onto the transformed surface.
    ''' </summary>
    Private Sub pictGrafik_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pictGrafik.Paint

        e.Graphics.Clear(Color.LightGray)
        zoom.ScaleTransform(e.Graphics)

        ' The reset happens after ScaleTransform, so the paint already in progress keeps the old
        ' transform and later paints use the reset one.
        If openingFile Then
            zoom.reset(1.0!)
            openingFile = False
        End If

        DrawGraphics()

        For Each obj As clsDrawObject In drawObjects
            obj.Plot(e.Graphics, True, False)
        Next

    End Sub

    ''' <summary>
    ''' Restores the window size and builds the recent-files menu, then creates the zoom helper for
    ''' pictGrafik inside PictureBoxHolderPanel. Menus are enabled last, after the helpers exist.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cyraDex.frm.MeGetSize(Me)
        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With

        zoom = New clsZoomPictureBox(pictGrafik, PictureBoxHolderPanel, 1.0!, 0.07!)
        zoom.InitializeMouseHandlers()
        ' Zoom bounds are derived from the zoom value just set: one fifth and five times the
        ' current level.
        zoom.SetZoom(zoom.zoom / 5, zoom.zoom * 5)

        EnableMenus()

    End Sub

    ''' <summary>
    ''' Handles every Resize, not just the end of one, keeping the picture box a fixed margin
    ''' smaller than the form and redrawing at the new size.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize
        pictGrafik.Width = Me.Width - 40
        pictGrafik.Height = Me.Height - 100

        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
        pictGrafik.Invalidate()
    End Sub
    ''' <summary>
    ''' Only the diagram and report entries depend on the data, and they need at least one knut and
    ''' one stang. The other listed entries are always enabled.
    ''' </summary>
    Private Sub EnableMenus()

        Dim tmp As Boolean = cyraDex.Construction.knutFile.Antal > 0 And cyraDex.Construction.StangFile.Antal > 0

        mnuIndata_Stanger.Enabled = True

        mnuGenerera_Laster.Enabled = True

        mnuRedigera_KnutOchStangkrafter.Enabled = True

        mnuResultat_LastkombinationLastKrafter.Enabled = True
        mnuResultat_Diagram.Enabled = tmp
        mnuResultat_Rapport.Enabled = tmp
        Enablebtn()

    End Sub
    ''' <summary>
    ''' Both selection buttons are enabled when at least one stang or one knut is selected.
    ''' </summary>
    Private Sub Enablebtn()
        btnAddLoad.Enabled = cyraDex.Construction.SelectedElements.Count > 0 Or cyraDex.Construction.SelectedNodes.Count > 0
        btnClearSelected.Enabled = cyraDex.Construction.SelectedElements.Count > 0 Or cyraDex.Construction.SelectedNodes.Count > 0

    End Sub
    ''' <summary>
    ''' Passes the picture box size and the zoom image offsets, truncated to integers, to
    ''' Graphics.Create together with drawObjects; the list handed over here is what Paint plots and
    ''' what the mouse handlers hit-test.
    ''' </summary>
    Private Sub DrawGraphics()
        Dim intWidth As Integer = pictGrafik.Width
        Dim intHeight As Integer = pictGrafik.Height
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePaintMain
        cyraDex.Construction.Graphics.Create(intWidth, intHeight, CInt(zoom.Imgx), CInt(zoom.Imgy), drawObjects, False)
    End Sub

    ''' <summary>
    ''' Called with no file prompt of its own. It only refreshes menus, caption and canvas when
    ''' saveChanges did not return False, and it clears the stang selection in both cases.
    ''' </summary>
    Public Sub OpenRecentFile()
        If saveChanges() Then
            EnableMenus()
            pictGrafik.Invalidate()
            cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
        End If
        ' A zoom reset on the next paint is requested only when the loaded construction contains
        ' knuts.
        If clsKnutFile.List.Count > 0 Then openingFile = True
        cyraDex.Construction.SelectedElements.Clear()
    End Sub
    ''' <summary>
    ''' Common ending for edits: rechecks the modified state without forcing a recalculation,
    ''' refreshes menu and button enabling, and queues a repaint.
    ''' </summary>
    Private Sub Modifierad()
        cyraDex.Construction.CheckModifierad(False)
        EnableMenus()
        pictGrafik.Invalidate()
    End Sub

    Private Sub mnuArkiv_OpenFil_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArkiv_Open.Click
        If saveChanges() Then OpenFile()
    End Sub

    ''' <summary>
    ''' The flag is raised before opening so the repaint queued below already resets the zoom; the
    ''' stang selection is cleared because its ids belong to the previous construction.
    ''' </summary>
    Private Sub OpenFile()
        openingFile = True
        cyraDex.RecentFiles.OpenInputfile()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
        cyraDex.Construction.SelectedElements.Clear()
        pictGrafik.Invalidate()

        EnableMenus()
        If clsKnutFile.List.Count > 0 Then openingFile = True

        cyraDex.Construction.CheckModifierad(False)
    End Sub

    Private Sub mnuArkiv_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArkiv_Save.Click
        cyraDex.Construction.CheckModifierad(False)
        SaveFile()
    End Sub

    ''' <summary>
    ''' The modified flag is cleared before saving, so a later saveChanges will not prompt again for
    ''' the same data.
    ''' </summary>
    Private Sub SaveFile()
        cyraDex.Construction.IndataModifierad = False
        cyraDex.RecentFiles.SaveInputfile()
    End Sub


    Private Sub mnuArkiv_SaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_SaveAs.Click
        cyraDex.Construction.IndataModifierad = False
        cyraDex.RecentFiles.SaveAsInputfile(Nothing)
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub mnuArkiv_SaveAs_std_Click(ByVal sender As Object, ByVal e As EventArgs)
        cyraDex.Construction.IndataModifierad = False
        cyraDex.RecentFiles.SaveAsInputfile(Nothing)
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub


    Private Sub mnuArkiv_Information_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_Information.Click
        cyraDex.frm.ShowDlgModal(Me, dlgInformation)
    End Sub

    Private Sub mnuIndata_Guiden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Guiden.Click
        Guiden()
    End Sub

    Private Sub buttonGuiden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles buttonGuiden.Click
        Guiden()
    End Sub

    ''' <summary>
    ''' Runs the input wizard as a state machine. anchor selects the dialog, each dialog's Status
    ''' moves it back or forward, and the loop ends when anchor leaves 1 to 5 or a dialog reports
    ''' eBreak.
    ''' </summary>
    Private Sub Guiden()
        Dim Status As enumDialogStatus
        Dim anchor As Integer = 1

        cyraDex.frm.BeginGuide()
        ' Previous on the first dialog brings anchor to 0 and ends the loop. Next on the third
        ' moves it past 3; with no matching case Status keeps eNext, so anchor climbs through 4
        ' and 5 to 6 and the loop ends.
        While anchor > 0 And anchor < 6
            Select Case anchor
                Case 1
                    cyraDex.frm.ShowDlgModal(Me, dlgKnutKoordinater)
                    Status = dlgKnutKoordinater.Status
                Case 2
                    cyraDex.frm.ShowDlgModal(Me, dlgStangData)
                    Status = dlgStangData.Status
                Case 3
                    cyraDex.frm.ShowDlgModal(Me, dlgTvarSnittsData)
                    Status = dlgTvarSnittsData.Status
            End Select
            ' Runs after every dialog, whatever its status, so the canvas and menus reflect edits
            ' made before the user moves on.
            Modifierad()
            Select Case Status
                Case enumDialogStatus.ePrevious
                    anchor -= 1
                Case enumDialogStatus.eNext
                    anchor += 1
                Case enumDialogStatus.eBreak
                    Exit While
            End Select
        End While

        cyraDex.frm.EndGuide()
    End Sub
    ''' <summary>
    ''' Same back/next state machine as Guiden, applied to the load dialogs, with one extra
    ''' Modifierad after EndGuide.
    ''' </summary>
    Private Sub GenereraLaster()
        Dim Status As enumDialogStatus
        Dim anchor As Integer = 1

        cyraDex.frm.BeginGuide()
        While anchor > 0 And anchor < 6
            Select Case anchor
                Case 1
                    cyraDex.frm.ShowDlgModal(Me, dlgBjalklag)
                    Status = dlgBjalklag.Status
                Case 2
                    cyraDex.frm.ShowDlgModal(Me, dlgTakLaster)
                    Status = dlgTakLaster.Status
                    ' Load generation runs after the roof dialog closes, whatever status it
                    ' returned, including eBreak.
                    cyraDex.Construction.GenLastTakstol()
                Case 3
                    cyraDex.frm.ShowDlgModal(Me, dlgBelastning)
                    Status = dlgBelastning.Status
            End Select
            Modifierad()
            Select Case Status
                Case enumDialogStatus.ePrevious
                    anchor -= 1
                Case enumDialogStatus.eNext
                    anchor += 1
                Case enumDialogStatus.eBreak
                    Exit While
            End Select

        End While
        cyraDex.frm.EndGuide()
        Modifierad()

    End Sub

    Private Sub mnuGenerera_Laster_Click(sender As Object, e As EventArgs) Handles mnuGenerera_Laster.Click
        GenereraLaster()
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's Name. s and z receive model coordinates from GetStangxz or
    ''' GetKnutxz, which are used to place the load dialogs near the selected object.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Dim s As Single, z As Single
        Select Case e.ClickedItem.Name
            Case buttonOpen.Name
                If saveChanges() Then OpenFile()
            Case buttonSave.Name
                cyraDex.Construction.CheckModifierad(False)
                SaveFile()
            Case buttonPrint.Name
                PreViewReport()
            Case ButtonAddKnut.Name
                StartAddingKnut(Not AddingKnut)
            Case ButtonAddBalk.Name
                StartAddingBalk(Not AddingBalk)
            Case btnAddLoad.Name

                ' A stang selection takes precedence. All selected stangs share one clsForce, and
                ' the dialog opens at the first selected stang.
                If cyraDex.Construction.SelectedElements.Count > 0 Then

                    Dim force As New clsForce
                    With force
                        .AddStangRange(cyraDex.Construction.SelectedElements)
                    End With

                    cyraDex.Construction.GetStangxz(cyraDex.Construction.SelectedElements(0), s, z)
                    dlgKraft.Force = force
                    dlgKraft.DeleteButton_Visible = False
                    cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgKraft, s, z)
                    ' The force is added after the dialog closes, whatever the user chose in it.
                    clsForceFile_bas.List.Add(force)
                    Modifierad()
                ElseIf cyraDex.Construction.SelectedNodes.Count > 0 Then
                    dlgKnutKraft.KnutListEnabled = False
                    For Each nods As Integer In cyraDex.Construction.SelectedNodes
                        Dim force As New clsNodeForce
                        dlgKnutKraft.NodeForce = force
                        dlgKnutKraft.NodeForce.Knut.num = nods
                        dlgKnutKraft.DeleteButton_Visible = False
                        cyraDex.Construction.GetKnutxz(nods, s, z)
                        cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgKnutKraft, s, z)
                        clsNodeForceFile.List.Add(force)
                    Next
                    dlgKnutKraft.KnutListEnabled = True
                    Modifierad()
                Else
                    MsgBox("Välj stänger eller knut där du vill placera lasten", MsgBoxStyle.Critical)
                End If
            Case btnClearSelected.Name
                cyraDex.Construction.SelectedElements.Clear()
                cyraDex.Construction.SelectedNodes.Clear()
                Modifierad()
            Case btnZoomReset.Name
                ' Turns automatic windowing back on before resetting the zoom factor to 1.
                cyraDex.Construction.isAutoWindow.Value = True
                zoom.reset(1.0!)
            Case btnReCalc.Name
                ' Passing True here, unlike the False used by Modifierad, is what distinguishes an
                ' explicit recalculation request.
                cyraDex.Construction.CheckModifierad(True)
            Case btnMinBandbredd.Name
                cyraDex.Construction.MinBandBredd()

                Modifierad()
        End Select

    End Sub

    ''' <summary>
    ''' Turning knut mode on forces stang mode off; the reverse call does not recurse because it
    ''' passes False.
    ''' </summary>
    Private Sub StartAddingKnut(startAdding As Boolean)
        AddingKnut = startAdding
        If AddingKnut Then
            ButtonAddKnut.Image = My.Resources.Add_Knut_selected
            StartAddingBalk(False)
        Else
            ButtonAddKnut.Image = My.Resources.Add_Knut
        End If
    End Sub

    ''' <summary>
    ''' ResetBalk runs first in both directions, so any knut already marked for a half-made stang is
    ''' discarded whenever the mode changes, including on Escape.
    ''' </summary>
    Private Sub StartAddingBalk(startAdding As Boolean)
        Call ResetBalk(My.Resources.Add_Balk)
        AddingBalk = startAdding
        If AddingBalk Then
            StartAddingKnut(False)
            ButtonAddBalk.Image = My.Resources.Add_Balk_red_selected
        Else
            ButtonAddBalk.Image = My.Resources.Add_Balk
            pictGrafik.Invalidate()
        End If
    End Sub

    Private Sub ResetBalk(image As Image)
        cyraDex.Construction.SelectedDrawNodes.Clear()
        ButtonAddBalk.Image = image
    End Sub

    ''' <summary>
    ''' The report opens only after a successful calculation, with the graphics switched to printer
    ''' mode and limited to pages 1 to 3; otherwise the construction shows its own error message.
    ''' </summary>
    Private Sub PreViewReport()
        If cyraDex.Construction.CalcOk Then
            With cyraDex.Construction.Graphics
                .Diagram = enumGraphics.ePrinter
                .PageNumbers = New List(Of Integer) From {1, 2, 3}
            End With
            synolorPrintPreviewDialog.PreViewReport(Me, 10)
        Else
            cyraDex.Construction.DisplayErrorMsg()
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when the user cancels; Yes saves, No discards, and both clear the
    ''' modified flag so the prompt does not repeat. Callers use False to abort opening, exiting or
    ''' closing.
    ''' </summary>
    Private Function saveChanges() As Boolean
        If Not cyraDex.Construction.IndataModifierad Then
            Return True
        Else
            Select Case MsgBox("Vill du spara ändringarna?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, My.Application.Info.Title)
                Case MsgBoxResult.Yes
                    SaveFile()
                    cyraDex.Construction.IndataModifierad = False
                    Return True
                Case MsgBoxResult.No
                    cyraDex.Construction.IndataModifierad = False
                    Return True
                Case MsgBoxResult.Cancel
                    Return False
            End Select
        End If
        Return True
    End Function

    Private Sub mnuHjalp_Licens_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHjalp_Licens.Click
        cyraDex.frm.ShowDlgModal(Me, dlgLicens)
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    ''' <summary>
    ''' In knut mode, maps the click from screen pixels to model coordinates and snaps them with
    ''' Round before adding the knut.
    ''' </summary>
    Private Sub pictGrafik_MouseClick(ByVal sender As System.Windows.Forms.PictureBox, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictGrafik.MouseClick
        If AddingKnut Then
            Dim knut As New clsKnut
            With cyraDex.Construction
                ' Undo the zoom, subtract the image offset and the model origin, then divide by
                ' the scale. For example, X 300 at zoom 1.5 gives 200; with Imgx 20 and Xzero 30
                ' that leaves 150, and at Scale 100 this is 1.5, which Round keeps at 1.5.
                knut.xKrd.num = Round(((e.X / zoom.zoom) - zoom.Imgx - .Xzero) / .Scale)
                knut.zKrd.num = Round(((e.Y / zoom.zoom) - zoom.Imgy - .Zzero) / .Scale)
                cyraDex.Construction.knutFile.Add(knut)
            End With
            pictGrafik.Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Snaps a coordinate to the nearest whole or half value. 2.1 becomes 2 because it lies within
    ''' 0.2 of it. 2.3 becomes 2.5 because it lies above 2 by more than 0.2. 2.7 rounds to 3, lies
    ''' below it, and becomes 2.5.
    ''' </summary>
    Private Function Round(s As Single) As Single
        Dim rnd As Single = Math.Round(s, 0)

        If Math.Abs(rnd - s) < 0.2 Then
            Return rnd
        ElseIf s > rnd Then
            Return rnd + 0.5
        Else
            Return rnd - 0.5
        End If
    End Function

    ''' <summary>
    ''' Static locals keep the last position between calls. The hover tooltip is recomputed only
    ''' after the pointer moves more than 5 pixels on either axis, while the hint label is updated
    ''' on every move.
    ''' </summary>
    Private Sub pictGrafik_MouseMove(ByVal sender As System.Windows.Forms.PictureBox, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictGrafik.MouseMove
        Static xOldMove As Integer = 0, yOldMove As Integer = 0
        If Math.Abs(xOldMove - e.X) > 5 Or Math.Abs(yOldMove - e.Y) > 5 Then
            Dim x As Single = e.X / zoom.zoom
            Dim y As Single = e.Y / zoom.zoom
            ToolTipText.SetToolTip(pictGrafik, cyraDex.Construction.MouseMove(x, y, drawObjects))
            xOldMove = e.X
            yOldMove = e.Y
        End If
        UpdateTextTooltip()
    End Sub

    ''' <summary>
    ''' Right button opens the edit dialog for the topmost object under the cursor. Left button
    ''' either marks knuts for a new stang in stang mode, or toggles the selection while Shift alone
    ''' is held.
    ''' </summary>
    Private Sub pictGrafik_MouseDown(sender As PictureBox, e As MouseEventArgs) Handles pictGrafik.MouseDown


        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim x As Single, y As Single, xl As Single, yl As Single, i As Short
            x = e.X / zoom.zoom
            y = e.Y / zoom.zoom
            ' Walks backwards so the object drawn last, and therefore on top, is tested first.
            For i = drawObjects.Count - 1 To 0 Step -1
                xl = x - drawObjects(i).lxstart
                yl = y - drawObjects(i).lzstart
                ' Objects with a transform get the click offset converted into their own local
                ' coordinates before Klickad tests it.
                If drawObjects(i).bTransform Then drawObjects(i).TrnKrd.lTrnKrdGL(xl, yl)
                If drawObjects(i).Klickad(xl, yl) Then
                    If drawObjects(i).bStangA Or drawObjects(i).bStangB Or drawObjects(i).bStangC Then
                        dlgStang.Stang = clsStangFile.Lista(drawObjects(i).Id)
                        cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgStang, e.X, e.Y)
                        Modifierad()
                    ElseIf drawObjects(i).bKnut Or drawObjects(i).bUpplag Then

                        dlgKnutpunkt.Knut = cyraDex.Construction.knutFile.GetKnut_base_0(drawObjects(i).Id)
                        cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgKnutpunkt, e.X, e.Y)

                        Modifierad()
                    ElseIf (drawObjects(i).bLast) Then
                        ' Load ids are split by range: below 100 they index clsForceFile_bas.List,
                        ' and from 100 on they index clsNodeForceFile.List after subtracting 100,
                        ' so id 103 refers to node force 3.
                        If drawObjects(i).Id < 100 Then
                            dlgKraft.Force = clsForceFile_bas.List(drawObjects(i).Id)
                            dlgKraft.DeleteButton_Visible = True
                            cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgKraft, e.X, e.Y)
                            If dlgKraft.Delete Then
                                cyraDex.Construction.Load.ForceList.Delete(drawObjects(i).Id)
                            End If
                        Else
                            dlgKnutKraft.NodeForce = clsNodeForceFile.List(drawObjects(i).Id - 100)
                            dlgKnutKraft.DeleteButton_Visible = False
                            cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgKnutKraft, e.X, e.Y)
                        End If


                        Modifierad()
                    End If
                    ' Returns after the first object hit, even when it matched none of the kinds
                    ' above.
                    Exit Sub
                End If
            Next
        ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
            If AddingBalk Then
                Dim x As Single, y As Single
                x = e.X / zoom.zoom
                y = e.Y / zoom.zoom

                ' This loop does not stop at the first hit and applies no local transform, so
                ' every knut draw object whose Klickad accepts the offset is passed on for
                ' marking.
                For i As Integer = drawObjects.Count - 1 To 0 Step -1
                    Dim xl As Single = x - drawObjects(i).lxstart
                    Dim yl As Single = y - drawObjects(i).lzstart
                    If drawObjects(i).Klickad(xl, yl) Then
                        If drawObjects(i).bKnut Then
                            MarkingKnutForStangCreation(i, drawObjects(i))
                        End If

                    End If
                Next

            ElseIf Control.ModifierKeys = Keys.Shift Then
                ' Requires exactly Shift with no other modifier. The first stang or knut hit is
                ' toggled in or out of its selection list, and the loop stops there.
                Dim x As Single, y As Single, xl As Single, yl As Single, i As Short
                x = e.X / zoom.zoom
                y = e.Y / zoom.zoom
                For i = drawObjects.Count - 1 To 0 Step -1
                    xl = x - drawObjects(i).lxstart
                    yl = y - drawObjects(i).lzstart
                    If drawObjects(i).bTransform Then drawObjects(i).TrnKrd.lTrnKrdGL(xl, yl)
                    If drawObjects(i).Klickad(xl, yl) Then
                        If drawObjects(i).bStangA Or drawObjects(i).bStangB Or drawObjects(i).bStangC Then
                            If cyraDex.Construction.SelectedElements.Contains(drawObjects(i).Id) Then
                                cyraDex.Construction.SelectedElements.Remove(drawObjects(i).Id)
                            Else
                                cyraDex.Construction.SelectedElements.Add(drawObjects(i).Id)
                            End If
                            Enablebtn()
                            pictGrafik.Invalidate()
                            Exit For
                        ElseIf drawObjects(i).bKnut Then
                            If cyraDex.Construction.SelectedNodes.Contains(drawObjects(i).Id) Then
                                cyraDex.Construction.SelectedNodes.Remove(drawObjects(i).Id)
                            Else
                                cyraDex.Construction.SelectedNodes.Add(drawObjects(i).Id)
                            End If
                            Enablebtn()
                            pictGrafik.Invalidate()
                            Exit For
                        End If

                    End If
                Next

            End If
        End If
    End Sub
    ''' <summary>
    ''' Collects two distinct knut draw ids. Clicking a marked knut again unmarks it. When the
    ''' second is added, a stang joining them is created and the marks are cleared, while stang mode
    ''' stays on.
    ''' </summary>
    Private Sub MarkingKnutForStangCreation(index As Integer, drawObject As clsDrawObject)
        If Not cyraDex.Construction.SelectedDrawNodes.Contains(drawObject.Id) Then
            cyraDex.Construction.SelectedDrawNodes.Add(drawObject.Id)
            ButtonAddBalk.Image = My.Resources.Add_Balk_yellow_selected
            If cyraDex.Construction.SelectedDrawNodes.Count = 2 Then
                Dim stang As New clsStang
                ' Draw ids are zero-based and knut numbers one-based, so ids 0 and 3 make a stang
                ' from knut 1 to knut 4.
                stang.KnutJ.num = cyraDex.Construction.SelectedDrawNodes(0) + 1
                stang.KnutK.num = cyraDex.Construction.SelectedDrawNodes(1) + 1
                cyraDex.Construction.StangFile.Add(stang)

                cyraDex.Construction.SelectedDrawNodes.Clear()
                ResetBalk(My.Resources.Add_Balk_red_selected)

            End If

        Else
            cyraDex.Construction.SelectedDrawNodes.Remove(drawObject.Id)
        End If
        pictGrafik.Invalidate()
    End Sub

    Private Sub mnuResultat_KopieraTillKlippbordet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultat_KopieraTillKlippbordet.Click
        cyraDex.frm.CopyToClipboard(pictGrafik, 0)
    End Sub

    ''' <summary>
    ''' Delete removes only one kind per key press: knuts when any are selected, otherwise the
    ''' selected stangs. Escape leaves both adding modes.
    ''' </summary>
    Private Sub frmMain_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyValue = Keys.Delete Then
            If cyraDex.Construction.SelectedNodes.Count > 0 Then
                cyraDex.Construction.RemoveNodes(cyraDex.Construction.SelectedNodes)
                cyraDex.Construction.SelectedNodes.Clear()
            Else
                cyraDex.Construction.RemoveElement(cyraDex.Construction.SelectedElements)
                cyraDex.Construction.SelectedElements.Clear()
            End If
            Modifierad()

        ElseIf e.KeyValue = Keys.Escape Then
            StartAddingBalk(False)
            StartAddingKnut(False)
        End If
    End Sub

    Private Sub mnuHjalp_Om_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHjalp_Om.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub

    Private Sub mnuHjalp_Arende_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHjalp_Arende.Click
        cyraDex.frm.ShowDlgModal(Me, dlgArende)
    End Sub

    Private Sub mnuResultat_Rapport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultat_Rapport.Click
        PreViewReport()
    End Sub

    Private Sub mnuIndata_Knutkoordinater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Knutkoordinater.Click
        cyraDex.frm.ShowDlgModal(Me, dlgKnutKoordinater)
        Modifierad()
    End Sub

    Private Sub mnuIndata_Stanger_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Stanger.Click
        cyraDex.frm.ShowDlgModal(Me, dlgStangData)
        Modifierad()
    End Sub

    Private Sub mnuIndata_Tvarsnitt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuIndata_Tvarsnitt.Click
        cyraDex.frm.ShowDlgModal(Me, dlgTvarSnittsData)
        Modifierad()
    End Sub

    Private Sub mnuRedigera_Laster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRedigera_Laster.Click
        cyraDex.frm.ShowDlgModal(Me, dlgKrafter)
        Modifierad()
    End Sub

    Private Sub mnuRedigera_Lastkombinationer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRedigera_Lastkombinationer.Click
        cyraDex.frm.ShowDlgModal(Me, dlgLastKomb)
        Modifierad()
    End Sub

    Private Sub mnuRedigera_KnutOchStangkrafter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRedigera_KnutOchStangkrafter.Click
        cyraDex.frm.ShowDlgModal(Me, dlgKnutStangKrafter)
        Modifierad()
    End Sub

    Private Sub mnuRedigera_LasterBeskrivning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRedigera_LasterBeskrivning.Click
        cyraDex.frm.ShowDlgModal(Me, dlgLastnrText)
    End Sub

    Private Sub mnuRedigera_LastkombinationerBeskrivning_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRedigera_LastkombinationerBeskrivning.Click
        cyraDex.frm.ShowDlgModal(Me, dlgLastKombText)
    End Sub

    Private Sub mnuResultat_LastkombinationLastKrafter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultat_LastkombinationLastKrafter.Click
        cyraDex.frm.ShowDlgModal(Me, dlgBelastning)
    End Sub

    Private Sub mnuResultat_Diagram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultat_Diagram.Click
        If cyraDex.Construction.CalcOk Then
            cyraDex.frm.ShowDiagram(Me, frmDiagram)
        Else
            cyraDex.Construction.DisplayErrorMsg()
        End If
    End Sub

    Private Sub mnuResultat_Alternativ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuResultat_Alternativ.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAlternativ)
        Modifierad()
    End Sub

    Private Sub mnuDimensionera_Betong_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDimensionera_Betong.Click
        If cyraDex.Construction.CalcOk Then
            cyraDex.frm.ShowDlgModal(Me, dlgValBetongDim)
        Else
            cyraDex.Construction.DisplayErrorMsg()
        End If
    End Sub

    Private Sub mnuHjalp_Anvandarmanual_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHjalp_Anvandarmanual.Click
        cyraDex.Info.ManualWebService(Nothing)
    End Sub

    Private Sub mnuArkiv_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_Exit.Click
        ' End runs only when the save prompt was not cancelled.
        If saveChanges() Then End
    End Sub

    Private Sub me_FormClosing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.FormClosing
        ' Closing is cancelled exactly when the user picks Cancel in the save prompt.
        e.Cancel = Not saveChanges()

    End Sub

    Private Sub edtdrawingAreaHeight_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtdrawingAreaHeight.Validating
        ' Validate returns the text to show and can set e.Cancel, which keeps focus in the box;
        ' Modifierad then redraws with the new window size.
        edtdrawingAreaHeight.Text = cyraDex.Construction.dzwindow.Validate(edtdrawingAreaHeight.Text, e.Cancel)
        Modifierad()

    End Sub

    Private Sub edtdrawingAreaWidth_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles edtdrawingAreaWidth.Validating
        edtdrawingAreaWidth.Text = cyraDex.Construction.dxwindow.Validate(edtdrawingAreaWidth.Text, e.Cancel)
        Modifierad()
    End Sub

    ''' <summary>
    ''' Writes the checkbox into the model and redraws. This also fires when the constructor sets
    ''' Checked from the model value.
    ''' </summary>
    Private Sub chkGrid_CheckedChanged(sender As Object, e As EventArgs) Handles chkGrid.CheckedChanged
        cyraDex.Construction.isGrid.Value = chkGrid.Checked
        Modifierad()
    End Sub
End Class
