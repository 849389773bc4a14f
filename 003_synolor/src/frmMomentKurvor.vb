' Shows the bending design force diagram in a zoomable picture box. Callers set the start position
' and size through the write-only properties before the form loads, and Load applies them and
' builds the zoom helper. Each paint clears the box, applies the zoom transform, hands the shared
' drawObjects list to the construction's Graphics.Create with the current size, offset and zoom,
' then plots every object in that list. Resize and Shown only invalidate the box to trigger that
' repaint.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Public Class frmMomentKurvor

    Public Sub New()
        InitializeComponent()
        Form_Initialize()
    End Sub

    ''' <summary>
    ''' These four values are read only in Load, so they must be set before the form is shown; any
    ''' left unset stays 0.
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

	Private drawObjects As New System.Collections.Generic.List(Of clsDrawObject)     ' Object collection

    Private m_StartTop As Integer
    Private m_StartLeft As Integer
    Private m_StartHeight As Integer
    Private m_StartWidth As Integer

	Private zoom As clsZoomPictureBox

    Private Sub frmMomentKurvor_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Me.Top = m_StartTop
        Me.Left = m_StartLeft
        Me.Height = m_StartHeight
        Me.Width = m_StartWidth

        zoom = New clsZoomPictureBox(pictGrafik, PictureBoxHolderPanel, 1.0F, 0.07F)
        zoom.pictBoxHolderPanelHeight = 100
        ' The zoom limits scale from the current zoom value; for example, a zoom of 1.0 gives a
        ' range of about 0.33 to 4.
        zoom.SetZoom(zoom.zoom / 3, zoom.zoom * 4)
        zoom.InitializeMouseHandlers()
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        cyraDex.frm.CopyToClipboard(pictGrafik, 2)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Printing switches the shared Graphics object to printer output with only the bending
        ' diagram before the preview is opened.
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinter
            .SetOneDiagram(enumGraphics.eBendingDesignforces)
        End With
        synolorPrintPreviewDialog.PreViewGraphics(Me, 10)
    End Sub

	Private Sub frmMomentKurvor_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
		
		' The picture box keeps a 40 px width and 100 px height margin inside the form, and the
		' holder panel is sized to match it.
		pictGrafik.Width = Me.Width - 40
        pictGrafik.Height = Me.Height - 100
		PictureBoxHolderPanel.Height = pictGrafik.Height
		PictureBoxHolderPanel.Width = pictGrafik.Width
		
        pictGrafik.Invalidate()
	End Sub
	
	Private Sub DrawGraphics()
        Dim sWidth As Integer = pictGrafik.Width
        Dim sHeight As Integer = pictGrafik.Height

        ' The diagram is set back to the bending diagram on every draw, because printing leaves it
        ' set to ePrinter.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.eBendingDesignforces

        cyraDex.Construction.Graphics.Create((sWidth), (sHeight), CInt(zoom.Imgx), CInt(zoom.Imgy), zoom.zoom, drawObjects, False)

    End Sub

    Private Sub pictGrafik_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pictGrafik.Paint
        e.Graphics.Clear(Drawing.Color.LightGray)

        ' The transform is applied before plotting, so every object is drawn in zoomed
        ' coordinates.
        zoom.ScaleTransform(e.Graphics)
        DrawGraphics()

        For Each obj As clsDrawObject In drawObjects
            obj.Plot(e.Graphics, True, False)
        Next

    End Sub

	Public Sub frmMomentKurvor_Shown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Shown
		pictGrafik.Invalidate()
    End Sub

End Class
