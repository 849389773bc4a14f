''' <summary>
''' Main window of Pålfundament: the section of the pile cap with its strut-and-tie model in
''' pictGrafik; the menus reach the input dialogs, the report and the input file.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Filled by Graphics.Create in DrawGraphics and only replayed by the Paint handler, so the
    ''' picture changes only after DrawGraphics has rebuilt this list.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)

    Public Sub New()
        InitializeComponent()
        Me.pictGrafik.BackColor = Color.Beige
        Me.Text = Application.ProductName
        ' calc reads all three rows of dlgBetong: top, bottom (the ties) and stirrups.
        dlgBetong.SetArmeringKantMed(enumKant.eok, True)
        dlgBetong.SetArmeringKantMed(enumKant.euk, True)
        dlgBetong.SetArmeringKantMed(enumKant.ebyg, True)
    End Sub

    Private Sub pictGrafik_Paint(sender As Object, e As PaintEventArgs) Handles pictGrafik.Paint
        e.Graphics.Clear(Color.LightGray)
        For Each d As clsDrawObject In drawObjects
            d.Plot(e.Graphics, True, False)
        Next
    End Sub

    ''' <summary>
    ''' Diagram is set back to ePaintMain on every redraw because the report menu switches it to
    ''' ePrinter; without this step, the main drawing after a report would be built for the printer.
    ''' </summary>
    Private Sub DrawGraphics()
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePaintMain
        cyraDex.Construction.Graphics.Create(pictGrafik.Width, pictGrafik.Height, drawObjects, False)
        ' Invalidate raises pictGrafik_Paint, which draws the objects that Create has just put in
        ' drawObjects.
        pictGrafik.Invalidate()
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        cyraDex.frm.MeGetSize(Me)
        ' RecentFiles gets the form and its menu so it can build the recent list and, after
        ' reading a file, call back OpenRecentFile.
        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = Me.mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With
    End Sub

    ''' <summary>
    ''' The picture follows the form with fixed margins, and it is redrawn because Create is given
    ''' the new width and height.
    ''' </summary>
    Private Sub frmMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        pictGrafik.Width = Me.Width - 40
        pictGrafik.Height = Me.Height - 125
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
        DrawGraphics()
    End Sub

    ''' <summary>
    ''' Every dialog, the guide and file opening end here: the model is recalculated first and then
    ''' drawn, so the drawing never shows stale results.
    ''' </summary>
    Private Sub Modifierad()
        cyraDex.Construction.Modifierad()
        DrawGraphics()
    End Sub

    ''' <summary>Called by clsRecentFiles after a recent file has been read into the model.</summary>
    Public Sub OpenRecentFile()
        Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub mnuArkiv_Open_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Open.Click
        ' OpenInputfile is followed by the same refresh and caption update as a file opened from
        ' the recent list.
        cyraDex.RecentFiles.OpenInputfile()
        OpenRecentFile()
    End Sub
    Private Sub mnuArkiv_Save_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Save.Click
        cyraDex.RecentFiles.SaveInputfile()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    Private Sub mnuArkiv_SaveAs_Click(sender As Object, e As EventArgs) Handles mnuArkiv_SaveAs.Click
        cyraDex.RecentFiles.SaveAsInputfile(Nothing)
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    Private Sub mnuArkiv_Exit_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Exit.Click
        Me.Close()
    End Sub

    Private Sub mnuIndata_Guiden_Click(sender As Object, e As EventArgs) Handles mnuIndata_Guiden.Click, buttonGuiden.Click
        Guiden()
    End Sub
    ''' <summary>Step 1 dlgBetong, step 2 dlgPalFundament; Previous on step 1 or Next on step 2 ends.</summary>
    Private Sub Guiden()
        ' Example: Previous on step 1 gives 0 and Next on step 2 gives 3, and either one ends the
        ' loop. Any other status shows the same dialog again.
        Dim iStep As Integer = 1
        Dim Status As enumDialogStatus
        cyraDex.frm.BeginGuide()
        Do While iStep > 0 And iStep < 3
            Select Case iStep
                Case 1
                    cyraDex.frm.ShowDlgModal(Me, dlgBetong)
                    Status = dlgBetong.Status
                Case 2
                    cyraDex.frm.ShowDlgModal(Me, dlgPalFundament)
                    Status = dlgPalFundament.Status
            End Select
            ' The model is recalculated after each dialog, so the next step and the drawing use
            ' the input just entered.
            Modifierad()
            Select Case Status
                Case enumDialogStatus.ePrevious
                    iStep = iStep - 1
                Case enumDialogStatus.eNext
                    iStep = iStep + 1
                Case enumDialogStatus.eBreak
                    ' Exit Do still reaches EndGuide, so BeginGuide and EndGuide stay paired.
                    Exit Do
            End Select
        Loop
        cyraDex.frm.EndGuide()
    End Sub
    Private Sub mnuIndata_Betong_Click(sender As Object, e As EventArgs) Handles mnuIndata_Betong.Click
        cyraDex.frm.ShowDlgModal(Me, dlgBetong)
        Modifierad()
    End Sub
    Private Sub mnuIndata_Geometri_Click(sender As Object, e As EventArgs) Handles mnuIndata_Geometri.Click
        cyraDex.frm.ShowDlgModal(Me, dlgPalFundament)
        Modifierad()
    End Sub

    Private Sub mnuResultat_Rapport_Click(sender As Object, e As EventArgs) Handles mnuResultat_Rapport.Click
        With cyraDex.Construction.Graphics
            ' The report prints page 1 with the printer diagram, and the next DrawGraphics
            ' restores the screen diagram.
            .Diagram = enumGraphics.ePrinter
            .PageNumbers = New List(Of Integer) From {1}
        End With
        synolorPrintPreviewDialog.PreViewReport(Me, 10)
    End Sub

    Private Sub mnuHjalp_Om_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Om.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub
End Class
