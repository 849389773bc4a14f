' Base class for drawing output. It holds page-selection lists, a rotation (270 by default), a
' scale in pixels per mm (5 by default) and an optional translate offset, all as plain state that
' callers and subclasses set and read. Create is the overridable entry point that fills a list of
' clsDrawObject for a given window size; here it does nothing. Valid requires a window larger than
' 100 in both directions. Rub appends a heading text object to the caller's list.
Imports System.Drawing.Drawing2D

Public MustInherit Class clsGraphics_bas
    Private m_pageNumber As Integer
    Private m_FromPageNumber As Integer
    Private m_ToPageNumber As Integer
    Private m_PageNumbers As New List(Of Integer)
    Private m_PageNumbersCombined As New List(Of Integer)

    Private m_Pixelmm As Single = 5
    Private m_iRotation As Integer = 270
    Private m_bUseTranslateTransform As Boolean
    Private m_iTranslateTransformdX, m_iTranslateTransformdY As Integer

    ''' <summary>
    ''' Membership test only: a page listed twice prints once here but counts twice in Pages.
    ''' </summary>
    Public Function ToPrint(pageNumber As Integer) As Boolean
        Return m_PageNumbers.Contains(pageNumber)
    End Function
    Public Function ToPrintCombined(pageNumber As Integer) As Boolean
        Return m_PageNumbersCombined.Contains(pageNumber)
    End Function
    Public Property UseTranslateTransform As Boolean
        Get
            Return m_bUseTranslateTransform
        End Get
        Set(value As Boolean)
            m_bUseTranslateTransform = value
        End Set
    End Property
    Public Property TranslateTransformdX As Integer
        Get
            Return m_iTranslateTransformdX
        End Get
        Set(value As Integer)
            m_iTranslateTransformdX = value
        End Set
    End Property
    Public Property TranslateTransformdY As Integer
        Get
            Return m_iTranslateTransformdY
        End Get
        Set(value As Integer)
            m_iTranslateTransformdY = value
        End Set
    End Property


    ''' <summary>
    ''' The getter returns the class's own list and the setter stores the caller's list object, so
    ''' later edits on either side are shared.
    ''' </summary>
    Public Property PageNumbers As List(Of Integer)
        Get
            Return m_PageNumbers
        End Get
        Set(value As List(Of Integer))
            m_PageNumbers = value
        End Set
    End Property
    Public Property PageNumbersCombined As List(Of Integer)
        Get
            Return m_PageNumbersCombined
        End Get
        Set(value As List(Of Integer))
            m_PageNumbersCombined = value
        End Set
    End Property
    Public Property pageNumber() As Integer
        Get
            Return m_pageNumber
        End Get
        Set(value As Integer)
            m_pageNumber = value
        End Set
    End Property
    Public Function Pages() As Integer
        Return m_PageNumbers.Count
    End Function

    Public Property Rotation() As Integer
        Get
            Return m_iRotation
        End Get
        Set(value As Integer)
            m_iRotation = value
        End Set
    End Property
    ''' <summary>
    ''' The Integer property over a Single field rounds on read, and it can only store whole
    ''' numbers.
    ''' </summary>
    Public Property Pixelmm() As Integer
        Get
            Return m_Pixelmm
        End Get
        Set(value As Integer)
            m_Pixelmm = value
        End Set
    End Property
    Public WriteOnly Property Diagram() As Integer
        Set(value As Integer)
        End Set
    End Property

    ''' <summary>
    ''' Subclasses override this to append their drawing objects; the base version adds nothing.
    ''' </summary>
    Public Overridable Overloads Sub Create(xwindow As Integer, zwindow As Integer, drawObjects As List(Of clsDrawObject), Optional clipboard As Boolean = False)

    End Sub
    Public Function Valid(ByVal xwindow As Integer, ByVal zwindow As Integer) As Boolean
        ' Both sizes must be strictly greater than 100; for example, 100 by 500 fails.
        If xwindow > 100 And zwindow > 100 Then
            Return True
        Else
            Return False
        End If
    End Function
#Region "Rubrik"
    ''' <summary>
    ''' Places a size-15 heading at x 0 and z -15 on the paper and appends it to the end of
    ''' drawObjects.
    ''' </summary>
    Protected Sub Rub(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal szRub As String, drawObjects As List(Of clsDrawObject))
        Dim drawTxt As New clsDrawObject
        drawTxt.xstartpaper = 0 '  obeachtad Konstruktionspalten
        drawTxt.zstartpaper = -15 '  obeachtad Konstruktionspalten
        drawTxt.TextSize = 15
        drawTxt.text = szRub
        drawObjects.Add(drawTxt)
    End Sub
#End Region

End Class
