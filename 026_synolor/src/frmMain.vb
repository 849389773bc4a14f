' Main window of the program: it shows the current construction as a drawing in pictGrafik and
' routes menu, toolbar and guide actions to modal dialogs and file commands on the shared cyraDex
' objects. After a dialog or file load, Modifierad asks the construction whether anything changed.
' If so, DrawGraphics rebuilds drawObjects for the current picture-box size and invalidates it,
' and the Paint handler then plots that list. Construction.Graphics.Diagram is shared between the
' screen drawing (eProfil) and report preview (ePrinter), so each path sets it itself before use.
Imports System.ComponentModel

'------------------------------------------------------------------------------
Public Class frmMain
    ''' <summary>
    ''' The list handed to Construction.Graphics.Create in DrawGraphics; the Paint handler plots
    ''' each element, so with no elements only the light gray clear shows.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)
    Private ToolTipText As New ToolTip

    '------------------------------------------------------------------------------
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        pictGrafik.BackColor = Color.Beige
        Me.Text = Application.ProductName
        ' The licence status is checked while the form is constructed, before the Load handler
        ' restores the size and builds the recent-file menu.
        cyraDex.frm.CheckLicensStatus(Me, dlgLicens)
    End Sub
    '------------------------------------------------------------------------------
    Private Sub pictGrafik_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles pictGrafik.Paint
        Dim k1, k2, k3 As Single
        Dim drawObj As clsDrawObject

        ' ---- clear the drawing area
        e.Graphics.Clear(System.Drawing.Color.LightGray)

        k1 = clsFireTabel.Instance.ky_teta(400)
        k2 = clsFireTabel.Instance.ky_teta(450)
        k3 = clsFireTabel.Instance.ky_teta(500)

        ' ---- draw the graphics
        For Each drawObj In drawObjects
            ' Paint only plots what DrawGraphics prepared, so a change in size or data must go
            ' through DrawGraphics first or the old drawing is repainted.
            drawObj.Plot(e.Graphics, True, False)
        Next
    End Sub
    '------------------------------------------------------------------------------
    Private Sub DrawGraphics()
        Dim w, h As Integer

        w = pictGrafik.Width
        h = pictGrafik.Height
        ' PreViewReport switches the shared Diagram mode to ePrinter, so it is set back to eProfil
        ' on every redraw before Create runs.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.eProfil
        ' The picture box's current pixel size is passed so the drawing objects are built to fit
        ' it, which is why resizing calls this method again.
        cyraDex.Construction.Graphics.Create(w, h, drawObjects, False)
        ' Invalidate queues a repaint, which is what runs pictGrafik_Paint over the new list.
        pictGrafik.Invalidate()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub EnableMenus()
        ' These two menus are only ever enabled here, after a change has been detected, and
        ' nothing in this form disables them again.
        mnuDimensionera_Dimensionera.Enabled = True
        mnuResultat_Rapport.Enabled = True
    End Sub
    '------------------------------------------------------------------------------
    Private Sub frmMain_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        '---- Initialize form size
        cyraDex.frm.MeGetSize(Me)

        '---- Set up the list of recent files
        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = mnuArkiv_OpenRecent
            ' The form and the menu item are assigned first so the recent-file list has a window
            ' and a menu to build into.
            .CreateOpenRecentList()
        End With

    End Sub

    '------------------------------------------------------------------------------
    Private Sub frmMain_ResizeEnd(sender As Object, e As EventArgs) Handles Me.Resize
        ' Example: a 800 x 600 form gives a 760 x 500 drawing area, leaving a margin for the
        ' menus, toolbar and status bar.
        pictGrafik.Width = Width - 40
        pictGrafik.Height = Height - 100
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)

        ' Runs on every Resize event, not only when resizing ends, so the drawing is rebuilt for
        ' each intermediate size.
        DrawGraphics()
    End Sub
    '------------------------------------------------------------------------------
    Public Sub OpenRecentFile()
        ' Does the same follow-up work as OpenFile, except for opening the file itself.
        Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    '------------------------------------------------------------------------------
    Private Sub Modifierad()
        ' Redraw and menu enabling happen only when the construction reports a modification;
        ' otherwise the old drawing stays.
        If cyraDex.Construction.CheckModifierad() = True Then
            DrawGraphics()
            EnableMenus()
        End If
    End Sub
    '------------------------------------------------------------------------------
    Private Sub mnuArkiv_OpenFil_Click(sender As System.Object, e As System.EventArgs) Handles mnuArkiv_Open.Click
        OpenFile()
    End Sub

    Private Sub OpenFile()
        ' Modifierad runs after the open, so the drawing is rebuilt only when loading actually
        ' changed the construction.
        cyraDex.RecentFiles.OpenInputfile()
        Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    '------------------------------------------------------------------------------
    Private Sub mnuArkiv_Save_Click(sender As System.Object, e As System.EventArgs) Handles mnuArkiv_Save.Click
        cyraDex.RecentFiles.SaveInputfile()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    '------------------------------------------------------------------------------
    Private Sub mnuArkiv_SaveAs_Click(sender As System.Object, e As System.EventArgs) Handles mnuArkiv_SaveAs.Click
        cyraDex.RecentFiles.SaveAsInputfile(Nothing)
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    '------------------------------------------------------------------------------
    Private Sub mnuArkiv_Information_Click(sender As System.Object, e As System.EventArgs) Handles mnuArkiv_Information.Click
        cyraDex.frm.ShowDlgModal(Me, dlgInformation)
    End Sub

    '------------------------------------------------------------------------------
    Private Sub mnuArkiv_Exit_Click(sender As System.Object, e As System.EventArgs) Handles mnuArkiv_Exit.Click
        End
    End Sub
    '------------------------------------------------------------------------------
    Private Sub buttonGuiden_Click(sender As System.Object, e As System.EventArgs) Handles buttonGuiden.Click
        Guiden()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub mnuIndata_Material_Click(sender As System.Object, e As System.EventArgs) Handles mnuIndata_Material.Click
        ' The current section is handed to the dialog before it is shown, so the dialog works on
        ' the construction's own section.
        dlgStal.steelProfil = cyraDex.Construction.Section
        cyraDex.frm.ShowDlgModal(Me, dlgStal)
        Modifierad()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub mnuIndata_Guiden_Click(sender As System.Object, e As System.EventArgs) Handles mnuIndata_Guiden.Click
        Guiden()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub Guiden()
        ' The guide steps through three dialogs: 1 material, 2 section forces, 3 dimensioning.
        Dim tab As Integer = 1
        Dim status As enumDialogStatus

        ' ---- Begin guide
        cyraDex.frm.BeginGuide()

        ' ---- Loop on tabs
        Do While tab > 0 And tab < 4
            '---- Show dialog
            Select Case tab
                Case 1
                    ' Steps 1 and 3 get the section reassigned each time they are shown, so
                    ' returning to a step sees any changes made later in the guide.
                    dlgStal.steelProfil = cyraDex.Construction.Section
                    cyraDex.frm.ShowDlgModal(Me, dlgStal)
                    status = dlgStal.Status
                Case 2
                    cyraDex.frm.ShowDlgModal(Me, dlgSnittkrafter)
                    status = dlgSnittkrafter.Status
                Case 3
                    dlgStalDim.VisaDef = False
                    dlgStalDim.SteelProfile = cyraDex.Construction.Section
                    cyraDex.frm.ShowDlgModal(Me, dlgStalDim)
                    status = dlgStalDim.Status
            End Select

            ' ---- Check if data is modified
            Modifierad()

            ' ---- Check what to do next
            Select Case status
                ' Example: ePrevious on step 1 gives tab 0 and eNext on step 3 gives tab 4, both
                ' ending the loop; eBreak leaves at once, and any other status keeps tab unchanged
                ' so the same dialog is shown again.
                Case enumDialogStatus.ePrevious
                    tab = tab - 1
                Case enumDialogStatus.eNext
                    tab = tab + 1
                Case enumDialogStatus.eBreak
                    Exit Do
            End Select

        Loop

        ' ---- Terminate guide
        cyraDex.frm.EndGuide()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub ToolStrip1_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' ---- Find out what button that was clicked an execute that action
        Select Case e.ClickedItem.Name
            ' Buttons are matched by their Name; clicks on items with other names do nothing.
            Case "buttonOpen"
                OpenFile()

            Case "buttonSave"
                cyraDex.RecentFiles.SaveInputfile()
                cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)

            Case "buttonPrint"
                PreViewReport()
        End Select
    End Sub

    '------------------------------------------------------------------------------
    Private Sub mnuIndata_Snittkrafter_Click(sender As System.Object, e As System.EventArgs) Handles mnuIndata_Snittkrafter.Click
        cyraDex.frm.ShowDlgModal(Me, dlgSnittkrafter)
        Modifierad()
    End Sub
    '------------------------------------------------------------------------------
    Private Sub mnuDimensionera_Balkdimension_Click(sender As System.Object, e As System.EventArgs) Handles mnuDimensionera_Dimensionera.Click
        dlgStalDim.VisaDef = False
        dlgStalDim.SteelProfile = cyraDex.Construction.Section
        cyraDex.frm.ShowDlgModal(Me, dlgStalDim)
        ' Unlike the other dialogs, this redraws without asking Modifierad, so the drawing is
        ' rebuilt even when nothing changed.
        DrawGraphics()
    End Sub

    '------------------------------------------------------------------------------
    Private Sub mnuResultat_Rapport_Click(sender As System.Object, e As System.EventArgs) Handles mnuResultat_Rapport.Click
        ' The report type is set before the preview so the preview renders this report.
        cyraDex.Construction.Calculate.ReportType = enumReportType.eStalRapport
        PreViewReport()
    End Sub

    Private Sub PreViewReport()
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinter
            ' Diagram is left at ePrinter after the preview; the next DrawGraphics call sets it
            ' back.
            .PageNumbers = New List(Of Integer) From {1}
        End With
        ' Preview is the last step, after the shared Graphics settings above are in place.
        synolorPrintPreviewDialog.PreViewReport(Me, 10)
    End Sub



    '------------------------------------------------------------------------------
    Private Sub mnuRapport_Sektionsdata_Click(sender As System.Object, e As System.EventArgs) Handles mnuResultat_Sektionsdata.Click
        cyraDex.frm.ShowDlgModal(Me, dlgProfil)
    End Sub

    '------------------------------------------------------------------------------
    Private Sub mnuHjalp_Om_Click(sender As System.Object, e As System.EventArgs) Handles mnuHjalp_Om.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub
    '------------------------------------------------------------------------------
    Private Sub mnuHjalp_Arende_Click(sender As System.Object, e As System.EventArgs) Handles mnuHjalp_Arende.Click
        cyraDex.frm.ShowDlgModal(Me, dlgArende)
    End Sub

    Private Sub mnuHjalp_Anvandarmanual_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Anvandarmanual.Click
        cyraDex.Info.ManualWebService(Nothing)
    End Sub

    Private Sub mnuHjalp_Licens_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Licens.Click
        cyraDex.frm.ShowDlgModal(Me, dlgLicens)
        ' The caption and status bar are refreshed after the licence dialog so they reflect its
        ' result.
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub mnuSkruvforband_Click(sender As Object, e As EventArgs) Handles mnuSkruvforband.Click
        cyraDex.frm.ShowDlgModal(Me, dlgSkruvDim)
    End Sub

    Private Sub EldDiagramToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EldDiagramToolStripMenuItem.Click
        ' The diagram dialog is shown through ShowDiagram rather than ShowDlgModal like the other
        ' dialogs.
        cyraDex.frm.ShowDiagram(Me, dlgFire)
    End Sub
End Class
'------------------------------------------------------------------------------
