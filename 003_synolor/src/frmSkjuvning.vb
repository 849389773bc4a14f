' Shows a shear design-force diagram in a zoomable, pannable picture box. The write-only Start
' properties must be set before the form loads, because Load copies them into the form's position
' and size and then creates the zoom helper that painting relies on. Each paint clears the
' surface, applies the zoom transform, asks the shared construction graphics object to build the
' diagram into drawObjects, and plots every object in that list. The toolbar buttons open a
' settings dialog, copy the picture, or print through shared helpers.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Public Class frmSkjuvning

    ''' <summary>
    ''' Passed to the shared graphics Create call in DrawGraphics and then plotted entry by entry in
    ''' the Paint handler.
    ''' </summary>
    Dim drawObjects As List(Of clsDrawObject) = New List(Of clsDrawObject)

    Dim xwindow As Single
    Dim zwindow As Single
    Dim xyscalegeom As Single
    Dim Pixelmm As Single
    Dim xstart As Single
    Dim iAntalObject As Short
    Dim bMoment, bTvarkraft, bAs, bAs2, bAsv As Boolean
    'added to define Dialog size at normal laout 2011-02-24---------
    Private m_StartTop As Integer
    ''' <summary>
    ''' Load copies these four values into Top, Left, Height and Width, so any value left unset
    ''' becomes zero.
    ''' </summary>
    Public WriteOnly Property StartTop() As Integer
        Set(ByVal Value As Integer)
            m_StartTop = Value
        End Set
    End Property
    Private m_StartLeft As Integer
    Public WriteOnly Property StartLeft() As Integer
        Set(ByVal Value As Integer)
            m_StartLeft = Value
        End Set
    End Property
    Private m_StartHeight As Integer
    Public WriteOnly Property StartHeight() As Integer
        Set(ByVal Value As Integer)
            m_StartHeight = Value
        End Set
    End Property
    Private m_StartWidth As Integer
    Public WriteOnly Property StartWidth() As Integer
        Set(ByVal Value As Integer)
            m_StartWidth = Value
        End Set
    End Property
    Private zoom As clsZoomPictureBox

    '--------------------------------------------------------------
    Public Sub New()
        InitializeComponent()
        Form_Initialize()
    End Sub

    Private Sub Form_Initialize()
    End Sub

    Private Sub frmBojArmeringsSpec_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Set Dialog size----------
        Me.Top = m_StartTop
        Me.Left = m_StartLeft
        Me.Height = m_StartHeight
        Me.Width = m_StartWidth
        'Initiate the Zoom object
        zoom = New clsZoomPictureBox(Picture1, PictureBoxHolderPanel, 1.0F, 0.07F)
        ' The limits are relative to the current zoom; if it is 1.0, the range is about 0.33 to
        ' 4.0.
        zoom.SetZoom(zoom.zoom / 3, zoom.zoom * 4)
        zoom.InitializeMouseHandlers()
    End Sub

    Private Sub btnSettings_Click(sender As Object, e As EventArgs) Handles btnSettings.Click
        dlgInstAsvKlassning.SetAsvVdVcDiagram()
        cyraDex.frm.ShowDlgModal(Me, dlgInstAsvKlassning)
        ' Repaints after the modal dialog closes so that changed settings show in the diagram.
        Picture1.Invalidate()
    End Sub

    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        cyraDex.frm.CopyToClipboard(Picture1, 5)
    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        With cyraDex.Construction.Graphics
            ' Printing switches the output target to the printer and selects the shear
            ' design-force diagram before the preview opens.
            .Diagram = enumGraphics.ePrinter
            .SetOneDiagram(enumGraphics.eShearDesignForces)
        End With
        synolorPrintPreviewDialog.PreViewGraphics(Me, 10)
    End Sub

    Private Sub frmBojArmeringsSpec_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        'Object positions and sizes are altered.
        Picture1.Width = Me.Width - 40
        Picture1.Height = Me.Height - 100
        PictureBoxHolderPanel.Height = Picture1.Height
        PictureBoxHolderPanel.Width = Picture1.Width
        Picture1.Invalidate()
    End Sub

    Private Sub DrawGraphics()
        Dim lPix_width, lPix_height As Integer

        lPix_width = Picture1.Width
        lPix_height = Picture1.Height

        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.eShearDesignForces
            ' The zoom image offsets are rounded to whole pixels by CInt before they are passed,
            ' together with the zoom factor.
            .Create(lPix_width, lPix_height, CInt(zoom.Imgx), CInt(zoom.Imgy), zoom.zoom, drawObjects, False)
        End With
        Picture1.Invalidate()
    End Sub

    Private Sub pictGrafik_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs) Handles Picture1.Paint
        e.Graphics.Clear(Color.LightGray)
        ' The transform is applied before plotting so that the objects are drawn in zoomed
        ' coordinates, and DrawGraphics runs first so the list matches the current size and zoom.
        zoom.ScaleTransform(e.Graphics)

        DrawGraphics()
        For Each dObj As clsDrawObject In drawObjects
            dObj.Plot(e.Graphics, True, False)
        Next

    End Sub

    Public Sub frmSkjuvning_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Forces a paint once the form is visible at its final size.
        Picture1.Invalidate()
    End Sub


End Class
