''' <summary>
''' Main window that shows the construction drawing and routes menu, toolbar and mouse input to the
''' shared cyraDex state and its dialogs. Input changes go through Modifierad, which marks the
''' construction as modified and rebuilds drawObjects via DrawGraphics, then invalidates the picture
''' box so its Paint handler plots the list. Mouse hover and right-click both hit-test against that
''' same list, and m_bEnableMouseMove keeps hover lookups off between a rebuild and the next paint.
''' A guide walks the input dialogs in order, and reports are previewed after the graphics target is
''' switched to the printer.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Shapes produced by the last DrawGraphics call; Paint plots them in list order and the mouse
    ''' handlers hit-test them, so their order decides which shape lies on top.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)
    Private ToolTipText As New ToolTip

    ''' <summary>
    ''' False from the start of each rebuild until the next Paint finishes, so the hover handler
    ''' ignores the mouse during that time.
    ''' </summary>
    Private m_bEnableMouseMove As Boolean = False
    Private m_Status As enumDialogStatus

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        pictGrafik.BackColor = Color.Beige
        Text = Application.ProductName
        'Må sättas i startskedet
        dlgBetong.SetArmeringKantMed(enumKant.eok, True)
        dlgBetong.SetArmeringKantMed(enumKant.euk, True)
        dlgBetong.SetArmeringKantMed(enumKant.ebyg, True)
        'CheckLicensStatus
        cyraDex.frm.CheckLicensStatus(Me, dlgLicens)

    End Sub

    Private Sub pictGrafik_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pictGrafik.Paint
        e.Graphics.Clear(Color.LightGray)
        For Each drawObj As clsDrawObject In drawObjects
            drawObj.Plot(e.Graphics, True, False)
        Next
        ' Hover lookups are allowed again only once the rebuilt list has been drawn.
        m_bEnableMouseMove = True
    End Sub

    Private Sub DrawGraphics()
        Dim width As Integer = pictGrafik.Width
        Dim height As Integer = pictGrafik.Height

        'Temporary stoppa Mouse move
        m_bEnableMouseMove = False
        ' The diagram target must be set to the main window before Create, since PreViewReport
        ' switches it to the printer.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePaintMain
        ' Create fills drawObjects for the current picture box size, so the drawing scales with
        ' the window.
        cyraDex.Construction.Graphics.Create(width, height, drawObjects, False)
        pictGrafik.Invalidate()
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cyraDex.frm.MeGetSize(Me)
        ' The recent-file helper is given this form and the menu item so it can build the
        ' open-recent list under that item.
        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With
    End Sub

    ''' <summary>
    ''' Runs on every Resize, whatever its name says. The picture box keeps a margin of 40 pixels in
    ''' width and 100 in height, so a 1000 by 700 form gives a 960 by 600 drawing, which is then
    ''' rebuilt right away.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        pictGrafik.Width = Me.Width - 40
        pictGrafik.Height = Me.Height - 100
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
        DrawGraphics()
    End Sub

    Public Sub OpenRecentFile()
        Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    ''' <summary>
    ''' Common step after any input change: it marks the construction as modified, then rebuilds and
    ''' repaints the drawing.
    ''' </summary>
    Private Sub Modifierad()
        cyraDex.Construction.CheckModifierad(True)
        'Rita
        DrawGraphics()
    End Sub

    Private Sub mnuArkiv_OpenFil_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_Open.Click
        OpenFile()
    End Sub

    Private Sub OpenFile()
        cyraDex.RecentFiles.OpenInputfile()
        Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub mnuArkiv_Save_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArkiv_Save.Click
        cyraDex.RecentFiles.SaveInputfile()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub mnuArkiv_SaveAs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArkiv_SaveAs.Click
        cyraDex.RecentFiles.SaveAsInputfile(Nothing)
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub mnuArkiv_Information_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuArkiv_Information.Click
        cyraDex.frm.ShowDlgModal(Me, dlgInformation)
    End Sub

    Private Sub mnuArkiv_Exit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuArkiv_Exit.Click
        End
    End Sub


    Private Sub buttonGuiden_Click(sender As Object, e As EventArgs) Handles buttonGuiden.Click
        Guiden()
    End Sub

    Private Sub mnuIndata_Guiden_Click(sender As Object, e As EventArgs) Handles mnuIndata_Guiden.Click
        Guiden()
    End Sub
    ''' <summary>
    ''' Steps 1 to 3 show the base data, concrete and load dialogs. ePrevious moves back, eNext
    ''' moves forward and eBreak quits. Previous on step 1 gives step 0 and Next on step 3 gives
    ''' step 4, and both end the loop. Any other status shows the same dialog again. The drawing is
    ''' rebuilt after every dialog.
    ''' </summary>
    Private Sub Guiden()
        Dim iStep As Integer = 1
        ' This local hides the field of the same name, so the guide's status is kept only inside
        ' this method.
        Dim m_Status As enumDialogStatus
        cyraDex.frm.BeginGuide()

        While (iStep > 0 And iStep < 4)

            Select Case iStep
                Case 1
                    cyraDex.frm.ShowDlgModal(Me, dlgGrunddata)
                    m_Status = dlgGrunddata.Status

                Case 2
                    cyraDex.frm.ShowDlgModal(Me, dlgBetong)
                    m_Status = dlgBetong.Status

                Case 3
                    ' The third step shows the roof or the floor load dialog, depending on the
                    ' beam load type set earlier.
                    Select Case cyraDex.Construction.Load.BeamLoadTypes
                        Case enumBeamLoadTypes.RoofBeam
                            cyraDex.frm.ShowDlgModal(Me, dlgTakLaster)
                            m_Status = dlgTakLaster.Status
                        Case enumBeamLoadTypes.FloorBeam
                            cyraDex.frm.ShowDlgModal(Me, dlgBjalklag)
                            m_Status = dlgBjalklag.Status
                    End Select

            End Select

            Modifierad()
            Select Case m_Status
                Case enumDialogStatus.ePrevious
                    iStep -= 1
                Case enumDialogStatus.eNext
                    iStep += 1
                Case enumDialogStatus.eBreak
                    Exit While
            End Select
        End While

        cyraDex.frm.EndGuide()
    End Sub
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' Toolbar buttons are told apart by their control name, so a button renamed in the
        ' designer would no longer match any case here.
        Dim clickedItem As String = e.ClickedItem.Name

        Select Case clickedItem
            Case "buttonOpen"
                OpenFile()

            Case "buttonSave"
                cyraDex.RecentFiles.SaveInputfile()
                cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)

            Case "buttonPrint"
                cyraDex.Construction.eReportType = enumReportType.eStd
                PreViewReport()

            Case "buttonYtlast"
                ' A new surface load is edited with the delete button hidden, then appended to the
                ' load list after the dialog closes.
                dlgYtlast.pYtlast = New clsYtLast
                dlgYtlast.DeleteButton_Visible = False
                cyraDex.frm.ShowDlgModal(Me, dlgYtlast)
                cyraDex.Construction.Load.YtlastList.Items.Add(dlgYtlast.pYtlast)
                Modifierad()
        End Select
    End Sub

    Private Sub mnuHjalp_Om_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHjalp_Om.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub

    Private Sub mnuHjalp_Arende_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHjalp_Arende.Click
        cyraDex.frm.ShowDlgModal(Me, dlgArende)
    End Sub

    Private Sub PreViewReport()
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinter
            ' The printing code needs a page list, so a single page is set up here.
            .PageNumbers = New List(Of Integer) From {1}  '  Required by Printing
        End With

        With synolorPrintPreviewDialog
            .PreViewReport(Me, 10)
        End With

    End Sub
    Private Sub mnuResultat_Rapport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuResultat_Rapport.Click
        'Report
        cyraDex.Construction.eReportType = enumReportType.eStd
        PreViewReport()
    End Sub

    Private Sub mnuHjalp_Användarmanual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHjalp_Användarmanual.Click
        cyraDex.Info.ManualWebService(Nothing)
    End Sub


    Private Sub mnuHjalp_Licens_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuHjalp_Licens.Click
        cyraDex.frm.ShowDlgModal(Me, dlgLicens)
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub mnuIndata_Grunddata_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuIndata_Grunddata.Click
        cyraDex.frm.ShowDlgModal(Me, dlgGrunddata)
        Modifierad()
    End Sub

    Private Sub mnuIndata_BetongOchArmering_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuIndata_BetongOchArmering.Click
        cyraDex.frm.ShowDlgModal(Me, dlgBetong)
        Modifierad()
    End Sub

    Private Sub mnuIndata_Ytlaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuIndata_Ytlaster.Click
        Select Case cyraDex.Construction.Load.BeamLoadTypes
            Case enumBeamLoadTypes.RoofBeam
                cyraDex.frm.ShowDlgModal(Me, dlgTakLaster)

            Case enumBeamLoadTypes.FloorBeam
                cyraDex.frm.ShowDlgModal(Me, dlgBjalklag)
        End Select
        Modifierad()
    End Sub

    Private Sub mnuIndata_LäggTillYtlast_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuIndata_LäggTillYtlast.Click
        dlgYtlast.pYtlast = New clsYtLast
        dlgYtlast.DeleteButton_Visible = False
        cyraDex.frm.ShowDlgModal(Me, dlgYtlast)
        cyraDex.Construction.Load.YtlastList.Items.Add(dlgYtlast.pYtlast)
        Modifierad()
    End Sub

    Private Sub pictGrafik_MouseMove(sender As PictureBox, e As MouseEventArgs) Handles pictGrafik.MouseMove
        ' Static locals keep the last pointer position between calls, so the tooltip is looked up
        ' again only when the pointer really moves.
        Static ExX As Integer = Nothing
        Static ExY As Integer = Nothing

        If m_bEnableMouseMove Then
            If (ExX <> e.X Or ExY <> e.Y) Then
                ExX = e.X : ExY = e.Y
                ' The tooltip text comes from the construction's lookup of the point against the
                ' current drawObjects.
                ToolTipText.SetToolTip(pictGrafik, cyraDex.Construction.MouseMove(e.X, e.Y, drawObjects))
            End If
        End If
    End Sub

    Private Sub pictGrafik_MouseDown(ByVal sender As PictureBox, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictGrafik.MouseDown
        Dim MouseButton As Short = CShort(e.Button \ &H100000)
        Dim ShiftCtrlAlt As Short = CShort(Control.ModifierKeys \ &H10000)
        Dim X As Integer = e.X
        Dim Y As Integer = e.Y

        ' Only a right click opens an editor; other buttons do nothing here.
        If e.Button = MouseButtons.Right Then
            Dim i As Short
            ' Walks from the last drawn shape back to the first so the topmost hit wins, and Exit
            ' For stops after that one shape.
            For i = drawObjects.Count - 1 To 0 Step -1
                ' Each shape tests the click in its own coordinates, so the point is shifted by
                ' the shape's start position.
                X = e.X - drawObjects(i).lxstart
                Y = e.Y - drawObjects(i).lzstart
                If drawObjects(i).Klickad(X, Y) Then
                    If drawObjects(i).bUpplag Then
                        ' Support Ids below 100 index the X strip list directly. Ids from 100 up
                        ' index the Y strip list after subtracting 100, so Id 103 opens Y strip
                        ' item 3.
                        If drawObjects(i).Id < 100 Then
                            dlgXStrimlepunkt.pStrimla = cyraDex.Construction.Xstrimlalista.Items(drawObjects(i).Id)
                            cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgXStrimlepunkt, e.X, e.Y)
                        Else
                            Dim intY As Short = drawObjects(i).Id - 100
                            dlgYStrimlepunkt.pStrimla = cyraDex.Construction.Ystrimlalista.Items(intY)
                            cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgYStrimlepunkt, e.X, e.Y)
                        End If
                        Modifierad()
                    ElseIf drawObjects(i).bGeometri Then
                        Dim intX As Short, intY As Short
                        Dim pPelarDim As clsPelarDim
                        ' The shape Id is split into X and Y row numbers for the column. An
                        ' existing column at those rows is edited; otherwise a new one is built.
                        clsPelarDimLista.GetRadxRady(drawObjects(i).Id, intX, intY)
                        If cyraDex.Construction.PelarDimLista.Exists(intX, intY) Then
                            pPelarDim = cyraDex.Construction.PelarDimLista.Fetch(intX, intY)
                            dlgPelare.pPelarDim = pPelarDim
                            dlgPelare.bVisachkCalc = True
                            cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgPelare, e.X, e.Y)
                        Else
                            pPelarDim = New clsPelarDim
                            pPelarDim.Radx.num = intX
                            pPelarDim.Rady.num = intY
                            ' A new column gets its placement from its row numbers and the current
                            ' X and Y strip counts. It is added to the list only after its dialog
                            ' closes.
                            pPelarDim.SetPelarPlassering(intX, intY, cyraDex.Construction.Xstrimlalista.Items.Count, cyraDex.Construction.Ystrimlalista.Items.Count)
                            dlgPelare.pPelarDim = pPelarDim
                            dlgPelare.bVisachkCalc = True
                            cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgPelare, e.X, e.Y)
                            cyraDex.Construction.PelarDimLista.Add(pPelarDim)
                        End If
                        Modifierad()
                    ElseIf drawObjects(i).bYtLast Then
                        dlgYtlast.pYtlast = cyraDex.Construction.Load.YtlastList.Items(drawObjects(i).Id)
                        ' An existing surface load opens with the delete button shown. If the
                        ' dialog reports a deletion, the load is removed at the shape's Id, which
                        ' serves as its list index.
                        dlgYtlast.DeleteButton_Visible = True
                        cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgYtlast, e.X, e.Y)
                        If dlgYtlast.Delete() Then
                            cyraDex.Construction.Load.YtlastList.Items.RemoveAt(drawObjects(i).Id)
                        End If
                        Modifierad()
                    ElseIf drawObjects(i).bKlickText Then
                        Dim XNum As Short, YNum As Short
                        ' Ids below 100 give X strip number Id + 1 with Y set to 1, so Id 2
                        ' calculates strip (3, 1) as an eStrimla_y report. Id 104 gives Y 5 with X
                        ' 1, as an eStrimla_x report.
                        If drawObjects(i).Id < 100 Then
                            XNum = drawObjects(i).Id + 1 : YNum = 1
                            cyraDex.Construction.eReportType = enumReportType.eStrimla_y
                        Else
                            YNum = drawObjects(i).Id - 100 + 1 : XNum = 1
                            cyraDex.Construction.eReportType = enumReportType.eStrimla_x
                        End If
                        ' The chosen strip is calculated before the preview so the report shows
                        ' its results.
                        cyraDex.Construction.CalcStrimla(XNum, YNum)
                        PreViewReport()
                    End If

                    Exit For
                End If
            Next i
        End If
    End Sub

    Private Sub mnuResultat_KopieraTillKlippbordet_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuResultat_KopieraTillKlippbordet.Click
        ' Copies the drawing in the picture box to the clipboard.
        cyraDex.frm.CopyToClipboard(pictGrafik, 0)
    End Sub
End Class
