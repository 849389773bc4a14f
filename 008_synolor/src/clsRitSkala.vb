Option Strict Off
Option Explicit On

''' <summary>
''' Scale factors that map geometry in millimetres to pixels on screen or on paper.
''' </summary>
Public Class clsRitSkala
    '   Geometriska storheter i millimeter
    Dim m_GeometriLengdmm As Single

    '   Pixel-koordinater i bildskärmsbilden eller utskriftsbilden
    Dim m_PixelLengd As Single

    '   Pappersstorlekar i millimeter (A-4 eller motsvarande)
    Dim m_PappersLengdmm As Single

    '   Vänstermarginal (plats för bindning)
    Dim m_LeftMargin As Single

    '   2 = 90-graders rotation i ritfönstret
    Dim m_bRotate90 As Boolean

    Dim m_zwindow As Short

    Dim m_xwindow As Short
    '*****************************************************************************
    '
    '        PROCEDURE :    GetDataFromPrinter
    '
    '        INPUT     :    ingen
    '
    '        OUTPUT    :
    '
    '        SYFTE     :    Läs parametrar för grafiken
    '
    '*****************************************************************************
    '
    '        Programhistorik:
    '

    Public Function GetDataFromPrinter(Optional ByVal bRotate90 As Boolean = True) As Object

    End Function

    '*****************************************************************************
    '
    '        PROCEDURE :    GetDataFromForm
    '
    '        INPUT     :    ingen
    '
    '        OUTPUT    :
    '
    '        SYFTE     :    Läs parametrar för grafiken
    '*****************************************************************************
    '
    '        Programhistorik:
    '
    Public Sub GetDataFromForm(ByVal frm As Object, ByVal p As Object, Optional ByVal tbToolBarTop As Short = 0, Optional ByVal tbToolBarHeight As Short = 0, Optional ByVal tbStatusBarHeight As Short = 0)
        'Referens och placering av frm
        p.Top = tbToolBarTop + tbToolBarHeight + 3
        p.Left = 5
        ' The picture box is placed 3 below the toolbar and made 80 lower and 30 narrower than the
        ' form.
        p.Height = frm.Height - 80
        p.Width = frm.Width - 30

        ' CShort throws OverflowException for sizes above 32767.
        m_xwindow = CShort(p.Width)
        m_zwindow = CShort(p.Height)

        '   Pappersstorlekar i millimeter (A-4 eller motsvarande)
        m_PappersLengdmm = p.width

        '   Pixel-koordinater i bildskärmsbilden eller utskriftsbilden
        m_PixelLengd = m_xwindow

        'Antal pixlar per millimeter (samma i x-led och i z-led)
        m_Pixelpermm = m_xwindow / m_PappersLengdmm

        'Initiering av marginaler på papperet
        m_PaperMargLeftmm = PaperMargRightmm
    End Sub

    'property GeometriLumgdmm : Geometrisk Längd i mm
    Public WriteOnly Property GeometriLengdmm() As Single
        Set(ByVal Value As Single)
            m_GeometriLengdmm = Value
        End Set
    End Property
    'property PixelLengdLumgdmm : Geometrisk Längd i pixlar
    Public WriteOnly Property PixelLengd() As Single
        Set(ByVal Value As Single)
            m_PixelLengd = Value
        End Set
    End Property
    'property PappersLengdmm : Pappers Längd i mm
    Public WriteOnly Property PappersLengdmm() As Single
        Set(ByVal Value As Single)
            m_PappersLengdmm = Value
        End Set
    End Property
    Public WriteOnly Property LeftMargin() As Single
        Set(ByVal Value As Single)
            m_LeftMargin = Value
        End Set
    End Property
    'property MargLeft : Pixallängden mellan papperskanten och papperets vänstra marginal
    'Paperets vänstra marginal omfattar den fysiska printermåttet
    Public ReadOnly Property MargLeft() As Single
        Get
            ' Converts the paper margin plus binding margin from mm to pixels. Example: margins 10
            ' and 20, paper 210 mm, 840 pixels gives 30 / 210 * 840 = 120. The paper margin stays
            ' 0 until GetDataFromForm runs.
            MargLeft = ((m_PaperMargLeftmm) + m_LeftMargin) / m_PappersLengdmm * m_PixelLengd
        End Get
    End Property
    'property Rotate90 : 0= no  -1= Rotate90 (y-axis inverted for printer output)
    'RETURNS -1 for TRUE, 0 for FALSE
    Public ReadOnly Property Rotate90() As Single
        Get
            ' CShort(True) is -1 in VB, so this returns -1 or 0, never 1.
            Rotate90 = CShort(m_bRotate90)
        End Get
    End Property
    ReadOnly Property xwindow As Short
        Get
            xwindow = m_xwindow
        End Get
    End Property
    ReadOnly Property zwindow As Short
        Get
            zwindow = m_zwindow
        End Get
    End Property
    'property Pixelpermm : Antal pixlar per millimeter (samma i x-led och i z-led)
    Dim m_Pixelpermm As Single

    ReadOnly Property Pixelpermm As Single
        Get
            Pixelpermm = m_Pixelpermm
        End Get
    End Property

    Dim m_PaperMargLeftmm As Single
    Const PaperMargRightmm As Single = 10


    '*****************************************************************************
    '
    '        PROCEDURE :    SkalaForm
    '
    '        INPUT     :    ingen
    '
    '        OUTPUT    :
    '
    '        SYFTE     :    Läs parametrar för grafiken
    '*****************************************************************************
    '
    '        Programhistorik:
    '
    Public Function SkalaForm() As Single
        ' Usable window width is the width less both paper margins and the binding margin, in
        ' pixels, divided by the geometry length. Example: window 800, 1 pixel per mm, margins 10
        ' and 0, geometry 1000 gives 0.78. A geometry length of 0 gives Infinity, not an
        ' exception.
        SkalaForm = (m_xwindow - m_Pixelpermm * ((2 * m_PaperMargLeftmm) + m_LeftMargin)) / m_GeometriLengdmm

    End Function

    '*****************************************************************************
    '
    '        PROCEDURE :    SkalaPrinter
    '
    '        INPUT     :    ingen
    '
    '        OUTPUT    :
    '
    '        SYFTE     :    Läs parametrar för grafiken
    '
    '*****************************************************************************
    '
    '        Programhistorik:
    '
    Public Function SkalaPrinter() As Single

        Dim m As Short
        Dim rest As Short
        Dim i As Short


        '   Storuppdelning av avståndet
        m = CShort(m_GeometriLengdmm / (m_PappersLengdmm - m_PaperMargLeftmm - m_LeftMargin - PaperMargRightmm))

        '   Rimlig uppdelning
        If (m < 5) Then
            i = 1
        Else
            '   Beräkna som multiple av min(25, 100)
            i = 25
            rest = 25
        End If
        ' Picks the first step strictly greater than m. Example: m = 3 gives 1:4, and m = 7 gives
        ' 1:25. If no step up to 10000 qualifies, the function returns 0.
        For i = i To 10000 Step i
            If ((i > m)) Then
                ' Pixels per geometry millimetre: pixels per paper millimetre divided by the scale
                ' denominator.
                SkalaPrinter = (1 / i) * m_PixelLengd / m_PappersLengdmm
                Exit For
            End If
        Next i

    End Function
    '*****************************************************************************
    '
    '        PROCEDURE :    SkalaFormPrinter
    '
    '        INPUT     :    ingen
    '
    '        OUTPUT    :
    '
    '        SYFTE     :    Läs parametrar för grafiken
    '
    '*****************************************************************************
    '
    '        Programhistorik:
    '
    Public Function SkalaFormPrinter() As Single

        '   Formulärskala per utskriftsskala
        SkalaFormPrinter = (m_Pixelpermm * (m_PappersLengdmm - m_PaperMargLeftmm - m_LeftMargin - PaperMargRightmm)) / m_GeometriLengdmm


    End Function

End Class
