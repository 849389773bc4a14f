Option Explicit On

''' <summary>
''' Main form of the retaining wall: the wall drawn in pictGrafik, the input dialogs, the reports
''' and the transfer of section forces.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Filled only by Graphics.Create in DrawGraphics; Paint plots it but never rebuilds it.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        pictGrafik.BackColor = Color.Beige
        Me.Text = Application.ProductName
    End Sub
    Private Sub pictGrafik_Paint(sender As Object, e As PaintEventArgs) Handles pictGrafik.Paint
        e.Graphics.Clear(Color.LightGray)
        ' Paint only plots the existing objects, so a change becomes visible only after
        ' DrawGraphics has rebuilt the list.
        For Each drawObject As clsDrawObject In drawObjects
            drawObject.Plot(e.Graphics, True, False)
        Next
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cyraDex.frm.MeGetSize(Me)
        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With
        ' Sets caption and status bar once the recent-files list is wired to this form.
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    ''' <summary>
    ''' pictGrafik fills the form between the tool strip and the status bar.
    ''' </summary>
    Private Sub pictGrafik_Resize(sender As Object, e As EventArgs) Handles pictGrafik.Resize
        ' Every size change rebuilds the drawing at the new pixel size and repaints it.
        DrawGraphics()
    End Sub

    Private Sub DrawGraphics()
        With cyraDex.Construction
            .Graphics.Diagram = enumGraphics.ePaintMain
            ' Rebuilds drawObjects at the picture's pixel size; Invalidate then raises Paint to
            ' plot them.
            .Graphics.Create(pictGrafik.Width, pictGrafik.Height, drawObjects, False)
            pictGrafik.Invalidate()
        End With
    End Sub

    ''' <summary>
    ''' Called by RecentFiles after a file is read into InputParam, and after Öppna.
    ''' </summary>
    Public Sub OpenRecentFile()
        ' The construction is updated from the read input before the drawing is rebuilt, so the
        ' picture shows the loaded wall.
        cyraDex.Construction.EfterLasAvIndataFil()
        DrawGraphics()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    ''' <summary>
    ''' bCalc recalculates also where no field of the wall reports a change (the load factors).
    ''' </summary>
    Private Sub Modifierad(Optional ByVal bCalc As Boolean = False)
        ' The check runs before the redraw, so the drawing reflects any recalculation; the redraw
        ' itself always happens.
        cyraDex.Construction.CheckModifierad(bCalc)
        DrawGraphics()
    End Sub

    Private Sub OpenFile()
        cyraDex.RecentFiles.OpenInputfile()
        ' Runs whether or not a file was read, rebuilding from whatever construction is current.
        OpenRecentFile()
    End Sub
    Private Sub SaveFile()
        cyraDex.RecentFiles.SaveInputfile()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    Private Sub mnuArkiv_Open_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Open.Click
        OpenFile()
    End Sub
    Private Sub mnuArkiv_Save_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Save.Click
        SaveFile()
    End Sub
    Private Sub mnuArkiv_SaveAs_Click(sender As Object, e As EventArgs) Handles mnuArkiv_SaveAs.Click
        cyraDex.RecentFiles.SaveAsInputfile(Nothing)
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    Private Sub mnuArkiv_Information_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Information.Click
        cyraDex.frm.ShowDlgModal(Me, dlgInformation)
    End Sub
    ''' <summary>
    ''' End stops the process at once, without raising FormClosing and without asking to save.
    ''' </summary>
    Private Sub mnuArkiv_Exit_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Exit.Click
        End
    End Sub

    Private Sub mnuIndata_Guiden_Click(sender As Object, e As EventArgs) Handles mnuIndata_Guiden.Click
        Guiden()
    End Sub
    Private Sub Guiden()
        Dim iStep As Integer = 1
        Dim Status As enumDialogStatus

        cyraDex.frm.BeginGuide()
        ' Two steps: Back from step 1, OK on step 2 or eBreak ends the loop; any other status
        ' shows the same step again.
        Do While iStep > 0 And iStep < 3
            Select Case iStep
                Case 1
                    cyraDex.frm.ShowDlgModal(Me, dlgGeometriLaster)
                    Status = dlgGeometriLaster.Status
                    ' Step 1 uses the plain check, while step 2 passes True, as its menu handler
                    ' does.
                    Modifierad()
                Case 2
                    cyraDex.frm.ShowDlgModal(Me, dlgLastKombinationer)
                    Status = dlgLastKombinationer.Status
                    Modifierad(True)
            End Select
            Select Case Status
                Case enumDialogStatus.ePrevious
                    iStep = iStep - 1
                Case enumDialogStatus.eNext
                    iStep = iStep + 1
                Case enumDialogStatus.eBreak
                    Exit Do
            End Select
        Loop
        cyraDex.frm.EndGuide()
    End Sub
    Private Sub mnuIndata_GeometriLaster_Click(sender As Object, e As EventArgs) Handles mnuIndata_GeometriLaster.Click
        cyraDex.frm.ShowDlgModal(Me, dlgGeometriLaster)
        Modifierad()
    End Sub
    Private Sub mnuIndata_LastKombinationer_Click(sender As Object, e As EventArgs) Handles mnuIndata_LastKombinationer.Click
        cyraDex.frm.ShowDlgModal(Me, dlgLastKombinationer)
        Modifierad(True)
    End Sub

    Private Sub PreViewReport(ByVal eTyp As enumReportType)
        cyraDex.Construction.ReportType = eTyp
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinter
            ' Always one page, whatever the report type.
            .PageNumbers = New List(Of Integer) From {1}
        End With
        synolorPrintPreviewDialog.PreViewReport(Me, 10)
    End Sub
    Private Sub mnuResultat_Indata_Click(sender As Object, e As EventArgs) Handles mnuResultat_Indata.Click
        PreViewReport(enumReportType.eRPT_Indata)
    End Sub
    Private Sub mnuResultat_Rapport_Click(sender As Object, e As EventArgs) Handles mnuResultat_Rapport.Click
        PreViewReport(enumReportType.eRPT_Rapport)
    End Sub
    Private Sub mnuResultat_Resultat_Click(sender As Object, e As EventArgs) Handles mnuResultat_Resultat.Click
        PreViewReport(enumReportType.eRPT_Resultat)
    End Sub
    Private Sub mnuResultat_Grundtryck_Click(sender As Object, e As EventArgs) Handles mnuResultat_Grundtryck.Click
        PreViewReport(enumReportType.eRPT_Grundtryck)
    End Sub
    Private Sub mnuResultat_Laster_Click(sender As Object, e As EventArgs) Handles mnuResultat_Laster.Click
        PreViewReport(enumReportType.eRPT_Laster)
    End Sub

    Private Sub mnuOverfor_Snittkrafter_Click(sender As Object, e As EventArgs) Handles mnuOverfor_Snittkrafter.Click
        cyraDex.Construction.Lasteffekt.Stodmur.ConcreteDesigner()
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

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' Matched against literal names; a tool button whose Name is not listed does nothing, and
        ' the guide is reached from the toolbar only through this branch.
        Select Case e.ClickedItem.Name
            Case "buttonOpen"
                OpenFile()
            Case "buttonSave"
                SaveFile()
            Case "buttonPrint"
                PreViewReport(enumReportType.eRPT_Rapport)
            Case "buttonGuiden"
                Guiden()
        End Select
    End Sub
End Class
