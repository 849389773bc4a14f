''' <summary>
''' Adds Ctrl-based zoom and pan to a PictureBox by keeping a zoom factor and a pan offset (Imgx,
''' Imgy) that the owner's paint code reads, with ScaleTransform applying only the zoom to a
''' Graphics. The constructor hooks focus-on-enter and the double-click reset, while drag and wheel
''' handling are hooked only after InitializeMouseHandlers is called. The private handlers forward
''' to the public MouseDown, MouseMove, MouseWheel and MouseUp, which a form can also call directly.
''' Each change of zoom or pan invalidates the picture box so it repaints. The two reset overloads
''' restore size, position, pan and zoom.
''' </summary>
Public Class clsZoomPictureBox
    Private pictGrafik As PictureBox
    Private pictGrafikHolderPanel As Panel
    ''' <summary>
    ''' Zoom passed to the constructor; reset falls back to it when given no zoom, and reset(width,
    ''' height) always restores it.
    ''' </summary>
    Private _orgZoom As Single

    ''' <summary>
    ''' Cursor position and pan offset captured at MouseDown, so MouseMove measures the whole drag
    ''' from its start instead of adding small steps.
    ''' </summary>
    Private mouseDownPoint As Point
    Private startx As Integer = 0
    Private starty As Integer = 0
    ''' <summary>
    ''' Stops a second MouseDown from overwriting the drag start until MouseUp clears it.
    ''' </summary>
    Private mousepressed As Boolean = False
    Public zoom As Single = 1
    ''' <summary>
    ''' Amount added or taken away per wheel event, whatever the size of e.Delta.
    ''' </summary>
    Private scale As Single
    Private _imgx As Single
    Private _imgy As Single
    ''' <summary>
    ''' Space left below the picture box when reset(zoom) sizes it from the parent's height.
    ''' </summary>
    Property pictBoxHolderPanelHeight As Integer = 120

    ReadOnly Property Imgx As Single
        Get
            Return _imgx
        End Get
    End Property
    ReadOnly Property Imgy As Single
        Get
            Return _imgy
        End Get
    End Property

    ''' <summary>
    ''' Clamp limits for wheel zoom; the constructor sets them to half and three times the starting
    ''' zoom, e.g. 0.5 and 3 for zoom 1.
    ''' </summary>
    Private Property MinZoom As Single
    Private Property MaxZoom As Single

