''' <summary>
''' Main window of a beam calculation program. It draws the structure in pictGrafik and routes menu,
''' toolbar and mouse actions to modal dialogs and to the shared cyraDex.Construction model. A
''' typical path: an action changes the model, Modifierad asks Construction.CheckModifierad whether
''' a redraw is needed, DrawGraphics rebuilds drawObjects through Graphics.Create and invalidates
''' the picture box, and the Paint handler plots that list. Painting, right-click hit testing and
''' mouse-move tooltips all read the drawObjects list built by the last DrawGraphics call. The
''' toolbar image for the clsEcNad.Nad setting is refreshed by Nad_show, which must run after that
''' setting changes or a file is opened.
''' </summary>
Public Class frmMain
    ' Privata variabler
    Dim drawObjects As New List(Of clsDrawObject)
    ''' <summary>
    ''' A single ToolTip for pictGrafik, whose text SetToolTip replaces on each mouse move that
    ''' changes position.
    ''' </summary>
    Dim ToolTipText As New ToolTip
    ''' <summary>
    ''' Cleared while drawObjects is rebuilt and while a guide dialog is shown, and set to True
    ''' again after each paint and guide step.
    ''' </summary>
    Dim m_bEnableMouseMove As Boolean = False

    Public Sub New()

        ' Detta anrop krävs av designern.
        InitializeComponent()

        ' Lägg till eventuell initialisering i anslutning till InitializeComponent().
        pictGrafik.BackColor = Color.LightGray

        Me.Text = Application.ProductName
        ' The license check runs before CaeLicens is read below, so the visibility of the licensed
        ' items matches the state the check leaves.
        cyraDex.frm.CheckLicensStatus(Me, dlgLicens)

        InitMessageLabel()

        buttonEcNad.Visible = True
        ' Visibility is decided only here, from the license. VisaTravers later changes only
        ' Enabled, so the traverse buttons stay hidden without the license whatever the load type.
        If cyraDex.Licens.CaeLicens Then
            mnuTravers.Visible = True
            buttonTraversMoveRight.Visible = True
            buttonTraversMoveLeft.Visible = True
            mnuDimensionera_SnittkrafterSkv.Visible = True
        Else
            mnuTravers.Visible = False
            buttonTraversMoveLeft.Visible = False
            buttonTraversMoveRight.Visible = False
            mnuDimensionera_SnittkrafterSkv.Visible = False
        End If

    End Sub

    Private Sub InitMessageLabel()
        ' The label background is copied from the picture box, so LightGray must be set before
        ' InitMessageLabel is called in New.
        Label1.BackColor = pictGrafik.BackColor
        Me.Label1.ForeColor = System.Drawing.Color.DarkBlue


        Label1.Font = New Font("Segoe UI", 9, FontStyle.Regular)
        Label1.Text = ""
    End Sub
    Private Sub UpdateTextTooltip()
        ' Shows whatever message Construction.MouseMove left in ToolTipMsg during the latest mouse
        ' move.
        Label1.Text = cyraDex.Construction.ToolTipMsg
    End Sub
    Private Sub pictGrafik_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pictGrafik.Paint
        ' Clears to the same LightGray as the background, then plots each object in list order, so
        ' later objects cover earlier ones.
        e.Graphics.Clear(Color.LightGray)
        For Each drawObject As clsDrawObject In drawObjects
            drawObject.Plot(e.Graphics)
        Next
        m_bEnableMouseMove = True
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Restores the saved window size. MeSetSize saves it again on exit or close.
        cyraDex.frm.MeGetSize(Me)

        ' RecentFiles needs both the form and the menu item before CreateOpenRecentList can fill
        ' that menu.
        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With

        Nad_show()

    End Sub

    ''' <summary>
    ''' Although named ResizeEnd, this handles Resize, so it runs on every size change. The picture
    ''' box stays 40 px narrower and 100 px shorter than the form: a 1000 x 700 form gives 960 x
    ''' 600. The redraw then passes that new size to Graphics.Create.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(sender As Object, e As EventArgs) Handles MyBase.Resize
        pictGrafik.Width = Me.Width - 40
        pictGrafik.Height = Me.Height - 100
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)

        DrawGraphics()
    End Sub

    ''' <summary>
    ''' Enables or disables the traverse buttons and menu items. Callers pass whether the current
    ''' load type is Travers.
    ''' </summary>
    Private Sub VisaTravers(ByVal visa As Boolean)

        buttonTraversMoveLeft.Enabled = visa
        buttonTraversMoveRight.Enabled = visa

        mnuTravers_Placering.Enabled = visa
        mnuTravers_Snittkrafter.Enabled = visa
        mnuTravers_SnittkrafterMaxmin.Enabled = visa
        mnuTravers_Upplagsreaktioner.Enabled = visa
    End Sub

    ''' <summary>
    ''' Each Nad handler does the same three steps: store the choice globally, refresh the button
    ''' image and tooltip, then call Modifierad without the calculation flag.
    ''' </summary>
    Private Sub Nad_std_Click(sender As Object, e As EventArgs) Handles Nad_std.Click
        clsEcNad.Nad = enumEcNad.eStd
        Nad_show()
        Modifierad()
    End Sub
    Private Sub Nad_eks_10_Click(sender As Object, e As EventArgs) Handles Nad_eks_10.Click
        clsEcNad.Nad = enumEcNad.eSweden_EKS10
        Nad_show()
        Modifierad()
    End Sub
    Private Sub Nad_eks_11_Click(sender As Object, e As EventArgs) Handles Nad_eks_11.Click
        clsEcNad.Nad = enumEcNad.eSweden_EKS11
        Nad_show()
        Modifierad()
    End Sub
    Private Sub Nad_eks_12_Click(sender As Object, e As EventArgs) Handles Nad_eks_12.Click
        clsEcNad.Nad = enumEcNad.eSweden_EKS12
        Nad_show()
        Modifierad()
    End Sub
    Private Sub Nad_BFS2024_6_Click(sender As Object, e As EventArgs) Handles Nad_BFS2024_6.Click
        clsEcNad.Nad = enumEcNad.eSweden_BFS2024_6
        Nad_show()
        Modifierad()
    End Sub
    Private Sub Nad_Norsk_Click(sender As Object, e As EventArgs) Handles Nad_Norsk.Click
        clsEcNad.Nad = enumEcNad.eNorway
        Nad_show()
        Modifierad()
    End Sub

    ''' <summary>
    ''' Maps the current setting to the image of its menu item. A value with no case keeps the
    ''' previous image, but the tooltip is still taken from NAdesc.
    ''' </summary>
    Private Sub Nad_show()
        Select Case clsEcNad.Nad
            Case enumEcNad.eStd
                buttonEcNad.Image = Nad_std.Image
            Case enumEcNad.eSweden_EKS10
                buttonEcNad.Image = Nad_eks_10.Image
            Case enumEcNad.eSweden_EKS11
                buttonEcNad.Image = Nad_eks_11.Image
            Case enumEcNad.eSweden_EKS12
                buttonEcNad.Image = Nad_eks_12.Image
            Case enumEcNad.eSweden_BFS2024_6
                buttonEcNad.Image = Nad_BFS2024_6.Image
            Case enumEcNad.eNorway
                buttonEcNad.Image = Nad_Norsk.Image
        End Select
        buttonEcNad.ToolTipText = clsEcNad.NAdesc
    End Sub

    ''' <summary>
    ''' Callers pass False only for the Bridge load type, which disables the loads menu.
    ''' </summary>
    Private Sub VisaLaster(ByVal visa As Boolean)
        mnuIndataLaster.Enabled = visa
    End Sub
    Public Sub OpenRecentFile()
        ' Passes True as the calculation flag, as OpenFile does after loading.
        Modifierad(True)

        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)

    End Sub
    ''' <summary>
    ''' CheckModifierad gets bCalc, which is False by default and True after a file is loaded or a
    ''' traverse is moved. The drawing is rebuilt only when the model then reports ReDrawGraphics.
    ''' </summary>
    Private Sub Modifierad(Optional bCalc As Boolean = False)
        cyraDex.Construction.CheckModifierad(bCalc)
        If cyraDex.Construction.ReDrawGraphics Then
            DrawGraphics()
        End If
    End Sub

    ''' <summary>
    ''' Reads the current picture box size at call time, so a resize followed by a call here draws
    ''' at the new size.
    ''' </summary>
    Private Sub DrawGraphics()

        Dim nGrafikBredd As Integer = pictGrafik.Width
        Dim nGrafikHojd As Integer = pictGrafik.Height

        m_bEnableMouseMove = False

        ' Resets the diagram to eBeam, because PreViewReport leaves it at ePrinter.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.eBeam
        cyraDex.Construction.Graphics.Create(nGrafikBredd, nGrafikHojd, drawObjects)

        ' Invalidate only queues a repaint. The Paint handler then plots the list just rebuilt.
        pictGrafik.Invalidate()
    End Sub

    Private Sub mnuArkiv_OpenFil_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Open.Click
        OpenFile()
    End Sub
    Private Sub OpenFile()
        cyraDex.RecentFiles.OpenInputfile()
        ' The loaded file may have a different load type and Nad setting, so the traverse controls
        ' and the Nad button are refreshed before the recalculating Modifierad call.
        VisaTravers(cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.Travers)

        Nad_show()

        Modifierad(True)

        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)

    End Sub
    Private Sub mnuArkiv_Save_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Save.Click
        cyraDex.RecentFiles.SaveInputfile()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
    End Sub

    Private Sub mnuArkiv_SaveAs_Click(sender As Object, e As EventArgs) Handles mnuArkiv_SaveAs.Click
        cyraDex.RecentFiles.SaveAsInputfile()

        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
    End Sub

    Private Sub mnuArkiv_Information_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Information.Click
        cyraDex.frm.ShowDlgModal(Me, dlgInformation)
    End Sub

    Private Sub mnuArkiv_Exit_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Exit.Click
        ' End stops the program at once without raising FormClosed, so the window size is saved
        ' here first.
        cyraDex.frm.MeSetSize(Me)
        End
    End Sub

    Private Sub mnuIndata_Grunddata_Click(sender As Object, e As EventArgs) Handles mnuIndata_Grunddata.Click
        cyraDex.frm.ShowDlgModal(Me, dlgGrunddata)
        ' The basic data dialog can change the load type, so traverse and load availability are
        ' worked out again afterwards.
        VisaTravers(cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.Travers)
        VisaLaster(Not cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.Bridge)
        Modifierad()
    End Sub

    Private Sub mnuIndataLaster_Click(sender As Object, e As EventArgs) Handles mnuIndataLaster.Click
        ' The load type chooses the dialog. Other types show nothing, but Modifierad still runs.
        Select Case cyraDex.Construction.Load.BeamLoadTypes
            Case enumBeamLoadTypes.RoofBeam
                cyraDex.frm.ShowDlgModal(Me, dlgTakLaster)
            Case enumBeamLoadTypes.SnowLocal
                cyraDex.frm.ShowDlgModal(Me, dlgSnoficka)
            Case enumBeamLoadTypes.FloorBeam
                cyraDex.frm.ShowDlgModal(Me, dlgBjalklag)
            Case Else
        End Select
        Modifierad()
    End Sub
    Private Sub mnuRedigera_Laster_Click(sender As Object, e As EventArgs) Handles mnuRedigera_Laster.Click
        cyraDex.frm.ShowDlgModal(Me, dlgKrafter)
        Modifierad()
    End Sub

    Private Sub pictGrafik_MouseDown(sender As PictureBox, e As MouseEventArgs) Handles pictGrafik.MouseDown
        Dim nIndex As Integer
        Dim nX, nZ As Integer

        If e.Button = MouseButtons.Right Then
            ' Searches from the last object down and stops at the first hit, so the topmost object
            ' under the cursor is handled.
            For nIndex = drawObjects.Count - 1 To 0 Step -1
                ' The hit point is made relative to the object's start. For objects flagged
                ' bTransform it is also passed through oTrnKrd.lTrnKrdGL before Klickad tests it.
                nX = e.X - drawObjects(nIndex).lxstart
                nZ = e.Y - drawObjects(nIndex).lzstart
                If drawObjects(nIndex).bTransform Then
                    cyraDex.Construction.oTrnKrd.lTrnKrdGL(nX, nZ)
                End If
                If drawObjects(nIndex).Klickad(nX, nZ) Then
                    ' The kind of object picks the dialog: a beam opens the span lengths, a
                    ' support opens its node found by Id, and a load opens its force with a delete
                    ' button.
                    If drawObjects(nIndex).bBalk Then
                        cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgFaltLengder, e.X, e.Y)
                        Modifierad()
                    ElseIf drawObjects(nIndex).bUpplag Then
                        dlgBrytpunkt.node = clsNodeFile.List(drawObjects(nIndex).Id)
                        cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgBrytpunkt, e.X, e.Y)
                        ' Copies the node's Modifierad flag to NodeList, so CheckModifierad in the
                        ' next call can see the edit.
                        cyraDex.Construction.NodeList.Modifierad = dlgBrytpunkt.node.Modifierad
                        Modifierad()
                    ElseIf drawObjects(nIndex).bLast Then
                        dlgKraft.Force = clsForceFile_bas.List(drawObjects(nIndex).Id)
                        dlgKraft.DeleteButton_Visible = True
                        cyraDex.frm.ShowDlgMouse(Me, pictGrafik, dlgKraft, e.X, e.Y)
                        ' Deletion happens after the dialog closes, by the object's Id. Modifierad
                        ' then redraws without the deleted load.
                        If dlgKraft.Delete Then
                            cyraDex.Construction.Load.ForceList.Delete(drawObjects(nIndex).Id)
                        End If
                        Modifierad()
                    End If
                    ' Only the first hit is handled. Modifierad may also have rebuilt drawObjects,
                    ' so the loop must not go on with the old index.
                    Exit For
                End If
            Next
        End If
    End Sub

    Private Sub pictGrafik_MouseMove(sender As PictureBox, e As MouseEventArgs) Handles pictGrafik.MouseMove
        ' Static values keep the last position between calls, so the model call and cursor change
        ' are skipped while the mouse reports the same point. With the start value 0,0, a first
        ' event at 0,0 is skipped too.
        Static nX As Integer = 0
        Static nY As Integer = 0
        Dim bKlickad As Boolean

        If nX <> e.X Or nY <> e.Y Then
            nX = e.X
            nY = e.Y
            ' Construction.MouseMove supplies the tooltip text, and bKlickad is read back after
            ' the call to choose the hand cursor over a clickable object.
            ToolTipText.SetToolTip(pictGrafik, cyraDex.Construction.MouseMove(e.X, e.Y, drawObjects, bKlickad))
            If bKlickad Then
                Me.Cursor = Cursors.Hand
            Else
                Me.Cursor = Cursors.Default
            End If
        End If

        ' The message label is refreshed on every move, even when the position did not change.
        UpdateTextTooltip()
    End Sub
    Private Sub mnuRedigera_Lastkombinationr_Click(sender As Object, e As EventArgs) Handles mnuRedigera_Lastkombinationr.Click
        cyraDex.frm.ShowDlgModal(Me, dlgLastKomb)
        Modifierad()
    End Sub

    Private Sub mnuIndata_Material_Click(sender As Object, e As EventArgs) Handles mnuIndata_Material.Click
        ' The dialog gets the model's Section before it opens.
        dlgTvarsnittSta.matt = cyraDex.Construction.Section
        cyraDex.frm.ShowDlgModal(Me, dlgTvarsnittSta)
        Modifierad()
    End Sub

    Private Sub mnuIndata_UtskriftsVal_Click(sender As Object, e As EventArgs) Handles mnuResultat_Utskriftsalternativ.Click
        cyraDex.frm.ShowDlgModal(Me, dlgUtskriftsVal)
    End Sub

    Private Sub mnuIndata_Guiden_Click(sender As Object, e As EventArgs) Handles mnuIndata_Guiden.Click
        Guiden()
    End Sub

    ''' <summary>
    ''' Steps through a guide of three dialogs: basic data, section and loads. The loop runs while
    ''' the step is 1 to 3, so Previous on step 1 gives 0 and Next on step 3 gives 4, and either
    ''' ends it. Break leaves at once.
    ''' </summary>
    Private Sub Guiden()
        Dim nIndata As Integer = 1
        ' Kept across iterations. When a step shows no dialog for the current load type, the
        ' previous step's status is reused: with Travers, an eNext from step 1 carries through
        ' steps 2 and 3 to 4 and ends the guide.
        Dim enumDlgstatus As enumDialogStatus

        cyraDex.frm.BeginGuide()
        While nIndata > 0 And nIndata < 4
            m_bEnableMouseMove = False
            Select Case nIndata
                Case 1
                    cyraDex.frm.ShowDlgModal(Me, dlgGrunddata)
                    enumDlgstatus = dlgGrunddata.Status
                    VisaTravers(cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.Travers)
                    VisaLaster(Not cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.Bridge)
                Case 2
                    Select Case cyraDex.Construction.Load.BeamLoadTypes
                        Case enumBeamLoadTypes.RoofBeam, enumBeamLoadTypes.FloorBeam

                            dlgTvarsnittSta.matt = cyraDex.Construction.Section
                            cyraDex.frm.ShowDlgModal(Me, dlgTvarsnittSta)
                            enumDlgstatus = dlgTvarsnittSta.Status
                        Case Else
                    End Select
                Case 3
                    Select Case cyraDex.Construction.Load.BeamLoadTypes
                        Case enumBeamLoadTypes.RoofBeam
                            cyraDex.frm.ShowDlgModal(Me, dlgTakLaster)
                            enumDlgstatus = dlgTakLaster.Status
                        Case enumBeamLoadTypes.SnowLocal
                            cyraDex.frm.ShowDlgModal(Me, dlgSnoficka)
                            enumDlgstatus = dlgSnoficka.Status
                        Case enumBeamLoadTypes.FloorBeam
                            cyraDex.frm.ShowDlgModal(Me, dlgBjalklag)
                            enumDlgstatus = dlgBjalklag.Status
                    End Select
            End Select
            ' Each step is followed by Modifierad, so the drawing reflects the step's input before
            ' the next dialog opens.
            m_bEnableMouseMove = True
            Modifierad()
            Select Case enumDlgstatus
                Case enumDialogStatus.ePrevious
                    nIndata = nIndata - 1
                Case enumDialogStatus.eNext
                    nIndata = nIndata + 1
                Case enumDialogStatus.eBreak
                    Exit While
            End Select
        End While
        ' EndGuide runs on every way out of the loop, including Break.
        cyraDex.frm.EndGuide()
    End Sub

    ''' <summary>
    ''' Dispatches on the item's Name string, so these cases must match the names used in the
    ''' designer. Unmatched items do nothing here.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' ToolStripButtons
        Select Case e.ClickedItem.Name
            Case "buttonOpen"
                OpenFile()
            Case "buttonSave"
                cyraDex.RecentFiles.SaveInputfile()
                cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
            Case "buttonPrint"
                PreViewReport()
            Case "buttonGuiden"
                Guiden()
            Case "buttonPunktLast"
                mnuAddKraft_Click(clsForce_bas.enumForceType.Punktkraft)
            Case "buttonPunktMoment"
                mnuAddKraft_Click(clsForce_bas.enumForceType.Punktmoment)
            Case "buttonUtbreddLast"
                mnuAddKraft_Click(clsForce_bas.enumForceType.Jamtutbredd)
            Case "buttonTrapetzLast"
                mnuAddKraft_Click(clsForce_bas.enumForceType.Trapets)
            Case "buttonTraversMoveLeft"
                ' Moves only for the Travers load type: -1 moves one step left and 1 one step
                ' right, and each move requests a recalculation.
                If cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.Travers Then
                    cyraDex.Construction.Travers.MoveTravers(-1)
                    Modifierad(True)
                End If
            Case "buttonTraversMoveRight"
                If cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.Travers Then
                    cyraDex.Construction.Travers.MoveTravers(1)
                    Modifierad(True)
                End If
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' A new force gets the type of the clicked button. The delete button is hidden because the
    ''' force is not yet in the list, and the force is added only when the dialog sets SetNewForce.
    ''' </summary>
    Private Sub mnuAddKraft_Click(e As clsForce_bas.enumForceType)
        dlgKraft.Force = New clsForce()

        dlgKraft.Force.Typ = e
        dlgKraft.DeleteButton_Visible = False
        cyraDex.frm.ShowDlgModal(Me, dlgKraft)
        If dlgKraft.SetNewForce Then
            cyraDex.Construction.Load.ForceList.add(dlgKraft.Force)
            Modifierad()
        End If
    End Sub
    Private Sub mnuResult_Lastkombinationer_Click(sender As Object, e As EventArgs) Handles mnuResultat_Lastkombinationer.Click
        cyraDex.frm.ShowDlgModal(Me, dlgBelastning)
    End Sub
    Private Sub mnuResultat_Diagram_Click(sender As Object, e As EventArgs) Handles mnuResultat_Diagram.Click
        cyraDex.frm.ShowDiagram(Me, frmDiagram)
    End Sub
    Private Sub mnuResultat_Rapport_Click(sender As Object, e As EventArgs)
        cyraDex.Construction.Calculate.ReportType = enumReportType.eRapport
        PreViewReport()
    End Sub

    ''' <summary>
    ''' Switches the shared graphics to printer mode with pages 1 to 3 before the preview.
    ''' DrawGraphics switches back to eBeam on its next call.
    ''' </summary>
    Private Sub PreViewReport()
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinter
            .PageNumbers = New List(Of Integer) From {1, 2, 3}
        End With
        synolorPrintPreviewDialog.PreViewReport(Me)
    End Sub

    Private Sub mnuHjalp_Om_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Om.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub

    Private Sub mnuHjalp_Arende_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Arende.Click
        cyraDex.frm.ShowDlgModal(Me, dlgArende)
    End Sub

    Private Sub mnuDimensionera_SnittkrafterSkv_Click(sender As Object, e As EventArgs) Handles mnuDimensionera_SnittkrafterSkv.Click
        cyraDex.frm.ShowDlgModal(Me, dlgSnittkrafter_skv)
    End Sub

    Private Sub mnuDimensionera_Balkdimension_Click(sender As Object, e As EventArgs) Handles mnuDimensionera_Betong.Click
        cyraDex.frm.ShowDlgModal(Me, dlgValBetongDim)
    End Sub

    Private Sub mnuResultat_Rapportstatik_Click(sender As Object, e As EventArgs) Handles mnuResultat_Rapportstatik.Click
        PreViewReport()
    End Sub

    Private Sub mnuRedigera_LasterBeskrivning_Click(sender As Object, e As EventArgs) Handles mnuRedigera_LasterBeskrivning.Click
        cyraDex.frm.ShowDlgModal(Me, dlgLastnrText)
        Modifierad()
    End Sub

    Private Sub mnuRedigera_LastkombinationerBeskrivning_Click(sender As Object, e As EventArgs) Handles mnuRedigera_LastkombinationerBeskrivning.Click
        cyraDex.frm.ShowDlgModal(Me, dlgLastKombText)
        Modifierad()
    End Sub

    Private Sub mnuHjalp_Användarmanual_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Användarmanual.Click

        cyraDex.Info.ManualWebService()

    End Sub

    Private Sub mnuHjalp_Licens_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Licens.Click
        cyraDex.frm.ShowDlgModal(Me, dlgLicens)
        ' The caption and status bar are refreshed because the license dialog can change the
        ' license state they show.
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
    End Sub

    Private Sub mnuTravers_Placering_Click(sender As Object, e As EventArgs) Handles mnuTravers_Placering.Click
        ' This menu item and the other traverse items are enabled only through VisaTravers, when
        ' the load type is Travers.
        cyraDex.frm.ShowDlgModal(Me, dlgTravers)
    End Sub

    Private Sub mnuTravers_Upplagsreaktioner_Click(sender As Object, e As EventArgs) Handles mnuTravers_Upplagsreaktioner.Click
        cyraDex.Construction.Travers.Reactions2csv()
    End Sub

    Private Sub mnuTravers_Snittkrafter_Click(sender As Object, e As EventArgs) Handles mnuTravers_Snittkrafter.Click
        cyraDex.Construction.Travers.SectionsForces2csv()
    End Sub

    Private Sub mnuTravers_SnittkrafterMaxmin_Click(sender As Object, e As EventArgs) Handles mnuTravers_SnittkrafterMaxmin.Click
        cyraDex.Construction.Travers.MmaxMminForces()
    End Sub

    Private Sub frmMain_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Saves the window size on a normal close. Exit through the menu saves it itself before
        ' End.
        cyraDex.frm.MeSetSize(Me)
    End Sub

    Private Sub mnuResultat_KopieraTillKlippbordet_Click(sender As Object, e As EventArgs) Handles mnuResultat_KopieraTillKlippbordet.Click
        ' When support reactions are available, their text goes to the clipboard. Otherwise the
        ' picture box image is copied.
        If cyraDex.Construction.bUpplagsReaktioner Then
            Clipboard.SetText(cyraDex.Construction.UpplagsReaktioner)
        Else
            cyraDex.frm.CopyToClipboard(Me.pictGrafik, 0)
        End If
    End Sub

End Class
