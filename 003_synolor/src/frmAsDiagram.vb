' Shows the bending reinforcement requirement diagram in a zoomable picture box. On load, the form
' takes its position and size from the write-only Start properties and wraps Picture1 in a zoom
' helper. Each paint clears the box, applies the zoom transform, has the shared construction
' graphics rebuild drawObjects for the current size, offset and zoom, and plots them. The dialog
' buttons, resizing and showing all end by invalidating Picture1, so every change is redrawn
' through that same paint path.
Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms

Public Class frmAsDiagram
    ''' <summary>
    ''' Shared by DrawGraphics, which passes it to Create, and the Paint handler, which plots its
    ''' contents.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)
    Private Skala As New clsSkalan    ' clsSkalan
    Private xwindow, zwindow, xyscalegeom, Pixelmm, xstart As Single
    Private m_StartTop As Integer
    Private m_StartLeft As Integer
    Private m_StartHeight As Integer
    Private m_StartWidth As Integer
    Private img As System.Drawing.Image
    Private zoom As clsZoomPictureBox

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        Form_Initialize()

    End Sub

    ''' <summary>
    ''' The four Start values are read only in the Load handler, so they must be set before the form
    ''' is shown.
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

    Private Sub frmAsDiagram_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = m_StartTop
        Me.Left = m_StartLeft
        Me.Height = m_StartHeight
        Me.Width = m_StartWidth

        zoom = New clsZoomPictureBox(Picture1, PictureBoxPanelHolder, 1.0F, 0.07F)

        zoom.pictBoxHolderPanelHeight = 100

        ' Calls SetZoom with a third and four times the current zoom, for example 1/3 and 4 when
        ' the zoom is 1.
        zoom.SetZoom(zoom.zoom / 3.0F, zoom.zoom * 4.0F)

        zoom.InitializeMouseHandlers()
    End Sub

    Public Sub frmDiagram_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Picture1.Invalidate()
    End Sub

    Private Sub btnSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSettings.Click
        cyraDex.frm.ShowDlgModal(Me, dlgInstAsDiagram)
        Picture1.Invalidate()
    End Sub

    Private Sub btnInlaggning_Click(sender As Object, e As EventArgs) Handles btnInlaggning.Click
        ' The current bending data is handed to the dialog before it opens.
        dlgAsBojning.AsBending = cyraDex.Construction.CurrentReinforcment.AsBending
        cyraDex.frm.ShowDlgModal(Me, dlgAsBojning)
        Picture1.Invalidate()
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        cyraDex.frm.CopyToClipboard(Picture1, 3)
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Switches the shared graphics to printer output for the preview. The next paint sets
        ' Diagram back, because DrawGraphics assigns it again.
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinter
            .SetOneDiagram(enumGraphics.eBendingRequirement)
        End With

        synolorPrintPreviewDialog.PreViewGraphics(Me, 10)
    End Sub

    Private Sub frmAsDiagram_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        ' The picture box keeps a 40 px horizontal and 100 px vertical margin. An 800 by 600 form
        ' gives a 760 by 500 box, and the holder panel is matched to it.
        Picture1.Width = Width - 40
        Picture1.Height = Height - 100
        PictureBoxPanelHolder.Height = Picture1.Height
        PictureBoxPanelHolder.Width = Picture1.Width

        Picture1.Invalidate()
    End Sub

    Private Sub DrawGraphics()
        Dim width_ As Integer = Picture1.Width
        Dim heigth_ As Integer = Picture1.Height

        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.eBendingRequirement
            ' The zoom offsets are rounded to whole pixels by CInt.
            .Create(width_, heigth_, CInt(zoom.Imgx), CInt(zoom.Imgy), zoom.zoom, drawObjects, False)
        End With
    End Sub

    Private Sub pictGrafik_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Picture1.Paint
        e.Graphics.Clear(Color.LightGray)

        ' The transform is applied before the objects are plotted, so their coordinates are drawn
        ' zoomed.
        zoom.ScaleTransform(e.Graphics)

        DrawGraphics()
        For Each drObj As clsDrawObject In drawObjects
            drObj.Plot(e.Graphics, True, False)
        Next
    End Sub
End Class