#Region "Constructor"

    ''' <summary>
    ''' Records the box's starting Top and Left for the reset methods.
    ''' </summary>
    Public Sub New(ByRef pictGrafik As PictureBox, ByRef pictGrafikHolderPanel As Panel, Optional zoom As Single = 1, Optional scale As Single = 0.07)
        Me.pictGrafik = pictGrafik
        AddHandler pictGrafik.MouseEnter, AddressOf pictGrafik_MouseEnter
        AddHandler pictGrafik.MouseDoubleClick, AddressOf ResetZoom
        Me.pictGrafikHolderPanel = pictGrafikHolderPanel
        Me.zoom = zoom
        _orgZoom = zoom
        Me.scale = scale

        MinZoom = zoom / 2
        MaxZoom = zoom * 3

        orgTop = pictGrafik.Top
        orgLeft = pictGrafik.Left
    End Sub
#End Region

    ''' <summary>
    ''' Call once after construction; each call adds another subscription, so each event would then
    ''' be handled once per call.
    ''' </summary>
    Public Sub InitializeMouseHandlers()
        AddHandler pictGrafik.MouseDown, AddressOf MouseDownNew
        AddHandler pictGrafik.MouseUp, AddressOf MouseUpNew
        AddHandler pictGrafik.MouseWheel, AddressOf MouseWheelNew
        AddHandler pictGrafik.MouseMove, AddressOf MouseMoveNew
    End Sub

    ''' <summary>
    ''' A middle-button double-click with Ctrl as the only modifier resets to zoom 1, not to the
    ''' original zoom.
    ''' </summary>
    Private Sub ResetZoom(sender As Object, e As MouseEventArgs)
        If e.Button = MouseButtons.Middle And Control.ModifierKeys = Keys.Control Then
            reset(1)
        End If
    End Sub

    ''' <summary>
    ''' The first argument becomes the lower clamp and the second the upper clamp used by
    ''' MouseWheel.
    ''' </summary>
    Public Sub SetZoom(maxZoomIn As Single, maxZoomOut As Single)
        MinZoom = maxZoomIn
        MaxZoom = maxZoomOut
    End Sub

#Region "Event Handlers: Used in form to catch mouse events and pass on EventArgs to Class.Event"

    Private Sub MouseMoveNew(sender As PictureBox, e As MouseEventArgs)
        Me.MouseMove(e)
    End Sub

    Private Sub MouseWheelNew(sender As PictureBox, e As MouseEventArgs)
        Me.MouseWheel(e)
    End Sub

    Private Sub MouseDownNew(sender As PictureBox, e As MouseEventArgs)
        Me.MouseDown(e)
    End Sub

    Private Sub MouseUpNew(sender As PictureBox, e As MouseEventArgs)
        Me.MouseUp()
    End Sub
    Private Sub pictGrafik_MouseEnter(sender As Object, e As EventArgs)
        ' A WinForms control gets wheel events only while it has focus, so this lets Ctrl+wheel
        ' zoom work without clicking first.
        pictGrafik.Select()                             'Dvs når musepekaren pekar på pictGrafik så får den focus
    End Sub

#End Region

    ''' <summary>
    ''' Works only when Ctrl is the sole modifier. After the zoom changes, the pan moves by the
    ''' difference between the cursor's image position at the old and new zoom. Example: x = 200,
    ''' zoom 1 to 1.07 gives 200 and CInt(186.9) = 187, so _imgx drops by 13.
    ''' </summary>
    Sub MouseWheel(e As MouseEventArgs)
        If Control.ModifierKeys <> Keys.Control Then Exit Sub

        Dim last As Single = zoom
        If e.Delta > 0 Then
            zoom = Math.Min(zoom + scale, MaxZoom)
        ElseIf e.Delta < 0 Then
            zoom = Math.Max(zoom - scale, MinZoom)
        End If

        'calc zoom point for last zoom value.
        With e
            Dim x As Integer = .Location.X - pictGrafikHolderPanel.Location.X
            Dim y As Integer = .Location.Y - pictGrafikHolderPanel.Location.Y
            Dim imgPoint As New Point(CInt(x / last), CInt(y / last))
            'calc zoom point for most recent zoom value.
            Dim zoomPoint As New Point(CInt(x / zoom), CInt(y / zoom))
            _imgx = (zoomPoint.X - imgPoint.X) + _imgx
            _imgy = (zoomPoint.Y - imgPoint.Y) + _imgy
        End With

        pictGrafik.Invalidate()

    End Sub
    ''' <summary>
    ''' Pans while the left button and Ctrl are held; the drag distance is divided by zoom so the
    ''' image follows the cursor at any zoom, e.g. a 100-pixel drag at zoom 2 moves the offset by
    ''' 50.
    ''' </summary>
    Sub MouseMove(e As EventArgs)
        Dim e1 = TryCast(e, MouseEventArgs)
        If e1.Button <> MouseButtons.Left Then Exit Sub
        If Control.ModifierKeys <> Keys.Control Then Exit Sub
        With e1
            Dim dx As Integer = .Location.X - mouseDownPoint.X
            Dim dy As Integer = .Location.Y - mouseDownPoint.Y
            _imgx = CInt(startx + (dx / zoom))
            _imgy = CInt(starty + (dy / zoom))
            pictGrafik.Invalidate()
        End With
    End Sub
    Sub MouseDown(e As EventArgs)
        Dim e1 = TryCast(e, MouseEventArgs)
        If e1.Button <> MouseButtons.Left Then Exit Sub
        If mousepressed = True Then Exit Sub
        mousepressed = True
        mouseDownPoint = e1.Location
        startx = CInt(_imgx)
        starty = CInt(_imgy)
    End Sub
    ''' <summary>
    ''' Only clears the flag; MouseMove checks the button and modifier, not this flag.
    ''' </summary>
    Sub MouseUp()
        mousepressed = False
    End Sub

    ''' <summary>
    ''' Multiplies the Graphics' current transform by zoom on both axes, so it must run in the paint
    ''' handler before drawing.
    ''' </summary>
    Sub ScaleTransform(ByRef e As Drawing.Graphics)
        e.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic  'This improves image quality a great deal.
        e.ScaleTransform(zoom, zoom)
    End Sub

    ''' <summary>
    ''' Reset pictGrafik to original size, zoom and pan.
    ''' </summary>
    Sub reset(Optional zoom As Single = Single.MinValue)
        ' The holder panel is sized to match the box. A zoom of Single.MinValue means no value was
        ' passed, and the original zoom is used.
        pictGrafik.Width = pictGrafikHolderPanel.Parent.Width - 40
        pictGrafik.Height = pictGrafikHolderPanel.Parent.Height - pictBoxHolderPanelHeight - 15
        pictGrafikHolderPanel.Width = pictGrafik.Width
        pictGrafikHolderPanel.Height = pictGrafik.Height
        pictGrafik.Top = orgTop
        pictGrafik.Left = orgLeft
        _imgx = orgLeft
        _imgy = orgTop
        If zoom <> Single.MinValue Then
            Me.zoom = zoom
        Else
            Me.zoom = _orgZoom
        End If

        _imgx = orgLeft
        _imgy = orgTop
        pictGrafik.Invalidate()
    End Sub


    Private orgTop As Integer
    Private orgLeft As Integer

    'Alternative reset, can be used when reset(zoom) omitted.
    Sub reset(width As Integer, heigth As Integer)
        ' Both branches below assign _orgZoom, so this overload always returns to the starting
        ' zoom.
        pictGrafik.Width = width
        pictGrafik.Height = heigth
        pictGrafikHolderPanel.Width = pictGrafik.Width
        pictGrafikHolderPanel.Height = pictGrafik.Height
        pictGrafik.Top = orgTop
        pictGrafik.Left = orgLeft
        _imgx = orgLeft
        _imgy = orgTop
        If zoom <> Single.MinValue Then
            Me.zoom = _orgZoom
        Else
            Me.zoom = _orgZoom
        End If

        _imgx = orgLeft
        _imgy = orgTop
        pictGrafik.Invalidate()
    End Sub

End Class
