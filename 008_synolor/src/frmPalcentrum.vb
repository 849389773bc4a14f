' Shows a pile-centre / force-eccentricity diagram in a picture box. When the form is first shown
' and on every resize, Resize_ reads the layout into a scaling helper and stores the window size
' and pixels-per-mm. It then has the shared graphics builder fill drawObjects and invalidates the
' picture, so Paint replays those objects. The picture stays hidden while it is rebuilt.
Option Explicit On

Imports System.IO
Imports System.IO.StringReader
Imports caeGraphics.clsPath
Public Class frmPalcentrum
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled by the builder in DrawGraphics and replayed on each Paint.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)

    Private xwindow As Single
    Private zwindow As Single
    Private xorigopaper As Single
    Private yorigopaper As Single
    Private xyscalegeom As Single
    Private Pixelmm As Single
    Private xstart As Single

    ''' <summary>
    ''' Running Resize_ here makes the first drawing use the size the form actually has once shown.
    ''' </summary>
    Public Sub frmPalcentrum_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Picture1.Visible = False
        Me.Resize_()
    End Sub

    Private Sub frmPalcentrum_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Picture1.Visible = False
    End Sub

    Private Sub ToolStrip_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip.ItemClicked
        Dim stitle As String = CStr(e.ClickedItem.Name)
        Select Case stitle
            Case "buttonPrint"
                Me.Printa()
            Case Else
        End Select
    End Sub

    Private Sub Printa()
    End Sub


    ''' <summary>
    ''' With bPrinter true it only prints a space to p and leaves the caption alone. Otherwise it
    ''' sets the form caption. bRotate90 is not read.
    ''' </summary>
    Private Sub skriv(p As Object, Optional bPrinter As Boolean = False, Optional bRotate90 As Boolean = False)
        Dim s As String = "Pålcentrum / kraftexcentricitet"

        If bPrinter Then
            p.Print(Space(1))
            Exit Sub
        End If
        Me.Text = s

    End Sub

    Private Sub Picture1_Paint(sender As Object, e As Windows.Forms.PaintEventArgs) Handles Picture1.Paint
        e.Graphics.Clear(Color.LightGray)
        ' Both branches plot with the same arguments, so bGeometri does not change the output.
        For Each drawObj As clsDrawObject In Me.drawObjects
            If drawObj.bGeometri Then
                drawObj.Plot(e.Graphics, True, False)
            Else

                drawObj.Plot(e.Graphics, True, False)
            End If
        Next

    End Sub

    Private Sub frmPalcentrum_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Resize_()
    End Sub

    Private Sub DrawGraphics()

        Dim drawWidth As Integer = Picture1.Width
        Dim drawHeight As Integer = Picture1.Height
        ' Diagram is set before Create so the builder knows which diagram to generate.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.ePalcentrumDiagram
        cyraDex.Construction.Graphics.Create(drawWidth, drawHeight, Me.drawObjects, False)
        Me.Picture1.Invalidate()
    End Sub
    Sub Resize_()

        Dim graphicsSize As clsRitSkala = New clsRitSkala

        ' Returning here also skips the final Visible = True, so a minimized form keeps the
        ' picture's current visibility.
        If (WindowState = FormWindowState.Minimized) Then
            Exit Sub
        Else
            Picture1.Visible = False
            ''Get the environment..
            graphicsSize.GetDataFromForm(Me, Picture1, ToolStrip.Top, ToolStrip.Height, 0)
            graphicsSize.LeftMargin = 10
            Me.xstart = graphicsSize.MargLeft
            Me.xwindow = graphicsSize.xwindow
            Me.zwindow = graphicsSize.zwindow
            Me.Pixelmm = graphicsSize.Pixelpermm
            ' RGB returns an OLE colour value, hence the FromOle conversion.
            Me.Picture1.BackColor = ColorTranslator.FromOle(RGB(240, 240, 240))
            DrawGraphics()
            ' Passing bPrinter False means this call only sets the form caption.
            skriv(Me.Picture1, False)

        End If
        Me.Picture1.Visible = True
    End Sub
End Class
