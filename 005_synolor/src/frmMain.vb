Option Explicit On

''' <summary>
''' Huvudfönstret för Hög balk: skivan ritas i pictGrafik, indata ändras i den höga balkens
''' dialoger, och efter varje dialog räknas balken om och ritas igen.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' DrawGraphics has Graphics.Create fill this list, and the Paint handler only replays it. The
    ''' picture therefore changes only after DrawGraphics rebuilds the list.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        pictGrafik.BackColor = Color.Beige
        Me.Text = Application.ProductName
    End Sub

    Private Sub pictGrafik_Paint(sender As Object, e As PaintEventArgs) Handles pictGrafik.Paint
        e.Graphics.Clear(Color.LightGray)
        For Each drawObject As clsDrawObject In drawObjects
            drawObject.Plot(e.Graphics, True, False)
        Next
    End Sub

    ''' <summary>
    ''' Hands the recent-files helper this form and the Open Recent menu item so that it can build
    ''' the list of recent files.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cyraDex.frm.MeGetSize(Me)
        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With
    End Sub

    ''' <summary>
    ''' The picture follows the form (Anchor) and is redrawn at the new size.
    ''' </summary>
    Private Sub frmMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize, pictGrafik.Resize
        ' This handler also runs on the picture's own Resize, so Create gets the picture's current
        ' width and height.
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
        DrawGraphics()
    End Sub

    Private Sub DrawGraphics()
        With cyraDex.Construction
            ' PreViewReport switches the shared Graphics to ePrinter, so the screen diagram is set
            ' back before every screen drawing.
            .Graphics.Diagram = enumGraphics.ePaintMain
            .Graphics.Create(pictGrafik.Width, pictGrafik.Height, drawObjects, False)
        End With
        ' Invalidate queues a Paint, which draws the drawObjects that Create has just filled.
        pictGrafik.Invalidate()
    End Sub

    ''' <summary>
    ''' Unlike OpenFile, this opens nothing itself. It only recalculates, redraws and refreshes the
    ''' caption.
    ''' </summary>
    Public Sub OpenRecentFile()
        Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    Private Sub Modifierad()
        ' The construction is checked and recalculated before drawing, so the new drawing shows
        ' the changed input.
        cyraDex.Construction.CheckModifierad(False)
        DrawGraphics()
    End Sub

    Private Sub OpenFile()
        cyraDex.RecentFiles.OpenInputfile()
        ' Recalculation comes before the caption update, so caption and drawing both follow the
        ' file just opened.
        Modifierad()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    Private Sub SaveFile()
        ' Saving leaves the input unchanged, so only the caption is refreshed and nothing is
        ' recalculated.
        cyraDex.RecentFiles.SaveInputfile()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub
    Private Sub PreViewReport()
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinter
            ' The preview is limited to page 1.
            .PageNumbers = New List(Of Integer) From {1}
        End With
        synolorPrintPreviewDialog.PreViewReport(Me, 10)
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
    Private Sub mnuArkiv_Exit_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Exit.Click
        End
    End Sub

    Private Sub mnuIndata_Geometri_Click(sender As Object, e As EventArgs) Handles mnuIndata_Geometri.Click
        ' The dialog gets a reference to the current beam's geometry object, not a copy. Its edits
        ' therefore land directly in CurrentHighBeam, and the Modifierad call that follows
        ' recalculates and redraws once the modal dialog closes.
        dlgGeometri.geometry = cyraDex.Construction.HighBeamFileInfo.CurrentHighBeam.Geometry
        cyraDex.frm.ShowDlgModal(Me, dlgGeometri)
        Modifierad()
    End Sub
    Private Sub mnuIndata_CCC_Click(sender As Object, e As EventArgs) Handles mnuIndata_CCC.Click
        ' Each node dialog edits the node it is handed, here CCC.
        dlgCCCNod.node = cyraDex.Construction.HighBeamFileInfo.CurrentHighBeam.CCC
        cyraDex.frm.ShowDlgModal(Me, dlgCCCNod)
        Modifierad()
    End Sub
    Private Sub mnuIndata_CCT_Click(sender As Object, e As EventArgs) Handles mnuIndata_CCT.Click
        dlgCCTNod.node = cyraDex.Construction.HighBeamFileInfo.CurrentHighBeam.CCT
        cyraDex.frm.ShowDlgModal(Me, dlgCCTNod)
        Modifierad()
    End Sub
    Private Sub mnuIndata_LastCCC_Click(sender As Object, e As EventArgs) Handles mnuIndata_LastCCC.Click
        ' dlgLast is shared by both nodes, so its node is reassigned before each showing to choose
        ' between CCC and CCT.
        dlgLast.node = cyraDex.Construction.HighBeamFileInfo.CurrentHighBeam.CCC
        cyraDex.frm.ShowDlgModal(Me, dlgLast)
        Modifierad()
    End Sub
    Private Sub mnuIndata_LastCCT_Click(sender As Object, e As EventArgs) Handles mnuIndata_LastCCT.Click
        dlgLast.node = cyraDex.Construction.HighBeamFileInfo.CurrentHighBeam.CCT
        cyraDex.frm.ShowDlgModal(Me, dlgLast)
        Modifierad()
    End Sub

    Private Sub mnuResultat_Rapport_Click(sender As Object, e As EventArgs) Handles mnuResultat_Rapport.Click
        PreViewReport()
    End Sub
    Private Sub mnuResultat_Kopiera_Click(sender As Object, e As EventArgs) Handles mnuResultat_Kopiera.Click
        ' The clipboard copy uses the same screen diagram as pictGrafik.
        cyraDex.frm.CopyToClipboard(pictGrafik, enumGraphics.ePaintMain)
    End Sub
    Private Sub mnuHjalp_Om_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Om.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub

    ''' <summary>
    ''' Buttons are dispatched by their Name.
    ''' </summary>
    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        ' Items whose Name is not listed here are ignored.
        Select Case e.ClickedItem.Name
            Case "buttonOpen"
                OpenFile()
            Case "buttonSave"
                SaveFile()
            Case "buttonPrint"
                PreViewReport()
        End Select
    End Sub

End Class
