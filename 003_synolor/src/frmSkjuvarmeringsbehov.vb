' Shows the shear reinforcement diagram of the current construction in a zoomable picture box. The
' caller sets the start position and size through the write-only properties before the form loads,
' and Load applies them and creates the zoom helper. Every Paint has the shared construction
' graphics rebuild the draw-object list for the current size, pan and zoom, then plots each
' object. The buttons open modal dialogs, copy or print the diagram, and invalidate the picture so
' it redraws with the new data.
Option Strict On
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math
Public Class frmSkjuvarmeringsbehov
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Filled by Graphics.Create in DrawGraphics and plotted in the Paint handler on every repaint.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)
    Private m_StartTop As Integer
    Private m_StartLeft As Integer
    Private m_StartHeight As Integer
    Private m_StartWidth As Integer
    '
    '====================================================================
    '= VARIABLER FÖR ZOOM FUNKTIONER
    '====================================================================
    Private zoom As clsZoomPictureBox

    ''' <summary>
    ''' Diagram kind handed to the graphics layer when drawing, copying to the clipboard and
    ''' printing.
    ''' </summary>
    Public eGraphics As enumGraphics = enumGraphics.eShearReinforcement

    Public Sub New()
        InitializeComponent()
        Form_Initialize()
    End Sub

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

    Private Sub frmSkjuvarmeringsbehov_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        ' Any start value that was never set is still 0 when applied here.
        Me.Top = CInt(m_StartTop)
        Me.Left = CInt(m_StartLeft)
        Me.Height = CInt(m_StartHeight)
        Me.Width = CInt(m_StartWidth)

        zoom = New clsZoomPictureBox(Me.Picture1, Me.PictureBoxHolderPanel, 1.0F, 0.07F)
        zoom.pictBoxHolderPanelHeight = 100

        ' Bounds the zoom to between a third and four times its current value, so a zoom of 1.0 is
        ' limited to about 0.33 to 4.0.
        zoom.SetZoom(zoom.zoom / 3.0F, zoom.zoom * 4.0F)

        zoom.InitializeMouseHandlers()

    End Sub

    Private Sub btnSettings_Click(sender As Object, e As EventArgs) Handles btnSettings.Click
        dlgInstAsvKlassning.SetAsvDiagram()
        basCyraDex.cyraDex.Frm.ShowDlgModal(Me, dlgInstAsvKlassning)

        Me.Picture1.Invalidate()

    End Sub
    Private Sub btnInlaggning_Click(sender As Object, e As EventArgs) Handles btnInlaggning.Click
        dlgAsSkjuvning.AsSkjuvning = basCyraDex.cyraDex.Construction.CurrentReinforcment.AsShear
        basCyraDex.cyraDex.Frm.ShowDlgModal(Me, dlgAsSkjuvning)
        Me.Picture1.Invalidate()
    End Sub
    Private Sub btnCopy_Click(sender As Object, e As EventArgs) Handles btnCopy.Click
        basCyraDex.cyraDex.frm.CopyToClipboard(Me.Picture1, CInt(eGraphics))
    End Sub
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        With basCyraDex.cyraDex.Construction.Graphics
            ' Switches the shared graphics to printer mode before choosing the single diagram to
            ' print.
            .Diagram = enumGraphics.ePrinter
            .SetOneDiagram(eGraphics)
        End With
        My.Forms.synolorPrintPreviewDialog.PreViewGraphics(Me, CInt(10))
    End Sub

    Private Sub frmBojArmeringsSpec_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the picture 40 pixels narrower and 100 pixels shorter than the form, so an 800 by
        ' 600 form gives a 760 by 500 picture.
        Me.Picture1.Width = Me.Width - 40
        Me.Picture1.Height = Me.Height - 100
        Me.PictureBoxHolderPanel.Height = Me.Picture1.Height
        Me.PictureBoxHolderPanel.Width = Me.Picture1.Width
        Me.Picture1.Invalidate()
    End Sub

    Private Sub DrawGraphics()
        Dim w As Integer = Picture1.Width
        Dim h As Integer = Picture1.Height

        ' Set again on every draw because printing leaves the shared graphics in printer mode.
        basCyraDex.cyraDex.Construction.Graphics.Diagram = eGraphics
        basCyraDex.cyraDex.Construction.Graphics.Create(
            w, h, CInt(zoom.Imgx), CInt(zoom.Imgy), zoom.zoom, Me.drawObjects, False)

    End Sub

    Private Sub pictGrafik_Paint(sender As Object, e As PaintEventArgs) Handles Picture1.Paint
        e.Graphics.Clear(Color.LightGray)
        ' The background is cleared before the zoom transform is applied, so it fills the whole
        ' control.
        Me.zoom.ScaleTransform(e.Graphics)

        Me.DrawGraphics()
        For Each drObj As clsDrawObject In Me.drawObjects
            drObj.Plot(e.Graphics, True, False)
        Next
    End Sub

    ''' <summary>
    ''' Forces the first repaint once the form is visible.
    ''' </summary>
    Public Sub frmSjukarmeringsbehov_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.Picture1.Invalidate()

    End Sub

End Class
