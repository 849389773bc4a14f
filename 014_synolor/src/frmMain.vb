''' <summary>
''' The main window of Armering tvärsnitt: the section with its bars in the picture, the input
''' dialogs (alone or in the guide), a new calculation after every change, and the report.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' Graphics.Create fills this list, and Paint plots it.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        Me.pictGrafik.BackColor = Drawing.Color.Beige
        Me.Text = Application.ProductName

        dlgBetong.SetArmeringKantMed(enumKant.eok, True)
        dlgBetong.SetArmeringKantMed(enumKant.euk, True)
        dlgBetong.SetArmeringKantMed(enumKant.ebyg, True)

    End Sub

    Private Sub pictGrafik_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pictGrafik.Paint

        e.Graphics.Clear(Color.LightGray)

        For Each d As clsDrawObject In drawObjects
            d.Plot(e.Graphics, True, False)
        Next

    End Sub

    ''' <summary>
    ''' Graphics is shared with the report, which sets ePrinter, so Diagram is reset to ePaintMain
    ''' before Create.
    ''' </summary>
    Private Sub DrawGraphics()
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePaintMain
        cyraDex.Construction.Graphics.Create(pictGrafik.Width, pictGrafik.Height, drawObjects, False)
        Me.pictGrafik.Invalidate()
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        cyraDex.frm.MeGetSize(Me)

        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = Me.mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)

    End Sub

    ''' <summary>
    ''' The picture fills the window, so it is redrawn at its new size whenever the window changes.
    ''' </summary>
    Private Sub pictGrafik_Resize(sender As Object, e As EventArgs) Handles pictGrafik.Resize
        DrawGraphics()
    End Sub

    ''' <summary>
    ''' Called by clsRecentFiles once a recent file has been read into the model.
    ''' </summary>
    Public Sub OpenRecentFile()
        Call Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub Modifierad()
        cyraDex.Construction.Modifierad()
        Call DrawGraphics()
    End Sub

    Private Sub mnuArkiv_Open_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Open.Click
        cyraDex.RecentFiles.OpenInputfile()
        Call OpenRecentFile()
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

    ''' <summary>
    ''' Steps 1 to 4; ePrevious on step 1 or eNext on step 4 ends the guide, and so does eBreak.
    ''' </summary>
    Private Sub mnuIndata_Guiden_Click(sender As Object, e As EventArgs) Handles mnuIndata_Guiden.Click
        Dim iStep As Integer = 1
        Dim status As enumDialogStatus

        cyraDex.frm.BeginGuide()

        Do While iStep > 0 And iStep < 5

            Select Case iStep
                Case 1
                    cyraDex.frm.ShowDlgModal(Me, dlgBetong)
                    status = dlgBetong.Status
                Case 2
                    dlgSection.Section = cyraDex.Construction.Tvarsnitt
                    cyraDex.frm.ShowDlgModal(Me, dlgSection)
                    status = dlgSection.Status
                Case 3
                    cyraDex.frm.ShowDlgModal(Me, dlgAntalJarnPerLager)
                    status = dlgAntalJarnPerLager.Status
                Case 4
                    cyraDex.frm.ShowDlgModal(Me, dlgSnittKrafter)
                    status = dlgSnittKrafter.Status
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

    Private Sub mnuIndata_Snittkrafter_Click(sender As Object, e As EventArgs) Handles mnuIndata_Snittkrafter.Click
        cyraDex.frm.ShowDlgModal(Me, dlgSnittKrafter)
        Call Modifierad()
    End Sub

    ''' <summary>
    ''' Page 1 of the print preview carries the section with its bars, then the report follows.
    ''' </summary>
    Private Sub mnuResultat_Rapport_Click(sender As Object, e As EventArgs) Handles mnuResultat_Rapport.Click
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinter
            .PageNumbers = New List(Of Integer) From {1}
        End With
        synolorPrintPreviewDialog.PreViewReport(Me, 10)
        Call DrawGraphics()
    End Sub

    Private Sub mnuResultat_KopieraTillKlippbordet_Click(sender As Object, e As EventArgs) Handles mnuResultat_KopieraTillKlippbordet.Click
        cyraDex.frm.CopyToClipboard(pictGrafik, enumGraphics.ePaintMain)
        Call DrawGraphics()
    End Sub

    Private Sub mnuHjalp_Om_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Om.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub

    Private Sub mnuHjalp_Arende_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Arende.Click
        cyraDex.frm.ShowDlgModal(Me, dlgArende)
    End Sub

    Private Sub mnuHjalp_Anvandarmanual_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Anvandarmanual.Click
        cyraDex.Info.ManualWebService(Nothing)
    End Sub

End Class
