''' <summary>
''' Shows a zoomable, pannable plan diagram in a picture box. Load applies the start position and
''' size set through the write-only Start properties, then wraps the picture box and its holder
''' panel in a zoom helper. Each paint clears the surface, applies the zoom transform, has the
''' shared construction graphics object build drawObjects for the current size and zoom position,
''' and plots every object. Mouse events go straight to the zoom helper. The checkbox and toolbar
''' change shared construction settings, copy the picture, or open a print preview.
''' </summary>
Public Class frmPalPlan

    Private drawObjects As New List(Of clsDrawObject)
    Private xwindow As Single
    Private zwindow As Single
    Private bGraphics As Boolean = False
    ''' <summary>
    ''' Set all four Start properties before the form is shown, because Load copies them onto Top,
    ''' Left, Height and Width and any unset one stays 0.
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
    Private m_StartTop As Integer
    Private m_StartLeft As Integer
    Private m_StartHeight As Integer
    Private m_StartWidth As Integer
    Private zoom As clsZoomPictureBox
    Private Sub frmDiagram_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = m_StartTop
        Me.Left = m_StartLeft
        Me.Height = m_StartHeight
        Me.Width = m_StartWidth
        bGraphics = True
        ' Paint and the mouse handlers use zoom without a check, so it must be created here before
        ' any of them run.
        zoom = New clsZoomPictureBox(Pictgrafik, PictgrafikHolderPanel, 1.0F, 0.07F)
    End Sub
    Public Sub frmDiagram_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' The box is ticked whenever lValue is nonzero.
        chkxykrd.Checked = (cyraDex.Construction.omxykrd.lValue <> 0)
        If bGraphics Then Pictgrafik.Invalidate()
    End Sub
    Private Sub chkxykrd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkxykrd.Click
        ' IIf returns Object, so the comparison with 1 turns the tick state into a Boolean. The
        ' redraw then shows the new setting.
        cyraDex.Construction.omxykrd.Value = IIf(chkxykrd.Checked, 1, 0) = 1
        Pictgrafik.Invalidate()
    End Sub

    Private Sub ToolStrip_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip.ItemClicked
        Select Case e.ClickedItem.Name
            Case "buttonCopy"
                cyraDex.frm.CopyToClipboard(Pictgrafik, 2)
            Case "buttonPrint"
                PreViewGraphics()
        End Select

    End Sub

    Private Sub Picture1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Pictgrafik.Paint
        e.Graphics.Clear(System.Drawing.Color.LightGray)
        zoom.ScaleTransform(e.Graphics)
        ' Diagram is set back to the plan on every paint because PreViewGraphics switches it to
        ' the printer mode.
        DrawGraphics()
        For Each obj As clsDrawObject In drawObjects
            obj.Plot(e.Graphics, True, False)
        Next
    End Sub
    Private Sub frmMain_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' With a 640 by 480 form, the picture becomes 600 by 380. The holder panel is kept the
        ' same size, and this runs on every Resize.
        Pictgrafik.Width = Me.Width - 40
        Pictgrafik.Height = Me.Height - 100
        PictgrafikHolderPanel.Width = Pictgrafik.Width
        PictgrafikHolderPanel.Height = Pictgrafik.Height
        Pictgrafik.Invalidate()
    End Sub
    Private Sub DrawGraphics()
        Dim picWidth As Integer = Pictgrafik.Width
        Dim picHeight As Integer = Pictgrafik.Height
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePalPlanDiagram
            .Create(picWidth, picHeight, CInt(zoom.Imgx), CInt(zoom.Imgy), drawObjects, False)
        End With
    End Sub

    Private Sub PreViewGraphics()
        With cyraDex.Construction.Graphics
            ' Printer mode with DiagramId set tells the preview which diagram to render.
            .Diagram = enumGraphics.ePrinterDiagram
            .DiagramId = enumGraphics.ePalPlanDiagram
        End With
        synolorPrintPreviewDialog.PreViewGraphics(Me, 10)
    End Sub

    ''' <summary>
    ''' Dragging and wheel zoom are handled entirely by the zoom helper.
    ''' </summary>
    Private Sub Pictgrafik_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pictgrafik.MouseDown
        zoom.MouseDown(e)
    End Sub
    Private Sub Pictgrafik_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pictgrafik.MouseUp
        zoom.MouseUp()
    End Sub
    Private Sub Pictgrafik_MouseWheel(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pictgrafik.MouseWheel
        zoom.MouseWheel(e)
    End Sub
    Private Sub Pictgrafik_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Pictgrafik.MouseMove
        zoom.MouseMove(e)
    End Sub
End Class
