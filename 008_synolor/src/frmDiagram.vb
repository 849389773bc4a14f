' Displays a zoomable diagram of construction forces. It switches between a max view and a min
' view, shows force values in a tooltip on hover, and opens a print preview. The caller sets the
' Start properties before the form loads, and Load applies them and creates the zoom helper. Each
' paint applies the zoom transform and has the construction's graphics draw into drawObjects. It
' then plots the objects, filtering geometry by Id against IdDiff. MouseMove hit-tests the same
' list to choose the tooltip text.
Option Strict Off
Option Explicit On

Public Class frmDiagram

	' Klass definierings parameter
    Private drawObjects As New System.Collections.Generic.List(Of clsDrawObject)

    Private xwindow As Single
    Private zwindow As Single

	' Klass variabler
	Dim bMax As Boolean = True
	Dim bMin As Boolean = False
	''' <summary>
	''' Geometry objects with Id below 300 belong to the max view and those at 300 or above to the
	''' min view. Subtracting 300 gives the shared index, so Id 305 and Id 5 both refer to index 5.
	''' </summary>
	Private Const IdDiff As Short = 300

	Dim bGraphics As Boolean = False

	Dim m_StartTop As Integer
	Dim m_StartLeft As Integer
	Dim m_StartHeight As Integer
	Dim m_StartWidth As Integer

    Dim zoom As clsZoomPictureBox


    Public Sub New()


        ' Detta anrop krävs av Windows Form Designer.
        InitializeComponent()

        ' Lägg till eventuell initialiseringskod efter anropet InitializeComponent().
        Form_Initialize()
    End Sub

    ''' <summary>
    ''' These must be set before the form loads, because Load copies them onto the form's bounds;
    ''' any left unset stay 0.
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

    Private Sub frmDiagram_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Top = m_StartTop
        Me.Left = m_StartLeft
        Me.Height = m_StartHeight
        Me.Width = m_StartWidth


        bGraphics = True

        ' Paint, DrawGraphics and MouseMove all read zoom, so they depend on it being created
        ' here.
        zoom = New clsZoomPictureBox(Me.PictGrafik, Me.PictureBoxHolderPanel, 1.0F, 0.07F)
        zoom.InitializeMouseHandlers()
    End Sub

    Public Sub frmDiagram_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' bGraphics only becomes true in Load, so this repaints just once the form has loaded and
        ' is shown.
        If bGraphics Then Me.PictGrafik.Invalidate()

    End Sub


    Private Sub Form_Initialize()


        bMax = True
        bMin = False

    End Sub

    ''' <summary>
    ''' Setting true shows the max view and false the min view; the two flags are always kept
    ''' opposite.
    ''' </summary>
    Public WriteOnly Property VisaMax() As Boolean
        Set(ByVal Value As Boolean)
            bMax = Value
            bMin = Not Value
        End Set
    End Property

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        Dim s As String = e.ClickedItem.Name
        Select Case s
            Case "buttonMax"

                bMax = True
                bMin = False
                PictGrafik.Invalidate()

            Case "buttonMin"
                bMax = False
                bMin = True
                PictGrafik.Invalidate()

            Case "buttonPrint"
                PreViewGraphics()

        End Select
    End Sub

    Private Sub Picture1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictGrafik.Paint
        Dim Text1 As String = ""
        Dim Text2 As String = ""

		' The title shows totals for the current view, with bMax taking precedence; if neither
		' flag is set the title is empty.
		If bMax Then
            Text2 = "Max= " & cyraDex.Construction.MaxMaxKraft.ToString("#") & " kN Min=" & cyraDex.Construction.MaxMinKraft.ToString("#") & " kN"
		ElseIf bMin Then
            Text2 = "Max= " & cyraDex.Construction.MinMaxKraft.ToString("#") & " kN Min=" & cyraDex.Construction.MinMinKraft.ToString("#") & " kN"
		End If

		Me.Text = Text2

		e.Graphics.Clear(Color.LightGray)

		' The transform is applied before any drawing, so the construction drawing and the plotted
		' objects are scaled alike.
		zoom.ScaleTransform(e.Graphics)

        ' Kontruktions ritningar
        DrawGraphics()

        ' Plottar upp samtliga objekt i drawObjects listan
        For Each myObject As clsDrawObject In drawObjects
            ' Non-geometry objects are plotted in both views; only geometry is filtered by view.
            If myObject.bGeometri Then
                If (myObject.Id < IdDiff) And bMax Then
                    myObject.Plot(e.Graphics, True, False)
                ElseIf (myObject.Id >= IdDiff) And bMin Then
                    myObject.Plot(e.Graphics, True, False)
                End If
            Else
                myObject.Plot(e.Graphics, True, False)
            End If
        Next

    End Sub

    Private Sub frmMain_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize


        ' Although named ResizeEnd, this runs on every Resize and keeps the picture 40 px narrower
        ' and 100 px shorter than the form.
        Me.PictGrafik.Width = Me.Width - 40
        Me.PictGrafik.Height = Me.Height - 100

        PictGrafik.Invalidate()

    End Sub

    Private Sub DrawGraphics()

        Dim w As Integer = Me.PictGrafik.Width
        Dim h As Integer = Me.PictGrafik.Height
        cyraDex.Construction.Graphics.Diagram = enumGraphics.eDiagram
        ' The zoom image offsets are truncated to whole pixels before being passed along with the
        ' shared object list.
        cyraDex.Construction.Graphics.Create(w, h,
                                            CInt(zoom.Imgx), CInt(zoom.Imgy),
                                            drawObjects, False)
	End Sub

    ' Hanterar ToolTips beroende av muspekarens läge
    ' Kollar i första hand alltid den lägsta nivån
    Private Sub Picture1_MouseMove(ByVal sender As System.Windows.Forms.PictureBox,
                                   ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictGrafik.MouseMove


        Dim i As Integer
        Dim Id As Short
        Dim xps As Integer
        Dim yps As Integer
        ' Scanning from the end means the last object in the list wins when several overlap. Mouse
        ' coordinates are made relative to each object's start point before hit-testing.
        For i = drawObjects.Count - 1 To 0 Step -1

            xps = e.X - drawObjects(i).lxstart
            yps = e.Y - drawObjects(i).lzstart

            If drawObjects(i).Klickad(xps, yps) Then


                If drawObjects(i).bGeometri Then
                    If drawObjects(i).Id < IdDiff Then
                        ' max pålkrafter
                        Id = drawObjects(i).Id
                    Else
                        ' min Pålkraft
                        Id = CShort(drawObjects(i).Id - IdDiff)
                    End If
                    ' Both max and min values for the shared index are shown, whichever view's
                    ' object was hovered.
                    Me.ToolTip1.SetToolTip(Me.PictGrafik, "Max=" & cyraDex.Construction(Id).ToString("#0.0") & " Min=" & cyraDex.Construction.MinKraft(Id).ToString("#0.0"))
                End If


                ' The first hit ends the search, so hovering a non-geometry object leaves the
                ' tooltip unchanged.
                Exit For
            End If
        Next

    End Sub

    Private Sub PreViewGraphics()


        With cyraDex.Construction.Graphics
            ' The graphics are switched to printer output for the diagram before the preview
            ' dialog is opened.
            .Diagram = enumGraphics.ePrinterDiagram
            .DiagramId = enumGraphics.eDiagram
        End With


        Call synolorPrintPreviewDialog.PreViewGraphics(Me, 10)

    End Sub



End Class
