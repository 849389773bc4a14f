' Hosts the main window that shows a drawing of the loaded construction and routes every menu,
' toolbar and mouse action to the shared cyraDex state and its dialogs. Paint calls DrawGraphics,
' which has the construction refill drawObjects for the current zoom and size, and then plots each
' object; the mouse handlers hit-test that same list to show tooltips, change the cursor and open
' editors for the clicked bar, stirrup or geometry. After nearly every dialog, Modifierad rechecks
' the construction, repaints and calls EnableMenus, so menu and button states follow
' cyraDex.Construction.Valid. The zoom helper is created in Load and must exist before any paint
' or mouse event reads its offsets and scale.
Imports Eurocode

Public Class frmMain
    ''' <summary>
    ''' Filled by the construction's CreateMain during each paint and read by the paint loop and
    ''' both mouse handlers, so hit tests always use the objects from the most recent draw.
    ''' </summary>
    Dim drawObjects As New List(Of clsDrawObject)
    Dim ToolTipText As New ToolTip()

    ' Private vars
    Dim m_bReadSectionForces As Boolean = False
    ''' <summary>
    ''' Cleared by DrawGraphics while drawObjects is being rebuilt and set again at the end of
    ''' Paint, so MouseMove only hit-tests a complete list.
    ''' </summary>
    Dim m_bEnableMouseMove As Boolean = False
    ''' <summary>
    ''' Lets SetDlgBetong run its setup once; it is cleared after the first call.
    ''' </summary>
    Dim m_bSetDlgBetong As Boolean = True
    ''' <summary>
    ''' Selects the view: the exz branches hit-test drawObjects, the exy branch opens a calculation
    ''' dialog, and the clipboard copy passes a different mode number for each.
    ''' </summary>
    Dim eShowGraphics As enumShowGraphic = enumShowGraphic.exz


    ''' <summary>
    ''' Supplies the scale factor and image offsets used in Paint, DrawGraphics and both mouse
    ''' handlers; created in frmMain_Load.
    ''' </summary>
    Dim zoom As clsZoomPictureBox

    Dim openedFiled As Boolean = False


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.pictGrafik.BackColor = Color.Beige

        Me.Text = Application.ProductName
        ' Runs the license check as part of construction, before the form is first shown.
        cyraDex.frm.CheckLicensStatus(Me, My.Forms.dlgLicens)

    End Sub

    Private Sub InitMessageLabel()
        ' Matching the picture box background makes the message label blend into the drawing area.
        Label1.BackColor = pictGrafik.BackColor
        Label1.ForeColor = Color.DarkBlue
        Label1.Font = New System.Drawing.Font("Segoe UI", 9, FontStyle.Regular)
        Label1.Text = ""

    End Sub

    Private Sub UpdateTextTooltip()
        ' Mirrors the construction's current tooltip message into the label; MouseMove calls this
        ' on every event, even when the hit test is skipped.
        Label1.Text = cyraDex.Construction.ToolTipMsg
    End Sub

    Private Sub pictGrafik_Paint(sender As Object, e As PaintEventArgs) Handles pictGrafik.Paint

        ' Order matters here: the scale transform is set before DrawGraphics rebuilds drawObjects,
        ' and each object is then plotted through that transform.
        e.Graphics.Clear(Color.LightGray)
        zoom.ScaleTransform(e.Graphics)

        DrawGraphics()

        For Each dro As clsDrawObject In drawObjects
            dro.Plot(e.Graphics, True)
        Next
        ' Drawing is finished, so the mouse handlers may now use drawObjects again.
        m_bEnableMouseMove = True

    End Sub


    Public Sub ReadFile()

        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgLasSnittkrafter)

    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        cyraDex.frm.MeGetSize(Me)
        EnableMenus()

        ' put these lines at the end of "Form1__Load" event:
        zoom = New clsZoomPictureBox(Me.pictGrafik, Me.PictureBoxHolderPanel)
        ' The zoom helper is created after EnableMenus; the Invalidate below then triggers the
        ' first paint with a valid zoom.
        zoom.InitializeMouseHandlers()
        pictGrafik.Invalidate()

        ' The language menu and its separator are hidden at start-up; the language handlers stay
        ' wired but are not reachable from the menu while hidden.
        ShowLanguageMenu(False)
    End Sub

    Public Sub SetDlgBetong()
        ' Only the first call marks the three edges (eok, euk, ebyg) in the material dialog; later
        ' calls from the guide or menu leave the user's choices untouched.
        If m_bSetDlgBetong Then
            dlgBetong.SetArmeringKantMed(enumKant.eok, True)
            dlgBetong.SetArmeringKantMed(enumKant.euk, True)
            dlgBetong.SetArmeringKantMed(enumKant.ebyg, True)
            m_bSetDlgBetong = False
        End If

    End Sub

    Property ReadSectionForces() As Boolean
        Get
            Return m_bReadSectionForces
        End Get
        Set(value As Boolean)
            m_bReadSectionForces = value
        End Set
    End Property


    ''' <summary>
    ''' Although named ResizeEnd, this handles Resize, so it runs on every size step and keeps the
    ''' drawing 40 pixels narrower and 100 pixels shorter than the form.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(sender As Object, e As EventArgs) Handles Me.Resize

        pictGrafik.Width = Me.Width - 40
        pictGrafik.Height = Me.Height - 100

        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, cyraDex.Construction.ReadBrigadeFile.FileName)
        pictGrafik.Invalidate()
    End Sub

    Private Sub DrawGraphics()

        Dim BilderWidth As Int32
        Dim BilderHeight As Int32

        BilderWidth = pictGrafik.Width
        BilderHeight = pictGrafik.Height


        ' Blocks mouse hit tests until Paint has plotted the rebuilt list.
        m_bEnableMouseMove = False

        ' Nothing is drawn for an invalid construction; otherwise the picture size, zoom offsets
        ' (rounded to integers) and zoom factor are passed so the construction can refill
        ' drawObjects in screen terms.
        If cyraDex.Construction.Valid Then cyraDex.Construction.Graphics.CreateMain(eShowGraphics, BilderWidth, BilderHeight, CInt(zoom.Imgx), CInt(zoom.Imgy), zoom.zoom, drawObjects)

    End Sub


    ''' <summary>
    ''' Common follow-up after any edit: rechecks the construction (with a full recalculation when
    ''' bReCalc is True), schedules a repaint and refreshes which menus are enabled. The wait cursor
    ''' is only shown during the check itself.
    ''' </summary>
    Private Sub Modifierad(Optional bReCalc As Boolean = False)

        Me.Cursor = Cursors.WaitCursor
        cyraDex.Construction.CheckModifierad(bReCalc)
        Me.Cursor = Cursors.Default

        Me.pictGrafik.Invalidate()

        ' Enable / disable menus depending on valid data
        Me.EnableMenus()

    End Sub
    Private Sub mnuArkiv_OpenFil_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Open.Click

        OpenFile()


    End Sub

    Private Sub OpenFile()

        ' The status bar is updated with the new file name before Modifierad redraws and
        ' re-enables menus; the zoom is reset last so the new drawing starts unzoomed.
        Me.Cursor = Cursors.WaitCursor
        cyraDex.OpenInputfile()

        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, cyraDex.Construction.ReadBrigadeFile.FileName)

        Modifierad()

        zoom.reset()

    End Sub

    Private Sub mnuArkiv_Save_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Save.Click

        SaveFile()

    End Sub

    Private Sub SaveFile()

        cyraDex.SaveInputfile()

    End Sub


    Private Sub mnuArkiv_SaveAs_Click(sender As Object, e As EventArgs) Handles mnuArkiv_SaveAs.Click

        ' The caption is refreshed after Save As so it shows the file name now in use.
        cyraDex.SaveAsInputfile()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, cyraDex.Construction.ReadBrigadeFile.FileName)

    End Sub

    Private Sub mnuArkiv_Information_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Information.Click

        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgInformation)

    End Sub


    Private Sub mnuArkiv_Exit_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Exit.Click

        End


    End Sub

    Private Sub mnuIndata_Guiden_Click(sender As Object, e As EventArgs) Handles mnuIndata_Guiden.Click

        Guiden()

    End Sub

    ''' <summary>
    ''' Walks the user through six input dialogs in order; each dialog's Status moves the step back,
    ''' forward or ends the guide.
    ''' </summary>
    Private Sub Guiden()

        ' Steps from one form to another.
        Dim i As Integer = 1
        Dim result As enumDialogStatus

        cyraDex.frm.BeginGuide()

        ' The loop ends when step 1 returns ePrevious (i becomes 0), step 6 returns eNext (i
        ' becomes 7) or any step returns eBreak; any other status leaves i unchanged and shows the
        ' same dialog again.
        Do While i > 0 And i < 7

            Select Case i

                Case (1)

                    Me.SetDlgBetong()
                    cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgGrunddata)
                    ' The construction is initialised right after the basic data dialog, so the
                    ' later steps work on data built from it.
                    cyraDex.Construction.initialize()
                    result = dlgGrunddata.Status

                Case (2)

                    Me.SetDlgBetong()
                    cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgBetong)
                    result = dlgBetong.Status

                Case (3)

                    ' The current cross-section is handed to the dialog before it opens, so it
                    ' edits the construction's own cross-section data.
                    dlgTvarsnitt.Tvarsnitt = cyraDex.Construction.Tvarsnitt
                    cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgTvarsnitt)
                    result = dlgTvarsnitt.Status

                Case 4

                    ' When cross-section variations are disabled, result keeps the previous step's
                    ' status: arriving with eNext from step 3 moves on to 5, and arriving with
                    ' ePrevious from step 5 moves back to 3. The enabled state is the one set by
                    ' the last EnableMenus call, which is not rerun inside the guide.
                    If mnuInput_CrossSectionVariations.Enabled Then
                        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgGeometri)
                        result = dlgGeometri.Status
                    End If
                Case 5
                    cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgParam)
                    result = dlgParam.Status

                Case 6

                    cyraDex.frm.ShowDlgModal(Me, dlgAntalJarnPerLager)
                    result = My.Forms.dlgAntalJarnPerLager.Status

            End Select

            Select Case result

                Case enumDialogStatus.ePrevious
                    i -= 1

                Case enumDialogStatus.eNext
                    i += 1

                Case enumDialogStatus.eBreak
                    Exit Do

            End Select

        Loop

        cyraDex.frm.EndGuide()
        ' One Modifierad after the whole guide rechecks, redraws and updates the menus for
        ' everything entered.
        Modifierad()

    End Sub


    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        ' Toolbar items are matched by their Name, so each case must use the name of the
        ' corresponding button.
        Select Case e.ClickedItem.Name

            Case (buttonOpen.Name)

                OpenFile()
            Case (buttonSave.Name)

                SaveFile()
            Case (buttonPrint.Name)

                PreViewReport()
            Case (buttonGuiden.Name)

                Guiden()
            Case (buttonGenerateRebars.Name)

                mnuGenAsBojning()
                Modifierad()
            Case (buttonArrangeRebars.Name)

                cyraDex.frm.ShowDiagram(Me, My.Forms.frmAsDiagram)
                Modifierad()
            Case (buttonArrangeStirrups.Name)
                cyraDex.frm.ShowDiagram(Me, My.Forms.frmSkjuvarmeringsbehov)
                Modifierad()
            Case (buttonDwg.Name)

                cyraDex.Construction.ShowDxf()

            Case (buttonReCalc.Name)

                ' A full recalculation is requested, then DrawGraphics rebuilds drawObjects right
                ' away in addition to the repaint scheduled by Modifierad.
                Modifierad(True)
                DrawGraphics()
            Case (buttonShearDimParam.Name)

                ' The dialog receives the current reinforcement's shear dimensioning list before
                ' it is shown, then Modifierad picks up the changes.
                dlgSheardim.ShearDimList = cyraDex.Construction.CurrentReinforcment.ShearDimList
                cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgSheardim)
                Modifierad()
        End Select

    End Sub

    Private Sub mnuGrunddata_Click(sender As Object, e As EventArgs) Handles mnuGrunddata.Click
        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgGrunddata)
        ' Unlike the other input menus, this reinitialises the construction but does not call
        ' Modifierad.
        cyraDex.Construction.initialize()
    End Sub

    Private Sub mnuGenAsBojning()

        ' Skipped entirely for an invalid construction; the bending reinforcement diagram is
        ' opened only when the dialog reports that it generated reinforcement.
        If cyraDex.Construction.Valid Then

            dlgGenAsBojning.asbojning = cyraDex.Construction.CurrentReinforcment.AsBending

            cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgGenAsBojning)

            If My.Forms.dlgGenAsBojning.Generated Then
                cyraDex.frm.ShowDiagram(Me, My.Forms.frmAsDiagram)
            End If

        End If
    End Sub

    Private Sub mnuAvkortning_Click()
        If cyraDex.Construction.Valid Then

            dlgAsBojning.AsBending = cyraDex.Construction.CurrentReinforcment.AsBending
            cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgAsBojning)
            Modifierad()
        End If
    End Sub

    Private Sub mnuInlagdSkjuvarmering_Click()

        If cyraDex.Construction.Valid Then

            dlgAsSkjuvning.AsSkjuvning = cyraDex.Construction.CurrentReinforcment.AsShear
            cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgAsSkjuvning)
            Modifierad()
        End If

    End Sub



    Private Sub mnuHelp_About_Click(sender As Object, e As EventArgs) Handles mnuHelp_About.Click

        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgAbout)
        pictGrafik.Invalidate()

    End Sub

    Private Sub mnuHelp_Support_Click(sender As Object, e As EventArgs) Handles mnuHelp_Support.Click
        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgArende)

    End Sub

    Private Sub PreViewReport()
        ' The graphics are switched to printer output and prepared from the current reinforcement
        ' before the preview dialog renders the report.
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinter
            .InitDiagram(cyraDex.Construction.CurrentReinforcment)
        End With


        synolorPrintPreviewDialog.PreViewReport(Me, 10)

    End Sub

    Private Sub mnuInput_MaterialProperties_Click(sender As Object, e As EventArgs) Handles mnuInput_MaterialProperties.Click

        SetDlgBetong()
        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgBetong)
        Modifierad()

    End Sub

    Private Sub mnuInput_CrossSection_Click(sender As Object, e As EventArgs) Handles mnuInput_CrossSection.Click
        dlgTvarsnitt.Tvarsnitt = cyraDex.Construction.Tvarsnitt
        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgTvarsnitt)
        Modifierad()

    End Sub

    Private Sub mnuInput_CrossSectionVariations_Click(sender As Object, e As EventArgs) Handles mnuInput_CrossSectionVariations.Click

        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgGeometri)
        Modifierad()

    End Sub

    Private Sub mnuInput_Parameters_Click(sender As Object, e As EventArgs) Handles mnuInput_Parameters.Click

        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgParam)
        Modifierad()

    End Sub

    Private Sub mnuInput_RebarLayers_Click(sender As Object, e As EventArgs) Handles mnuInput_RebarLayers.Click

        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgAntalJarnPerLager)
        Modifierad()

    End Sub


    Private Sub mnuSectionForces_ULS_Bending_Click(sender As Object, e As EventArgs) Handles mnuSectionForces_ULS_Bending.Click

        ' The dialog is handed the force object of the chosen load case before it opens; the same
        ' dialog instance is reused for ULS bending, SLS crack control and SLS crack width, each
        ' time with a different force object.
        My.Forms.dlgSectionForces.force = cyraDex.Construction.ULSBending.Force 'Set parameter, then call.
        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgSectionForces)
        Modifierad()

    End Sub


    Private Sub mnuSectionForces_ULS_Shear_Click(sender As Object, e As EventArgs) Handles mnuSectionForces_ULS_Shear.Click
        My.Forms.dlgKrafterSkjuv.force = cyraDex.Construction.ULSShear.Force  'Set parameter, then call.
        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgKrafterSkjuv)
        Modifierad()

    End Sub


    Private Sub mnuSectionForces_SLS_CrackControl_Click(sender As Object, e As EventArgs) Handles mnuSectionForces_SLS_CrackControl.Click

        My.Forms.dlgSectionForces.force = cyraDex.Construction.SLSCrackControl.Force  'Set parameter, then call.

        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgSectionForces)
        Modifierad()

    End Sub

    Private Sub mnuSectionForces_SLS_CrackWidth_Bending_Click(sender As Object, e As EventArgs) Handles mnuSectionForces_SLS_CrackWidth.Click

        My.Forms.dlgSectionForces.force = cyraDex.Construction.SLSCrackWidth.Force  'Set parameter, then call.
        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgSectionForces)
        Modifierad()

    End Sub

    Private Sub mnuSectionForces_ReductionOverSupport_Click(sender As Object, e As EventArgs) Handles mnuSectionForces_ReductionOverSupport.Click
        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgSnittkraftReduktion)
        Modifierad()
    End Sub


    Private Sub mnuSectionForces_ReadSectionForces_XmlFormat_Click(sender As Object, e As EventArgs)


        ' Shows the section-force reading dialog, repaints and then updates the caption with the
        ' construction file name.
        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgLasSnittkrafter)
        pictGrafik.Invalidate()

        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, cyraDex.Construction.ReadBrigadeFile.FileName)
    End Sub

    Private Sub mnuResults_Bending_Reinforcement_Click(sender As Object, e As EventArgs) Handles mnuResults_Bending_Reinforcement.Click

        cyraDex.frm.ShowDiagram(Me, My.Forms.frmAsDiagram)

    End Sub

    Private Sub mnuResults_Bending_DesignForces_Click(sender As Object, e As EventArgs) Handles mnuResults_Bending_DesignForces.Click

        cyraDex.frm.ShowDiagram(Me, My.Forms.frmMomentKurvor)
    End Sub


    Private Sub mnuResults_Shear_ReinforcementSketch_Click(sender As Object, e As EventArgs) Handles mnuResults_Shear_ReinforcementSketch.Click

        ' The sketch file name is asked for first; the sketch is only drawn and written when the
        ' construction is valid and the returned path is not empty.
        Dim filePath As String = cyraDex.stdfrmFileNameGet("Sketch file", "Alla filer(*.dxf)|*.dxf")

        If cyraDex.Construction.Valid And filePath <> "" Then

            ' The file path must be set before Draw and writefile, which run in that order.
            cyraDex.Construction.ArmeringsSkiss.FilePath = filePath
            cyraDex.Construction.ArmeringsSkiss.Draw()
            cyraDex.Construction.ArmeringsSkiss.writefile()

        End If

    End Sub

    Private Sub mnuResults_Shear_Report_Click(sender As Object, e As EventArgs) Handles mnuResults_Report.Click

        PreViewReport()

    End Sub

    Private Sub mnuResults_Printsettings_Click(sender As Object, e As EventArgs) Handles mnuResults_Printsettings.Click
        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgUtskriftsVal)
    End Sub

    Private Sub mnuResults_Bending_ReinforcementSpecification_Click(sender As Object, e As EventArgs) Handles mnuResults_Bending_ReinforcementSpecification.Click
        cyraDex.frm.ShowDiagram(Me, My.Forms.frmBojArmeringsSpec)
    End Sub

    Private Sub mnuResults_Shear_DesignForces_Click(sender As Object, e As EventArgs) Handles mnuResults_Shear_DesignForces.Click
        cyraDex.frm.ShowDiagram(Me, My.Forms.frmSkjuvning)

    End Sub

    Private Sub mnuResults_Shear_Reinforcement_Click(sender As Object, e As EventArgs) Handles mnuResults_Shear_Reinforcement.Click
        cyraDex.frm.ShowDiagram(Me, My.Forms.frmSkjuvarmeringsbehov)
    End Sub

    Private Sub mnuHelp_License_Click(sender As Object, e As EventArgs) Handles mnuHelp_License.Click
        ' A new license dialog instance is created each time; the caption is refreshed afterwards
        ' so it reflects any license change.
        Dim dlgLic As New dlgLicens()
        cyraDex.frm.ShowDlgModal(Me, dlgLic)
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, cyraDex.Construction.ReadBrigadeFile.FileName)
    End Sub

    Private Sub mnuHelp_Language_Svenska_Click(sender As Object, e As EventArgs) Handles mnuHelp_Language_Svenska.Click
        ' EnableMenus runs again after the language change so enabled states are reapplied to the
        ' menus.
        cyraDex.Construction.Language.ChangeLanguage(Me, "sv")
        EnableMenus()

    End Sub

    Private Sub mnuHelp_Language_English_Click(sender As Object, e As EventArgs) Handles mnuHelp_Language_English.Click
        cyraDex.Construction.Language.ChangeLanguage(Me, "en")
        EnableMenus()
    End Sub


    Private Sub mnuHelp_Manual_Click(sender As Object, e As EventArgs) Handles mnuHelp_Manual.Click
        cyraDex.Info.ManualWebService()
    End Sub


    Private Sub EnableMenus()

        ' Result menus and most toolbar buttons follow Valid; Open and the guide are always
        ' enabled so a file can be opened or data entered from scratch.
        Dim bvalid As Boolean = cyraDex.Construction.Valid
        mnuResults_Bending_Reinforcement.Enabled = bvalid
        mnuResults_Bending_DesignForces.Enabled = bvalid
        mnuResults_Report.Enabled = bvalid
        mnuResults_Bending_ReinforcementSpecification.Enabled = bvalid

        mnuResults_Shear_DesignForces.Enabled = bvalid
        mnuResults_Shear_Reinforcement.Enabled = bvalid
        mnuResults_Shear_Reinforcement.Enabled = bvalid

        mnuResults_Shear_ReinforcementSketch.Enabled = bvalid


        buttonOpen.Enabled = True
        buttonSave.Enabled = bvalid
        buttonPrint.Enabled = bvalid
        buttonGuiden.Enabled = True

        buttonGenerateRebars.Enabled = bvalid
        buttonArrangeRebars.Enabled = bvalid
        buttonArrangeStirrups.Enabled = bvalid

        buttonDwg.Enabled = bvalid
        buttonShearDimParam.Enabled = bvalid

        ' These flags come from the construction's option values, so the cross-section variation
        ' and section-force menus appear only for the features that are switched on.
        mnuInput_CrossSectionVariations.Enabled = cyraDex.Construction.omGeometri.Value


        mnuSectionForces_ULS_Bending.Enabled = True
        mnuSectionForces_ULS_Shear.Enabled = cyraDex.Construction.omKrafterSkjuv.Value
        mnuSectionForces_SLS_CrackControl.Enabled = cyraDex.Construction.omSLSCrackControl.Value
        mnuSectionForces_SLS_CrackWidth.Enabled = cyraDex.Construction.omSLSCrackWidth.Value

        ' The support reduction menu is enabled only when at least one force reduction entry
        ' exists.
        mnuSectionForces_ReductionOverSupport.Enabled = (cyraDex.Construction.ForceReduction.list.Count > 0)

    End Sub

    Private Sub ShowLanguageMenu(show As Boolean)
        mnuHelp_Language.Visible = show
        mnuHelp_LanguageSeparator.Visible = show
    End Sub


    Private Sub pictGrafik_MouseMove(sender As PictureBox, e As MouseEventArgs) Handles pictGrafik.MouseMove

        ' Static values keep the last mouse position between events, so repeated events at the
        ' same pixel skip the tooltip and hit test.
        Static old_x As Int32 = 0
        Static old_y As Int32 = 0

        Dim found As Boolean

        If m_bEnableMouseMove Then

            If old_x <> e.X Or old_y <> e.Y Then

                old_x = e.X
                old_y = e.Y
                ToolTipText.SetToolTip(Me.pictGrafik, cyraDex.Construction.MouseMove(e.X, e.Y, drawObjects))

                If eShowGraphics = enumShowGraphic.exz Then
                    ' Objects are tested from last to first, so the object plotted last (on top)
                    ' wins; the loop stops at the first hit.
                    For i As Integer = drawObjects.Count - 1 To 0 Step -1
                        ' The mouse position is divided by the zoom factor and the object's start
                        ' is subtracted to get object-local coordinates; for example X 300 at zoom
                        ' 2 with lxstart 50 gives 300 / 2 - 50 = 100.
                        Dim lx As Int32 = e.X / zoom.zoom - drawObjects.Item(i).lxstart
                        Dim lz As Int32 = e.Y / zoom.zoom - drawObjects.Item(i).lzstart
                        ' Objects drawn with a transform get the local point passed through their
                        ' TrnKrd, turning it into the object's own coordinates before the hit
                        ' test.
                        If drawObjects.Item(i).bTransform Then
                            drawObjects.Item(i).TrnKrd.lTrnKrdGL(lx, lz)
                        End If
                        If drawObjects.Item(i).Klickad(lx, lz) Then
                            ' The hand cursor is shown only for clickable kinds: reinforcement
                            ' bars, stirrups and geometry.
                            found = drawObjects.Item(i).bArmJarn Or drawObjects.Item(i).bBygel Or drawObjects.Item(i).bGeometri
                            Exit For
                        End If
                    Next
                End If

                If found Then

                    Me.Cursor = Cursors.Hand

                Else

                    Me.Cursor = Cursors.Default

                End If
            End If
        End If
        UpdateTextTooltip()
    End Sub

    Private Sub pictGrafik_MouseEnter(sender As Object, e As EventArgs) Handles pictGrafik.MouseEnter
        pictGrafik.FindForm()

    End Sub

    ''' <summary>
    ''' Right-click only. Hit-testing repeats the MouseMove steps (reverse order, zoom scaling,
    ''' optional transform), but this handler does not check m_bEnableMouseMove.
    ''' </summary>
    Private Sub pictGrafik_MouseDown(sender As PictureBox, e As MouseEventArgs) Handles pictGrafik.MouseDown

        Dim lxNew As Int32 = e.X
        Dim lzNew As Int32 = e.Y


        If e.Button = MouseButtons.Right Then

            Select Case eShowGraphics

                Case enumShowGraphic.exz

                    For i As Int16 = drawObjects.Count - 1 To 0 Step -1

                        lxNew = e.X / zoom.zoom - drawObjects.Item(i).lxstart
                        lzNew = e.Y / zoom.zoom - drawObjects.Item(i).lzstart

                        ' Translate if neccessary
                        If drawObjects.Item(i).bTransform Then
                            drawObjects.Item(i).TrnKrd.lTrnKrdGL(lxNew, lzNew)
                        End If


                        If drawObjects.Item(i).Klickad(lxNew, lzNew) Then

                            If drawObjects.Item(i).bArmJarn Then

                                ' The clicked bar's entry is loaded by Id into the current bending
                                ' data, edited in a dialog placed at the mouse, then saved by the
                                ' same Id through the first entry of ListOfReinforcement before
                                ' Modifierad refreshes.
                                cyraDex.Construction.CurrentReinforcment.AsBending.BendingList.Load(drawObjects.Item(i).Id)

                                dlgArmeringsJarn.AsBending = cyraDex.Construction.CurrentReinforcment.AsBending

                                cyraDex.frm.ShowDlgMouse(Me, pictGrafik, My.Forms.dlgArmeringsJarn, e.X, e.Y)

                                cyraDex.Construction.ListOfReinforcement(0).AsBending.BendingList.Save(drawObjects.Item(i).Id)

                                Modifierad()
                            ElseIf drawObjects.Item(i).bBygel Then
                                ' Same load, edit, save sequence for a stirrup; the dialog also
                                ' receives the stirrup's Id.
                                cyraDex.Construction.CurrentReinforcment.AsShear.Data.Load(drawObjects.Item(i).Id)
                                dlgBygel.nr = drawObjects.Item(i).Id
                                dlgBygel.AsSkjuvning = cyraDex.Construction.CurrentReinforcment.AsShear
                                cyraDex.frm.ShowDlgMouse(Me, pictGrafik, My.Forms.dlgBygel, e.X, e.Y)
                                cyraDex.Construction.CurrentReinforcment.AsShear.Data.Save(drawObjects.Item(i).Id)
                                Modifierad()
                            ElseIf drawObjects.Item(i).bGeometri Then
                                ' The clicked local x position is stored and used to generate the
                                ' cross-section shown at that point; no Modifierad follows, since
                                ' only a view dialog opens.
                                cyraDex.Construction.CurrentReinforcment.AsShear.KlickadX = lxNew
                                cyraDex.Construction.GenereraTvarsnittVisa(lxNew)
                                cyraDex.frm.ShowDlgMouse(Me, pictGrafik, My.Forms.dlgTvarsnittVisa, e.X, e.Y)
                            End If
                            ' Only the topmost hit object is handled; the handler returns without
                            ' testing the rest.
                            Exit Sub
                        End If

                    Next

                Case enumShowGraphic.exy
                    ' In the exy view, no hit test is made; any right-click opens the calculation
                    ' dialog with the current geometry and then repaints.
                    My.Forms.dlgShowAsCalc.Geometry = cyraDex.Construction.Geometry
                    cyraDex.frm.ShowDlgMouse(Me, pictGrafik, My.Forms.dlgShowAsCalc, e.X, e.Y)
                    pictGrafik.Invalidate()

            End Select

        End If
    End Sub

    Private Sub mnuResults_CopyToClipboard_Click(sender As Object, e As EventArgs) Handles mnuResults_CopyToClipboard.Click

        ' The mode number passed to CopyToClipboard depends on the view: 0 for exz, 1 for exy;
        ' other views copy nothing.
        Select Case eShowGraphics
            Case enumShowGraphic.exz

                cyraDex.frm.CopyToClipboard(pictGrafik, 0)

            Case enumShowGraphic.exy

                cyraDex.frm.CopyToClipboard(pictGrafik, 1)

        End Select


    End Sub
End Class
