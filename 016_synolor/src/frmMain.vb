''' <summary>
''' The main window of Pelare betong: the section with its bars drawn in the picture, the input
''' dialogs (alone or in the guide), the column design after every change and the report.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Shared by DrawGraphics and the Paint handler: Graphics.Create fills it for the current
    ''' window size, and Paint only replays it, so nothing is recalculated on a repaint.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)

    Public Sub New()
        InitializeComponent()
        pictGrafik.BackColor = Color.LightGray
        Me.Text = Application.ProductName

        dlgBetong.SetArmeringKantMed(enumKant.eok, True)
        dlgBetong.SetArmeringKantMed(enumKant.euk, True)
        dlgBetong.SetArmeringKantMed(enumKant.ebyg, True)
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cyraDex.frm.MeGetSize(Me)
        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
    End Sub

    Private Sub pictGrafik_Paint(sender As Object, e As PaintEventArgs) Handles pictGrafik.Paint
        ' Clears to the same LightGray the constructor gives the picture box, then plots the
        ' stored objects in list order.
        e.Graphics.Clear(Color.LightGray)
        For Each d As clsDrawObject In drawObjects
            d.Plot(e.Graphics, True, False)
        Next
    End Sub

    Private Sub pictGrafik_Resize(sender As Object, e As EventArgs) Handles pictGrafik.Resize
        ' The section is scaled to the window size, so every resize rebuilds the objects for the
        ' new width and height.
        DrawGraphics()
    End Sub

    Private Sub DrawGraphics()
        ' Create picks what it draws from Diagram, so this is set back to ePaintMain on every
        ' call; the report sets ePrinter, and ePaintMain clears the list before drawing the
        ' section with its bars.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePaintMain
        cyraDex.Construction.Graphics.Create(pictGrafik.Width, pictGrafik.Height, drawObjects, False)
        ' Invalidate makes the picture box raise Paint, which draws the rebuilt list.
        pictGrafik.Invalidate()
    End Sub

    ''' <summary>Recalculates the column and redraws; every dialog ends here.</summary>
    Private Sub Modifierad()
        ' Construction.Modifierad runs the calculation whether or not any input changed, so the
        ' redraw that follows always shows the current results.
        cyraDex.Construction.Modifierad()
        DrawGraphics()
    End Sub

    Public Sub OpenRecentFile()
        ' Used after a file is opened: the loaded input is recalculated and drawn, then the
        ' caption and status bar are refreshed.
        Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1)
    End Sub

    Private Sub mnuArkiv_Open_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Open.Click
        cyraDex.RecentFiles.OpenInputfile()
        OpenRecentFile()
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
        End
    End Sub

    ''' <summary>
    ''' Steps 1 to 5: concrete, section, bar arrangement, section forces, column. Föregående from
    ''' step 1, Nästa from step 5 or closing a dialog ends the guide.
    ''' </summary>
    Private Sub mnuIndata_Guiden_Click(sender As Object, e As EventArgs) Handles mnuIndata_Guiden.Click
        ' The loop runs while iStep is 1 to 5. Föregående at step 1 gives 0 and Nästa at step 5
        ' gives 6, and either ends the loop.
        Dim iStep As Integer = 1
        ' Any status other than ePrevious, eNext or eBreak leaves iStep unchanged, so the same
        ' step's dialog is shown again.
        Dim status As enumDialogStatus

        cyraDex.frm.BeginGuide()
        Do While iStep > 0 And iStep < 6
            Select Case iStep
                Case 1
                    cyraDex.frm.ShowDlgModal(Me, dlgBetong)
                    status = dlgBetong.Status
                Case 2
                    ' The dialog is handed the construction's current section before it is shown,
                    ' both here and from the menu.
                    dlgSection.Section = cyraDex.Construction.Tvarsnitt
                    cyraDex.frm.ShowDlgModal(Me, dlgSection)
                    status = dlgSection.Status
                Case 3
                    cyraDex.frm.ShowDlgModal(Me, dlgAntalJarnPerLager)
                    status = dlgAntalJarnPerLager.Status
                Case 4
                    cyraDex.frm.ShowDlgModal(Me, dlgSnittKrafter)
                    status = dlgSnittKrafter.Status
                Case 5
                    cyraDex.frm.ShowDlgModal(Me, dlgPelare)
                    status = dlgPelare.Status
            End Select
            ' This runs after every step, whatever the status, so each dialog's input is
            ' calculated and drawn before the guide moves on or ends.
            Modifierad()
            Select Case status
                Case enumDialogStatus.ePrevious
                    iStep -= 1
                Case enumDialogStatus.eNext
                    iStep += 1
                Case enumDialogStatus.eBreak
                    Exit Do
            End Select
        Loop
        ' EndGuide is reached both when the loop ends normally and through Exit Do, so every
        ' BeginGuide has its matching EndGuide.
        cyraDex.frm.EndGuide()
    End Sub

    Private Sub mnuIndata_BetongArmering_Click(sender As Object, e As EventArgs) Handles mnuIndata_BetongArmering.Click
        cyraDex.frm.ShowDlgModal(Me, dlgBetong)
        Modifierad()
    End Sub
    Private Sub mnuIndata_Tvarsnitt_Click(sender As Object, e As EventArgs) Handles mnuIndata_Tvarsnitt.Click
        dlgSection.Section = cyraDex.Construction.Tvarsnitt
        cyraDex.frm.ShowDlgModal(Me, dlgSection)
        Modifierad()
    End Sub
    Private Sub mnuIndata_AntalJarnPerLager_Click(sender As Object, e As EventArgs) Handles mnuIndata_AntalJarnPerLager.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAntalJarnPerLager)
        Modifierad()
    End Sub
    Private Sub mnuIndata_Snittkrafter_Click(sender As Object, e As EventArgs) Handles mnuIndata_Snittkrafter.Click
        cyraDex.frm.ShowDlgModal(Me, dlgSnittKrafter)
        Modifierad()
    End Sub
    Private Sub mnuIndata_Pelare_Click(sender As Object, e As EventArgs) Handles mnuIndata_Pelare.Click
        cyraDex.frm.ShowDlgModal(Me, dlgPelare)
        Modifierad()
    End Sub

    ''' <summary>Page 1 is the section with its bars, then the report text.</summary>
    Private Sub mnuResultat_Rapport_Click(sender As Object, e As EventArgs) Handles mnuResultat_Rapport.Click
        ' Printing uses the ePrinter branch of Create, which draws the page named in PageNumbers;
        ' {1} asks for the section with its bars.
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinter
            .PageNumbers = New List(Of Integer) From {1}
        End With
        synolorPrintPreviewDialog.PreViewReport(Me, 10)
        ' This puts Diagram back to ePaintMain and rebuilds the window's objects after the
        ' preview.
        DrawGraphics()
    End Sub
    Private Sub mnuResultat_KopieraTillKlippbordet_Click(sender As Object, e As EventArgs) Handles mnuResultat_KopieraTillKlippbordet.Click
        cyraDex.frm.CopyToClipboard(pictGrafik, enumGraphics.ePaintMain)
        ' This rebuilds the window's drawing for the picture box's own size after the copy.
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
End Class
