''' <summary>
''' Main window of Pelartopp: the column top with its bearing plates, reinforcement and dimension
''' lines in pictGrafik; the menus reach the input file, the print preview and the about box.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Filled by Graphics.Create in DrawGraphics and only read in Paint. Paint never rebuilds it,
    ''' so model changes appear only after DrawGraphics.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)

    Public Sub New()
        InitializeComponent()
        Me.pictGrafik.BackColor = Color.Beige
        Me.Text = Application.ProductName
    End Sub

    Private Sub pictGrafik_Paint(sender As Object, e As PaintEventArgs) Handles pictGrafik.Paint
        ' Every paint clears the area and replots the whole list.
        e.Graphics.Clear(Color.LightGray)
        For Each d As clsDrawObject In drawObjects
            d.Plot(e.Graphics, True, False)
        Next
    End Sub

    Private Sub DrawGraphics()
        ' The report switches this shared Graphics object to ePrinter, so the screen mode is set
        ' again before every Create.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePaintMain
        cyraDex.Construction.Graphics.Create(pictGrafik.Width, pictGrafik.Height, drawObjects, False)
        ' Invalidate queues a Paint, which plots the list just built.
        pictGrafik.Invalidate()
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles Me.Load
        cyraDex.frm.MeGetSize(Me)
        With cyraDex.RecentFiles
            .frm = Me
            .mnuOpenRecent = Me.mnuArkiv_OpenRecent
            .CreateOpenRecentList()
        End With
    End Sub

    Private Sub frmMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' The picture follows the window minus fixed margins. For example, an 800 × 600 window
        ' gives a 760 × 500 picture, and the drawing is rebuilt at that size.
        pictGrafik.Width = Me.Width - 40
        pictGrafik.Height = Me.Height - 100
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
        DrawGraphics()
    End Sub

    ''' <summary>Called by clsRecentFiles after a recent file has been read into the model.</summary>
    Public Sub OpenRecentFile()
        ' Modifierad pushes the values just read out to the parameters (SetIndataParam) before the
        ' drawing is rebuilt.
        cyraDex.Construction.Modifierad()
        DrawGraphics()
        cyraDex.frm.SetCaptionAndStatusBar(Me, StatusStrip1, Nothing)
    End Sub

    Private Sub mnuArkiv_Open_Click(sender As Object, e As EventArgs) Handles mnuArkiv_Open.Click
        cyraDex.RecentFiles.OpenInputfile()
        ' Opening a file uses the same refresh as a recent file: model, drawing, caption.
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

    ''' <summary>The program writes no report text: the preview shows page 1, the drawing.</summary>
    Private Sub mnuResultat_Rapport_Click(sender As Object, e As EventArgs) Handles mnuResultat_Rapport.Click
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinter
            ' The page list {1} selects the single drawing page for the preview.
            .PageNumbers = New List(Of Integer) From {1}
        End With
        synolorPrintPreviewDialog.PreViewGraphics(Me, 10)
    End Sub

    Private Sub mnuHjalp_Om_Click(sender As Object, e As EventArgs) Handles mnuHjalp_Om.Click
        cyraDex.frm.ShowDlgModal(Me, dlgAbout)
    End Sub
End Class
