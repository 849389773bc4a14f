''' <summary>
''' Shows the fatigue diagram in a zoomable, pannable picture box. The caller sets the start bounds
''' through the write-only properties, and Load applies them and creates the zoom helper. On every
''' paint the form clears the surface and applies the zoom transform. It then has the shared
''' construction Graphics object rebuild drawObjects for the current size, offset and zoom, and
''' plots each object. Printing switches that shared object to printer mode and opens a preview, so
''' DrawGraphics sets the diagram kind again before each rebuild.
''' </summary>
Public Class frmUtmattningSst

    ''' <summary>
    ''' Filled by Graphics.Create during DrawGraphics and plotted straight afterwards in the Paint
    ''' handler.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)
    Private m_StartTop As Integer
    Private m_StartLeft As Integer
    Private m_StartHeight As Integer
    Private m_StartWidth As Integer
    Private zoom As clsZoomPictureBox

    Public Sub New()

        ' Detta anrop behövs för Windows Form Designer.
        InitializeComponent()

        ' Lägg till initieringskod efter initialiseringen.
        Form_Initialize()

    End Sub

    ''' <summary>
    ''' These bounds must be set before the form loads, because Load copies them onto the form. Any
    ''' bound left unset stays 0.
    ''' </summary>
    Public WriteOnly Property StartTop() As Integer
        Set(ByVal Value As Integer)
            m_StartTop = Value
        End Set
    End Property

    Public WriteOnly Property StartLeft() As Integer
        Set(ByVal Value As Integer)
            m_StartLeft = Value
        End Set
    End Property

    Public WriteOnly Property StartHeight() As Integer
        Set(ByVal Value As Integer)
            m_StartHeight = Value
        End Set
    End Property

    Public WriteOnly Property StartWidth() As Integer
        Set(ByVal Value As Integer)
            m_StartWidth = Value
        End Set
    End Property

    Private Sub Form_Initialize()
    End Sub

    Private Sub frmBojArmeringsSpec_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Me.Top = m_StartTop
        Me.Left = m_StartLeft
        Me.Height = m_StartHeight
        Me.Width = m_StartWidth

        ' Paint depends on this helper, which is only created here.
        zoom = New clsZoomPictureBox(Picture1, PictureBoxHolderPanel, 1.0F, 0.07F)

        zoom.pictBoxHolderPanelHeight = 100

        ' The allowed zoom range runs from one third to four times the zoom value the helper has
        ' at this point.
        zoom.SetZoom(zoom.zoom / 3.0F, zoom.zoom * 4.0F)

        zoom.InitializeMouseHandlers()
    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Once the modal settings dialog closes, invalidating the picture makes the diagram redraw
        ' with the new settings.
        cyraDex.frm.ShowDlgModal(Me, My.Forms.dlgInstUtmDiagram)

        Picture1.Invalidate()

    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        cyraDex.frm.CopyToClipboard(Picture1, 8)
    End Sub


    Private Sub btnPrint_Click(sender As Object, e As System.EventArgs) Handles btnPrint.Click

        Dim sgraf As clsGraphics = cyraDex.Construction.Graphics

        ' The printer mode must be set before SetOneDiagram so that the chosen diagram is prepared
        ' for output rather than the screen.
        sgraf.Diagram = enumGraphics.ePrinter

        sgraf.SetOneDiagram(enumGraphics.eFatigueSst)

        sgraf = Nothing

        My.Forms.synolorPrintPreviewDialog.PreViewGraphics(Me, 10)

    End Sub

    Private Sub frmBojArmeringsSpec_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize

        ' The picture box keeps a 40-pixel margin in width and a 100-pixel margin in height inside
        ' the form. The holder panel is then sized to match the picture box.
        Picture1.Width = Me.Width - 40
        Picture1.Height = Me.Height - 100

        PictureBoxHolderPanel.Height = Picture1.Height
        PictureBoxHolderPanel.Width = Picture1.Width

        Picture1.Invalidate()

    End Sub

    Private Sub DrawGraphics()

        Dim bredd As Integer = Picture1.Width
        Dim hojd As Integer = Picture1.Height

        ' The diagram kind is set again on every paint because btnPrint_Click leaves the shared
        ' Graphics object set to ePrinter.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.eFatigueSst

        ' Passes the picture size, the pan offset rounded to whole pixels, the zoom factor and the
        ' list to be filled.
        cyraDex.Construction.Graphics.Create(bredd, hojd, CInt(zoom.Imgx), CInt(zoom.Imgy), zoom.zoom, drawObjects, False)

    End Sub

    Private Sub pictGrafik_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Picture1.Paint
        ' The order matters: clear, apply the zoom transform, rebuild the objects, then plot them
        ' with that transform in place.
        e.Graphics.Clear(Color.LightGray)

        zoom.ScaleTransform(e.Graphics)

        DrawGraphics()

        For Each drWx As clsDrawObject In drawObjects

            drWx.Plot(e.Graphics, True, False)

        Next


    End Sub

    Public Sub frmUtmattningSst_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Forces a first full paint once the form is visible.
        Picture1.Invalidate()
    End Sub


End Class
