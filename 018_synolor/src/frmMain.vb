''' <summary>
''' Main window of the program: it keeps a list of draw objects, which DrawGraphics fills through
''' cyraDex.Construction.Graphics.Create and the Paint handler plots. Input dialogs are shown
''' modally, either one at a time from the menus or in sequence through the guide, and each is
''' followed by Modifierad. Modifierad recalculates the construction, enables the reinforcement menu
''' according to DisplayGraphics and redraws. File and licence actions go through cyraDex and then
''' refresh the caption and status bar.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' Shared between DrawGraphics, which refills it, and the Paint handler, which only reads it.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)
    Private ToolTipText As New ToolTip


    Sub New()


        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

        Me.pictGrafik.BackColor = Drawing.Color.Beige
        Me.Text = Application.ProductName

        ' Each of the three edge values is set with True on dlgBetong here, before that dialog is
        ' shown by the menu or the guide.
        dlgBetong.SetArmeringKantMed(enumKant.eok, True)
        dlgBetong.SetArmeringKantMed(enumKant.euk, True)
        dlgBetong.SetArmeringKantMed(enumKant.ebyg, True)

        cyraDex.frm.CheckLicensStatus(Me, dlgLicens)


    End Sub


    ''' <summary>
    ''' Paint only plots what is already in drawObjects, so changes to the input appear only after
    ''' DrawGraphics has refilled the list.
    ''' </summary>
    Private Sub pictGrafik_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pictGrafik.Paint

        e.Graphics.Clear(Color.LightGray)

        For Each d As clsDrawObject In drawObjects
            d.Plot(e.Graphics, True, False)
        Next

    End Sub

#Region " Drawing "

    ''' <summary>
    ''' Diagram must be set to ePaintMain before Create because PreViewReport switches the same
    ''' Graphics object to ePrinter. Invalidate then raises Paint, which plots the new list.
    ''' </summary>
    Private Sub DrawGraphics()
        Dim W As Integer = pictGrafik.Width
        Dim H As Integer = pictGrafik.Height

        ' Create Graphics
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePaintMain
        cyraDex.Construction.Graphics.Create(W, H, drawObjects, False)

        Me.pictGrafik.Invalidate()

    End Sub

#End Region


    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        cyraDex.frm.MeGetSize(Me)

        ' Stays disabled until Modifierad finds that DisplayGraphics is True.
        mnuResultat_Armeringsbehov.Enabled = False

        ' RecentFiles needs the form and the menu item before CreateOpenRecentList, so that the
        ' list is built into this menu.
        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = Me.mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With

    End Sub

    ''' <summary>
    ''' Handles Resize on every size change, not only at the end of a drag. The picture box keeps
    ''' fixed margins, so an 800 by 600 form gives a 760 by 500 drawing area, which is then redrawn
    ''' at that size.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(sender As Object, e As EventArgs) Handles Me.Resize


        pictGrafik.Width = Me.Width - 40
        pictGrafik.Height = Me.Height - 100

        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)

        DrawGraphics()

    End Sub
    ''' <summary>
    ''' Recalculates and redraws through Modifierad, then updates the caption and status bar.
    ''' </summary>
    Sub OpenRecentFile()

        Call Modifierad()

        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)

    End Sub


    Private Sub Modifierad()

        cyraDex.Construction.Modifierad()
        Me.mnuResultat_Armeringsbehov.Enabled = (cyraDex.Construction.DisplayGraphics)
        Call DrawGraphics()

    End Sub

    Private Sub mnuArkiv_OpenFil_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Open.Click

        ' Open file.
        Call OpenFile()


    End Sub
    ''' <summary>
    ''' DrawGraphics runs here and again inside Modifierad, so the final drawing reflects the
    ''' recalculated construction.
    ''' </summary>
    Private Sub OpenFile()

        cyraDex.RecentFiles.OpenInputfile()
        DrawGraphics()

        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)


        Modifierad()
    End Sub

    Private Sub mnuArkiv_Save_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Save.Click
        cyraDex.RecentFiles.SaveInputfile()

        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub



    Private Sub mnuArkiv_SaveAs_Click(sender As Object, e As EventArgs) Handles mnuArkiv_SaveAs.Click
        cyraDex.RecentFiles.SaveAsInputfile(Nothing)

        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub mnuArkiv_Information_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Information.Click
        cyraDex.frm.ShowDlgModal(Me, dlgInformation)
    End Sub

    Private Sub mnuArkiv_Exit_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Exit.Click
        End
    End Sub

    Private Sub buttonGuiden_Click(sender As Object, e As EventArgs) Handles buttonGuiden.Click
        Call Guiden()
    End Sub

    Private Sub mnuIndata_Guiden_Click(sender As Object, e As EventArgs) Handles mnuIndata_Guiden.Click
        Call Guiden()
    End Sub
    ''' <summary>
    ''' Steps 1 to 5 map to the five input dialogs. ePrevious on step 1 gives 0 and eNext on step 5
    ''' gives 6, and both end the loop. eBreak leaves at once, while any other status repeats the
    ''' same dialog. Modifierad runs after every dialog, whatever its status, so the drawing follows
    ''' each step.
    ''' </summary>
    Private Sub Guiden()
        Dim iStep As Integer = 1
        Dim status As enumDialogStatus

        cyraDex.frm.BeginGuide()

        Do While iStep > 0 And iStep < 6

            Select Case iStep

                Case 1
                    cyraDex.frm.ShowDlgModal(Me, dlgBetong)
                    status = dlgBetong.Status

                Case 2
                    ' The current cross-section is handed to the dialog before it opens, so the
                    ' dialog edits the construction's own section.
                    dlgSection.Section = cyraDex.Construction.Tvarsnitt
                    cyraDex.frm.ShowDlgModal(Me, dlgSection)
                    status = dlgSection.Status

                Case 3
                    cyraDex.frm.ShowDlgModal(Me, dlgAntalJarnPerLager)
                    status = dlgAntalJarnPerLager.Status

                Case 4
                    cyraDex.frm.ShowDlgModal(Me, dlgParam)
                    status = dlgParam.Status

                Case 5
                    cyraDex.frm.ShowDlgModal(Me, dlgSnittkrafter)
                    status = dlgSnittkrafter.Status
            End Select

            Call Modifierad()
            Select Case status
                Case enumDialogStatus.ePrevious
                    iStep -= 1

                Case enumDialogStatus.eNext
                    iStep += 1
                Case enumDialogStatus.eBreak
                    Exit Do
            End Select

        Loop

        cyraDex.frm.EndGuide()

    End Sub

    ''' <summary>
    ''' Items are matched by their Name string, so a renamed toolbar button no longer triggers its
    ''' action.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

        Select Case e.ClickedItem.Name

            Case "buttonOpen"
                Call OpenFile()

            Case "buttonSave"

                ' Saves through cyraDex.SaveInputfile directly, unlike the Save menu item, which
                ' goes through RecentFiles.
                cyraDex.SaveInputfile()

                cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)

            Case "buttonPrint"
                Call PreViewReport()

        End Select

    End Sub

    Private Sub mnuHjalp_Om_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Om.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub

    Private Sub mnuHjalp_Arende_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Arende.Click
        cyraDex.frm.ShowDlgModal(Me, dlgArende)
    End Sub

    ''' <summary>
    ''' Switches Graphics to printer output and chooses the pages: two when DisplayGraphics is True,
    ''' otherwise one. The next DrawGraphics call sets Diagram back to ePaintMain.
    ''' </summary>
    Private Sub PreViewReport()

        If cyraDex.Construction.DisplayGraphics Then

            With cyraDex.Construction.Graphics
                .Diagram = enumGraphics.ePrinter
                .PageNumbers = New List(Of Integer) From {1, 2}
            End With
        Else
            With cyraDex.Construction.Graphics
                .Diagram = enumGraphics.ePrinter
                .PageNumbers = New List(Of Integer) From {1}
            End With
        End If


        synolorPrintPreviewDialog.PreViewReport(Me, 10)

    End Sub

    ''' <summary>
    ''' Reachable only after Modifierad has enabled this item because DisplayGraphics was True.
    ''' </summary>
    Private Sub mnuResultat_Armeringsbehov_Click(sender As Object, e As EventArgs) Handles mnuResultat_Armeringsbehov.Click

        cyraDex.frm.ShowDiagram(Me, frmArmeringsbehovDiagram)

    End Sub
    Private Sub mnuResultat_Rapport_Click(sender As Object, e As EventArgs) Handles mnuResultat_Rapport.Click
        Call PreViewReport()
    End Sub


    ''' <summary>
    ''' Each input menu shows one dialog and then calls Modifierad, whatever the dialog status, so
    ''' the construction is recalculated even after a cancel.
    ''' </summary>
    Private Sub mnuIndata_BetongArmering_Click(sender As Object, e As EventArgs) Handles mnuIndata_BetongArmering.Click
        cyraDex.frm.ShowDlgModal(Me, dlgBetong)
        Call Modifierad()
    End Sub

    Private Sub mnuIndata_Tvarsnitt_Click(sender As Object, e As EventArgs) Handles mnuIndata_Tvarsnitt.Click
        dlgSection.Section = cyraDex.Construction.Tvarsnitt
        cyraDex.frm.ShowDlgModal(Me, dlgSection)
        Call Modifierad()
    End Sub

    Private Sub mnuIndata_AntalJarnPerLager_Click(sender As Object, e As EventArgs) Handles mnuIndata_AntalJarnPerLager.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAntalJarnPerLager)
        Call Modifierad()
    End Sub

    Private Sub mnuIndata_Parametrar_Click(sender As Object, e As EventArgs) Handles mnuIndata_Parametrar.Click
        cyraDex.frm.ShowDlgModal(Me, dlgParam)
        Call Modifierad()
    End Sub

    Private Sub mnuIndata_Snittkrafter_Click(sender As Object, e As EventArgs) Handles mnuIndata_Snittkrafter.Click
        cyraDex.frm.ShowDlgModal(Me, dlgSnittkrafter)
        Call Modifierad()
    End Sub

    Private Sub mnuHjalp_Anvandarmanual_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Anvandarmanual.Click
        cyraDex.Info.ManualWebService(Nothing)
    End Sub

    ''' <summary>
    ''' The caption and status bar are refreshed after the licence dialog closes, in case the
    ''' licence status changed.
    ''' </summary>
    Private Sub mnuHjalp_Licens_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Licens.Click
        cyraDex.frm.ShowDlgModal(Me, dlgLicens)
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    ''' <summary>
    ''' Copies the picture box drawing, which is the same graphics shown on screen, to the
    ''' clipboard.
    ''' </summary>
    Private Sub mnuResultat_KopieraTillKlippbordet_Click(sender As Object, e As EventArgs) Handles mnuResultat_KopieraTillKlippbordet.Click
        cyraDex.frm.CopyToClipboard(pictGrafik, 0)
    End Sub
End Class
