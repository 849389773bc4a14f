' A form that draws section-force diagrams into the Pictgrafik picture box and lets the user
' inspect, zoom and print them. Toolbar clicks set the bMoment, bTvarkraft and bNedbojning flags
' and invalidate the picture box. Paint then clears it, applies the zoom transform, runs
' DrawGraphics to pass DrawObjects to Graphics.Create, and plots every object in that list. Mouse
' moves hit-test the same list to show a value tooltip, and a right-click changes the load
' combination. The zoom helper is only created in Load, so painting and mouse handling depend on
' Load having run first.
Option Explicit On

Imports System.Drawing.Printing

Public Class frmDiagram


    Public WithEvents frmDiagram_graphics As System.Drawing.Printing.PrintDocument = New PrintDocument

    ''' <summary>
    ''' Shared state: DrawGraphics hands this list to Graphics.Create, Paint plots it, and
    ''' diagramMouseMove hit-tests it.
    ''' </summary>
    Private DrawObjects As New List(Of clsDrawObject)

    Dim ToolTipText As New ToolTip
    Dim UserSkala(2) As Boolean
    Dim xwindow As Single
    Dim zwindow As Single
    ''' <summary>
    ''' These flags choose what is shown. Moment is on by default, moment and Tvarkraft may both be
    ''' on, and Nedbojning is only ever set with the other two off.
    ''' </summary>
    Dim bMoment As Boolean = True
    Dim bTvarkraft As Boolean = False
    Dim bNedbojning As Boolean = False
    ''' <summary>
    ''' Stays False until Load, so DrawGraphics draws nothing before the form and zoom helper are
    ''' ready.
    ''' </summary>
    Dim bGraphics As Boolean = False
    ''' <summary>
    ''' Set through the write-only Start properties before the form loads, and applied in Load. Any
    ''' that are never set stay 0.
    ''' </summary>
    Dim m_StartTop As Integer
    Dim m_StartLeft As Integer
    Dim m_StartHeight As Integer
    Dim m_StartWidth As Integer

    'Zoom
    Dim zoom As clsZoomPictureBox


    Public Sub New()
        InitializeComponent()
        Form_Initialize()
    End Sub

    Private Sub Form_Initialize()

    End Sub

    ''' <summary>
    ''' Applies the stored start geometry, enables drawing and wraps the picture box and its holder
    ''' panel in the zoom helper.
    ''' </summary>
    Private Sub frmDiagram_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Top = m_StartTop
        Me.Left = m_StartLeft
        Me.Height = m_StartHeight
        Me.Width = m_StartWidth
        bGraphics = True
        zoom = New clsZoomPictureBox(Pictgrafik, PictGrafikHolderPanel, 1.0F, 0.07F)
    End Sub

    Public WriteOnly Property StartTop As Integer
        Set(value As Integer)
            m_StartTop = value
        End Set
    End Property

    Public WriteOnly Property StartLeft As Integer
        Set(value As Integer)
            m_StartLeft = value
        End Set
    End Property

    Public WriteOnly Property StartHeight As Integer
        Set(value As Integer)
            m_StartHeight = value
        End Set
    End Property

    Public WriteOnly Property StartWidth As Integer
        Set(value As Integer)
            m_StartWidth = value
        End Set
    End Property

    ''' <summary>
    ''' Despite its name, this handles Resize. It keeps the picture box 40 px narrower and 100 px
    ''' shorter than the form, so an 800x600 form gives 760x500.
    ''' </summary>
    Private Sub frmMain_ResizeEnd(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize
        Pictgrafik.Width = Me.Width - 40
        Pictgrafik.Height = Me.Height - 100
        Pictgrafik.Invalidate()
    End Sub

    Public Sub frmDiagram_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Pictgrafik.Invalidate()
    End Sub

    ''' <summary>
    ''' Each diagram button sets all three flags, so no earlier combination carries over. Print
    ''' opens the preview without repainting.
    ''' </summary>
    Private Sub tbToolBar_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tbToolBar.ItemClicked

        Select Case e.ClickedItem.Name
            Case "buttonMoment"
                bTvarkraft = False
                bNedbojning = False
                bMoment = True
                Pictgrafik.Invalidate()
            Case "buttonTvarkraft"
                bMoment = False
                bNedbojning = False
                bTvarkraft = True
                Pictgrafik.Invalidate()
            Case "buttonMomentTvarkraft"
                bMoment = True
                bNedbojning = False
                bTvarkraft = True
                Pictgrafik.Invalidate()
            Case "buttonNedbojning"
                bTvarkraft = False
                bMoment = False
                bNedbojning = True
                Pictgrafik.Invalidate()
            Case "buttonPrint"
                PreViewGraphics()
        End Select
    End Sub

    Private Sub Picture1_MouseMove(sender As System.Windows.Forms.PictureBox, e As _
        System.Windows.Forms.MouseEventArgs) Handles Pictgrafik.MouseMove
        ' The tooltip gets Nothing when no shown object is under the cursor.
        ToolTipText.SetToolTip(Pictgrafik, diagramMouseMove(e.X, e.Y, DrawObjects))
        zoom.MouseMove(e)
    End Sub

    ''' <summary>
    ''' Converts the cursor position into offsets from each object's start and checks only objects
    ''' whose type is currently shown. The first hit wins. Its zvalue(False) is divided by that
    ''' type's Skala and formatted as "#0.#", so 253 with Skala 10 gives "25.3" and 250 gives "25".
    ''' </summary>
    Private Function diagramMouseMove(x As Single, y As Single, ByRef drawObjects As List(Of clsDrawObject)) As String
        Dim lx, lz As Integer

        For Each DrawObject As clsDrawObject In drawObjects
            lx = CInt(x - DrawObject.lxstart)
            lz = CInt(y - DrawObject.lzstart)
            ' In VB, And binds tighter than Or, so each type is paired only with its own flag.
            If DrawObject.DiagramTyp = enumDiagramTyp.emoment And bMoment Or
                        DrawObject.DiagramTyp = enumDiagramTyp.eTvarkraft And bTvarkraft Or
                        DrawObject.DiagramTyp = enumDiagramTyp.eNedbojning And bNedbojning Then
                If DrawObject.Klickad(lx, lz) Then
                    ' The divisor is chosen by DrawObject.DiagramTyp, so each value uses the scale
                    ' of its own diagram.
                    If DrawObject.DiagramTyp = enumDiagramTyp.emoment Then
                        Return (DrawObject.zvalue(False) / cyraDex.Construction.Graphics.Snittkraft.Moment.Skala).ToString("#0.#")
                    ElseIf DrawObject.DiagramTyp = enumDiagramTyp.eTvarkraft Then
                        Return (DrawObject.zvalue(False) / cyraDex.Construction.Graphics.Snittkraft.Tvarkraft.Skala).ToString("#0.#")
                    ElseIf DrawObject.DiagramTyp = enumDiagramTyp.eNedbojning Then
                        Return (DrawObject.zvalue(False) / cyraDex.Construction.Graphics.Snittkraft.Nebojning.Skala).ToString("#0.#")
                    End If
                End If
            End If
        Next DrawObject
        Return Nothing
    End Function

    ''' <summary>
    ''' The zoom transform is set before DrawGraphics and plotting, so all objects are drawn in
    ''' zoomed coordinates.
    ''' </summary>
    Private Sub Picture1_Paint1(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Pictgrafik.Paint

        e.Graphics.Clear(Color.LightGray)
        zoom.ScaleTransform(e.Graphics)
        DrawGraphics()

        For Each DrawObject As clsDrawObject In DrawObjects
            DrawObject.Plot(e.Graphics, True, False)
        Next

    End Sub

    ''' <summary>
    ''' Passes the picture box size, the zoom offsets (rounded by CInt) and the zoom factor to
    ''' Graphics.Create, together with DrawObjects.
    ''' </summary>
    Public Sub DrawGraphics()

        If bGraphics Then
            Dim imgwidth As Integer = Pictgrafik.Width
            Dim imgheight As Integer = Pictgrafik.Height

            With cyraDex.Construction
                ' The combined case uses the same eMomentDiagram setting as moment alone, and only
                ' the title differs. This branch must come before the single-flag tests.
                If bMoment And bTvarkraft Then
                    .Graphics.Diagram = enumGraphics.eMomentDiagram
                    Me.Text = "Moment- & tvärkraftsdiagram : " & clsLoadCombFile.ULS_Text()
                ElseIf bMoment Then
                    .Graphics.Diagram = enumGraphics.eMomentDiagram
                    Me.Text = "Momentdiagram: " & clsLoadCombFile.ULS_Text()
                ElseIf bTvarkraft Then
                    cyraDex.Construction.Graphics.Diagram = enumGraphics.eTvarkraftDiagram
                    Me.Text = "Tvärkraftsdiagram: " & clsLoadCombFile.ULS_Text()
                ElseIf bNedbojning Then
                    .Graphics.Diagram = enumGraphics.eNedbojningDiagram
                    Me.Text = "Nedböjning: " & clsLoadCombFile.SLS_Text()
                End If
                .Graphics.Create(imgwidth, imgheight, CInt(zoom.Imgx), CInt(zoom.Imgy), zoom.zoom, DrawObjects, False)
            End With
        End If

    End Sub

    ''' <summary>
    ''' A right-click edits the ULS combination base when moment or Tvarkraft is shown, and the SLS
    ''' base otherwise. The dialog starts from the current value, its result is written back, the
    ''' section forces are updated, and the box is repainted. Every button press still reaches
    ''' zoom.MouseDown.
    ''' </summary>
    Private Sub Picture1_MouseDown(sender As System.Windows.Forms.PictureBox, e As _
        System.Windows.Forms.MouseEventArgs) Handles Pictgrafik.MouseDown

        If e.Button = MouseButtons.Right Then
            If bMoment Or bTvarkraft Then         'ULS
                dlgVisaLkb.LoadComb_base_1 = clsLoadCombFile.ULS_base_1
                cyraDex.frm.ShowDlgMouse(Me, Pictgrafik, dlgVisaLkb, e.X, e.Y)
                clsLoadCombFile.ULS_base_1 = dlgVisaLkb.LoadComb_base_1
                cyraDex.Construction.SnittKrafter.Update()
            Else                'SLS
                dlgVisaLkb.LoadComb_base_1 = clsLoadCombFile.SLS_base_1
                cyraDex.frm.ShowDlgMouse(Me, Pictgrafik, dlgVisaLkb, e.X, e.Y)
                clsLoadCombFile.SLS_base_1 = dlgVisaLkb.LoadComb_base_1
                cyraDex.Construction.SnittKrafter.Update()
            End If
            Pictgrafik.Invalidate()
        End If
        zoom.MouseDown(e)

    End Sub

    ''' <summary>
    ''' Despite its name, this handles MouseUp to end the zoom helper's drag.
    ''' </summary>
    Private Sub Pictgrafik_MouseDown(sender As System.Windows.Forms.PictureBox, e As System.Windows.Forms.MouseEventArgs) Handles Pictgrafik.MouseUp
        zoom.MouseUp()
    End Sub

    Private Sub Pictgrafik_MouseWheel(sender As System.Windows.Forms.PictureBox, e As System.Windows.Forms.MouseEventArgs) Handles Pictgrafik.MouseWheel
        zoom.MouseWheel(e)
    End Sub

    ''' <summary>
    ''' Switches Graphics to printer mode and picks DiagramId from the flags. When both moment and
    ''' Tvarkraft are on, moment wins.
    ''' </summary>
    Private Sub PreViewGraphics()
        With cyraDex.Construction.Graphics
            .Diagram = enumGraphics.ePrinterDiagram
            If bMoment Then
                .DiagramId = enumGraphics.eMomentDiagram
            ElseIf bTvarkraft Then
                .DiagramId = enumGraphics.eTvarkraftDiagram
            ElseIf bNedbojning Then
                .DiagramId = enumGraphics.eNedbojningDiagram
            End If
        End With
        synolorPrintPreviewDialog.PreViewGraphics(Me, 10)
    End Sub

End Class
