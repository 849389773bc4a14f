''' <summary>
''' Form that shows the Armeringsbehov diagram and lets the user copy or print it. Each resize fits
''' Picture1 to the form, asks the shared cyraDex.Construction.Graphics to build draw objects into
''' drawObjects for that picture size, and then invalidates the picture. Paint draws those objects
''' on a light gray background. The start position and size are only stored when set and are applied
''' in Load, so they must be set before the form is shown. Printing changes the shared Diagram
''' setting, and DrawGraphics sets it back before each rebuild.
''' </summary>
Public Class frmArmeringsbehovDiagram
    ''' <summary>
    ''' Filled by Graphics.Create in DrawGraphics and read by the Paint handler.
    ''' </summary>
    Private drawObjects As New List(Of clsDrawObject)
    Private Skala As New clsSkalan

    Private xwindow As Single
    Private zwindow As Single
    Private xyscalegeom As Single
    Private Pixelmm As Single
    Private xstart As Single
    '
    ' Form startup variables
    '
    Private m_StartTop As Integer
    Private m_StartLeft As Integer
    Private m_StartHeight As Integer
    Private m_StartWidth As Integer

    Private img As Image

    Public Sub New()
        MyBase.New()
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

    Private Sub frmArmeringsbehovDiagram_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' A size change made here raises Resize, which builds the diagram for the new size.
        Me.Top = m_StartTop
        Me.Left = m_StartLeft
        Me.Height = m_StartHeight
        Me.Width = m_StartWidth
        cyraDex.Construction.Graphics.Diagram() = enumGraphics.eArmeringsbehov

    End Sub

    Private Sub toolStrip_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles toolStrip.ItemClicked
        ' mouse down event for toolstrip click
        Select Case e.ClickedItem.Name

            Case "buttonCopy"

                Call cyraDex.frm.CopyToClipboard(Me.Picture1, enumGraphics.eArmeringsbehov)

            Case "buttonPrint"

                With cyraDex.Construction.Graphics
                    ' The shared Diagram setting stays at ePrinter after printing until
                    ' DrawGraphics resets it.
                    .Diagram = enumGraphics.ePrinter
                    .PageNumbers = New List(Of Integer) From {1, 2}
                End With

                synolorPrintPreviewDialog.PreViewReport(Me, 10)

            Case Else

        End Select

    End Sub

    Private Sub frmAsDiagram_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The picture is inset from the form size, so an 800x600 form gives a 760x500 picture.
        Me.Picture1.Width = Me.Width - 40
        Me.Picture1.Height = Me.Height - 100
        DrawGraphics()
    End Sub

    Private Sub DrawGraphics()
        Dim PictureWidth As Integer = Me.Picture1.Width
        Dim PictureHeight As Integer = Me.Picture1.Height

        ' Reset on every rebuild because a print may have left the setting at ePrinter.
        cyraDex.Construction.Graphics.Diagram = enumGraphics.eArmeringsbehov
        cyraDex.Construction.Graphics.Create(PictureWidth, PictureHeight, drawObjects, False)

        ' Invalidate queues a Paint, which draws the rebuilt objects.
        Me.Picture1.Invalidate()
    End Sub

    Private Sub pictGrafik_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Picture1.Paint

        Dim drawObject As clsDrawObject

        ' The whole picture is cleared first because every paint redraws all the objects.
        e.Graphics.Clear(Color.LightGray)

        '
        ' Ritar alla drawobjects som finns i loop
        '
        For Each drawObject In Me.drawObjects
            drawObject.Plot(e.Graphics, True, False)
        Next drawObject

    End Sub

End Class
