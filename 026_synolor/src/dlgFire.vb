''' <summary>
''' Dialog that shows a fire curve diagram for the section held in cyradex.Construction. The form's
''' position and size come from four write-only properties that are applied on Load. On Shown and on
''' every resize, the shared Graphics object builds the diagram into the DrawObjects list at the
''' picture box's size, and an invalidate makes Paint plot that list on a light gray background. The
''' same list drives the mouse-over tooltip and the clipboard copy, while printing goes through the
''' preview dialog after the fire diagram type is selected.
''' </summary>
Public Class dlgFire
    Inherits System.Windows.Forms.Form

    Dim DrawObjects As New List(Of clsDrawObject)

    Dim xwindow, zwindow As Single 'Aktuellt värde för windowreglering
    Dim xyscalegeom As Single 'Skalningsfaktor mellan världens koordinatsystem
    Dim Pixelmm As Single  'PixelsTomm
    Dim xstart As Single ' startvärde för vänstermarginalen
    ''' <summary>
    ''' Placement values applied in Load; any property left unset stays 0, so callers set all four
    ''' before showing the form.
    ''' </summary>
    Private m_StartTop As Integer
    Private m_StartLeft As Integer
    Private m_StartHeight As Integer
    Private m_StartWidth As Integer

    Dim bGraphics As Boolean = True

    Dim ToolTip1 As New ToolTip

    ''' <summary>
    ''' Last pointer position seen by MouseMove, used to skip repeated events at the same point.
    ''' </summary>
    Dim oldex As Integer = 0
    Dim oldey As Integer = 0

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()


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

    Private Sub frmDiagram_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Placering av dialogfönstret
        Me.Top = m_StartTop
        Me.Left = m_StartLeft
        Me.Height = m_StartHeight
        Me.Width = m_StartWidth

        bGraphics = True

    End Sub

    Public Sub frmDiagram_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'Måste hanteras i Shown eller OnShowd eftersom form-load inte nås dålig behandling av fönster

        Me.Text = "Brand kurva för profil " & cyradex.Construction.Section.Desc & " med Am/V=" & cyradex.Construction.Section.AmV.ToString("0")

        'Ritar alla linjer
        If bGraphics = True Then DrawGraphics()

    End Sub

    Private Sub Picture1_MouseMove1(sender As PictureBox, e As MouseEventArgs) Handles Picture1.MouseMove

        ' Each object is tested with the pointer offset from its own origin, e.g. e.X=150 with
        ' lxstart=100 gives xtemp=50; when several objects match, the last one in the list sets
        ' the tooltip, shown as a rounded whole number.
        If e.X = oldex And e.Y = oldey Then
            'Obs MouseMove händer flera gånger utan att koordinaatet ändras
        Else
            For Each objitem In DrawObjects
                Dim xtemp As Integer = e.X - objitem.lxstart
                Dim ytemp As Integer = e.Y - objitem.lzstart
                If objitem.Klickad(xtemp, ytemp) Then
                    ToolTip1.SetToolTip(Picture1, objitem.zvalue(True).ToString("0"))
                End If
            Next

        End If

        oldex = e.X
        oldey = e.Y

    End Sub
    Private Sub Picture1_MouseDown(sender As PictureBox, e As MouseEventArgs) Handles Picture1.MouseDown

    End Sub

    Private Sub DiagramButtons_ItemClicked(sender As System.Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles DiagramButtons.ItemClicked


        ' Dispatch is by item name, so renaming a toolbar button in the designer stops its action
        ' from running.
        Select Case e.ClickedItem.Name

            Case "btnPrint"
                PreViewGraphics()
            Case "btnKopiera"
                CopyToClipboard()
            Case Else
                'Inget
        End Select

    End Sub

    Private Sub Picture1_Paint1(sender As Object, e As PaintEventArgs) Handles Picture1.Paint

        e.Graphics.Clear(Color.LightGray)

        For Each objitem In DrawObjects
            objitem.Plot(e.Graphics, True, False)

        Next

    End Sub

    Private Sub frmMain_ResizeEnd(sender As Object, e As System.EventArgs) Handles MyBase.Resize

        ' Keeps fixed margins around the picture box; an 800 by 600 form gives a 760 by 500
        ' picture box, and the diagram is then rebuilt at that size.
        Picture1.Width = Me.Width - 40
        Picture1.Height = Me.Height - 100

        DrawGraphics()

    End Sub

    Public Sub DrawGraphics()

        If bGraphics Then

            Dim lx As Integer = Picture1.Width
            Dim lz As Integer = Picture1.Height

            ' The diagram type is set before Create because the Graphics object is shared through
            ' cyradex.Construction; Create receives the list that Paint, MouseMove and the
            ' clipboard copy all read.
            With cyradex.Construction
                .Graphics.Diagram = enumGraphics.eFireDiagram
                .Graphics.Create(lx, lz, DrawObjects, False)

                Picture1.Invalidate()

            End With

        End If

    End Sub
    Private Sub PreViewGraphics()

        With cyradex.Construction
            ' Selects the fire diagram on the shared Graphics object before the preview dialog is
            ' opened.
            .Graphics.Diagram = enumGraphics.eFireDiagram
        End With

        synolorPrintPreviewDialog.PreViewGraphics(Me, 10)

    End Sub
    Private Sub CopyToClipboard()

        Dim bitmap1 As Bitmap
        ' The bitmap has the same size as Picture1, so objects laid out for the screen fit the
        ' copy. The clipboard keeps the bitmap, so it is not disposed here.
        bitmap1 = New Bitmap(Picture1.Width, Picture1.Height)

        Using graphics1 As Graphics = Graphics.FromImage(bitmap1)
            ' White background instead of the screen's light gray, with the same plot settings as
            ' Paint.
            graphics1.Clear(Color.White)

            For Each objitem As clsDrawObject In DrawObjects
                objitem.Plot(graphics1, True, False)
            Next
        End Using

        Clipboard.SetImage(bitmap1)

    End Sub

End Class
