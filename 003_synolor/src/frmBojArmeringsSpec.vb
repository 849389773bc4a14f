' Shows a bending reinforcement diagram in a zoomable picture box, with buttons that copy it to
' the clipboard or open a print preview. The caller sets the four Start properties before the form
' loads, and Load applies them as position and size, selects the diagram type and builds the zoom
' helper. Each repaint clears the picture, applies the zoom transform, has the shared graphics
' object rebuild drawObjects for the current size, pan and zoom, and then plots each object.
' Resize and the checkbox change state and then invalidate the picture, so all drawing happens in
' Paint.
Option Strict Off
Option Explicit On

Public Class frmBojArmeringsSpec

    'Innehåller en formulärbeskrivning
    Private omVisaxkrd As New clsCheckJN
    ''' <summary>
    ''' Shared between DrawGraphics, which passes it to Graphics.Create to be filled, and Paint,
    ''' which plots whatever it holds afterwards.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)
    Private xwindow As Single
    Private zwindow As Single
    Private xyscalegeom As Single
    Private Pixelmm As Single

    Private xstart As Single

    Private iAntalObject As Short
    ''' <summary>
    ''' VB bounds are inclusive, so each of these arrays has 151 elements, indexed 0 to 150.
    ''' </summary>
    Private iJarn(150) As Short
    Private fJarnDiam(150) As Single
    Private fyAs(150) As Single
    Private fxAsBeg(150) As Single
    Private fxAsEnd(150) As Single
    Private iAntalAsRader As Short

    ''' <summary>
    ''' These stay 0 until their setters run; Load copies them onto the form, so they must be set
    ''' before the form is shown.
    ''' </summary>
    Private m_StartTop As Integer
    Private m_StartLeft As Integer
    Private m_StartHeight As Integer
    Private m_StartWidth As Integer
    Private zoom As clsZoomPictureBox

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        Form_Initialize()
    End Sub

    ' ===========================================
    WriteOnly Property StartTop() As Integer
        ' ===========================================
        Set(ByVal Value As Integer)
            m_StartTop = Value
        End Set
    End Property

    ' ===========================================
    WriteOnly Property StartLeft() As Integer
        ' ===========================================
        Set(ByVal Value As Integer)
            m_StartLeft = Value
        End Set
    End Property

    ' ===========================================
    WriteOnly Property StartHeight() As Integer
        ' ===========================================
        Set(ByVal Value As Integer)
            m_StartHeight = Value
        End Set
    End Property

    ' ===========================================
    WriteOnly Property StartWidth() As Integer
        ' ===========================================
        Set(ByVal Value As Integer)
            m_StartWidth = Value
        End Set
    End Property

    Private Sub Form_Initialize()

    End Sub

    Private Sub frmBojArmeringsSpec_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' --------
        ' Cheeckar in värden i formulär
        ' --------
        Me.Top = m_StartTop
        Me.Left = m_StartLeft
        Me.Height = m_StartHeight
        Me.Width = m_StartWidth

        ' Print switches Diagram to ePrinter, and DrawGraphics sets it back to
        ' eBendingReinforcement on every repaint, so screen drawing picks up again after a print.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.eBendingReinforcement

        Me.zoom = New clsZoomPictureBox(Me.Picture1, Me.PictureBoxHolderPanel, 1.0F, 0.07F)
        Me.zoom.pictBoxHolderPanelHeight = 100
        ' Passes one third and four times the current zoom; if the zoom starts at 1.0, these are
        ' about 0.33 and 4.
        Me.zoom.SetZoom(Me.zoom.zoom / 3, Me.zoom.zoom * 4)
        Me.zoom.InitializeMouseHandlers()
    End Sub

    Private Sub chkVisaxkrd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkVisaxkrd.Click
        ' ----------------------------
        '
        ' ----------------------------
        omVisaxkrd.Value = chkVisaxkrd.Checked
        Me.Picture1.Invalidate()
    End Sub

    Private Sub btnCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        Call cyraDex.frm.CopyToClipboard(Picture1, 4)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinter
            Call .SetOneDiagram(enumGraphics.eBendingReinforcement)
        End With

        synolorPrintPreviewDialog.PreViewGraphics(Me, 10)

    End Sub

    Private Sub frmBojArmeringsSpec_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' ---------------
        ' Vid resize av form justeras picture-height och width i samma proportioner som
        'formulärets
        ' ----------------
        Picture1.Width = Me.Width - 40
        Picture1.Height = Me.Height - 100
        PictureBoxHolderPanel.Height = Picture1.Height
        PictureBoxHolderPanel.Width = Picture1.Width
        Me.Picture1.Invalidate()
    End Sub

    Private Sub DrawGraphics()

        Dim bmw As Integer
        Dim bmh As Integer

        bmw = Picture1.Width
        bmh = Picture1.Height

        cyraDex.Construction.Graphics.Diagram = enumGraphics.eBendingReinforcement
        ' Gets the picture's pixel size, the pan offsets rounded to whole pixels by CInt, the zoom
        ' factor and the list to fill.
        cyraDex.Construction.Graphics.Create(bmw, bmh, CInt(Me.zoom.Imgx), CInt(Me.zoom.Imgy), Me.zoom.zoom, drawObjects, False)

    End Sub


    Private Sub pictGrafik_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Picture1.Paint
        e.Graphics.Clear(Color.LightGray)

        ' Applied before plotting, so the objects that DrawGraphics creates are drawn in zoomed
        ' and panned coordinates.
        Call Me.zoom.ScaleTransform(e.Graphics)

        Me.DrawGraphics()

        'Vet ej vad detta betyder
        Dim obj As clsDrawObject
        For Each obj In Me.drawObjects
            obj.Plot(e.Graphics, True, False)
        Next

    End Sub

    '================================================================================================================
    Public Sub frmBojArmeringsSpec_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        '================================================================================================================

        Picture1.Invalidate()

    End Sub

End Class
