''' <summary>
''' Holds the settings used to place one piece of drawing text: a size class, vertical and
''' horizontal alignment, angle, integer position and a model scale. The size class is turned into
''' an actual text height by GetSize, which multiplies one of the public per-size heights by the
''' model scale. GetTextLengd and dytext build on that height to estimate text length and line
''' spacing. Init returns the style to its defaults but leaves position, model scale and the
''' per-size heights as they are.
''' </summary>
Public Class clsDrawText

    Public Mattlinje As New clsMattLinje

    Private mSize As enumTextSizeDxfText = enumTextSizeDxfText.eDxf_3_5mm
    Public mWidthFactor As enumTextWidth = enumTextWidth.eDxf_none
    ''' <summary>
    ''' Base heights for each size class. They are public so callers can change them, and GetSize
    ''' multiplies them by mModellSkala.
    ''' </summary>
    Public mSize2mm As Single = 2.0
    Public mSize3mm As Single = 3.5
    Public mSize5mm As Single = 5.0
    Public mSize6mm As Single = 6.0

    Private mVertical As enumVerticalDxfText
    Private mHorizontal As enumHorizontalDxfText
    Private mAngle As Single
    Private mx As Integer
    Private my As Integer
    ''' <summary>
    ''' Scale multiplier for every height. It is set to 1.0 in the constructor and is not reset by
    ''' Init.
    ''' </summary>
    Private mModellSkala As Single

    Public Sub New()

        mVertical = enumVerticalDxfText.eDxf_Baseline
        mHorizontal = enumHorizontalDxfText.eDxf_Left
        mAngle = 0.0
        mModellSkala = 1.0

    End Sub

    ''' <summary>
    ''' Resets alignment, size, width factor and angle only. Position, model scale and the base
    ''' heights keep their current values.
    ''' </summary>
    Public Sub Init()

        mVertical = enumVerticalDxfText.eDxf_Baseline
        mHorizontal = enumHorizontalDxfText.eDxf_Left
        mSize = enumTextSizeDxfText.eDxf_3_5mm
        mWidthFactor = enumTextWidth.eDxf_none
        mAngle = 0.0

    End Sub

    ''' <summary>
    ''' The Short value is widened to Single. The scale can only be set through this property, not
    ''' read back.
    ''' </summary>
    Public WriteOnly Property Modellskala() As Short
        Set(ByVal value As Short)
            mModellSkala = value
        End Set
    End Property

    Public Property Size() As enumTextSizeDxfText
        Get
            Size = mSize
        End Get
        Set(ByVal value As enumTextSizeDxfText)
            mSize = value
        End Set
    End Property

    ''' <summary>
    ''' The length is estimated as text height times character count. At a model scale of 1 or less
    ''' it is narrowed by 0.9. With 3.5mm text, 10 characters and scale 1, the result is 3.5*0.9*10
    ''' = 31.5. At scale 2 it is 7*10 = 70.
    ''' </summary>
    Public Function GetTextLengd(ByVal AntalTecken As Single) As Single

        'Vissa användare får bara använda Arial, vilket inte är så bra för att beräkna textländen
        'Gjorde därav om den så att texten är lite bredare och textlängden blir därmed det samma.

        If mModellSkala > 1 Then
            Return Me.GetSize * AntalTecken
        Else
            Return Me.GetSize * 0.9 * AntalTecken
        End If

    End Function

    Public Property Vertical() As enumVerticalDxfText
        Get
            Vertical = mVertical
        End Get
        Set(ByVal value As enumVerticalDxfText)
            mVertical = value
        End Set
    End Property

    Public Property Horizontal() As enumHorizontalDxfText
        Get
            Horizontal = mHorizontal
        End Get
        Set(ByVal value As enumHorizontalDxfText)
            mHorizontal = value
        End Set
    End Property

    Public Property Angle() As Single
        Get
            Angle = mAngle
        End Get
        Set(ByVal value As Single)
            mAngle = value
        End Set
    End Property

    Public Property x() As Integer
        Get
            x = mx
        End Get
        Set(ByVal value As Integer)
            mx = value
        End Set
    End Property

    Public Property y() As Integer
        Get
            y = my
        End Get
        Set(ByVal value As Integer)
            my = value
        End Set
    End Property

    ''' <summary>
    ''' Line spacing is 1.5 times the scaled height. For example, 3.5mm text at scale 1 gives 5.25.
    ''' </summary>
    Public ReadOnly Property dytext() As Single
        Get
            dytext = Me.GetSize * 1.5
        End Get
    End Property

    ''' <summary>
    ''' Maps the size class to a scaled height. Any class not listed returns 0, which also makes
    ''' GetTextLengd and dytext 0.
    ''' </summary>
    Public Function GetSize() As Single

        If mSize = enumTextSizeDxfText.eDxf_2mm Then

            Return Me.mSize2mm * mModellSkala

        ElseIf mSize = enumTextSizeDxfText.eDxf_3_5mm Then

            Return Me.mSize3mm * mModellSkala

        ElseIf mSize = enumTextSizeDxfText.eDxf_5mm Then

            Return Me.mSize5mm * mModellSkala

        ElseIf mSize = enumTextSizeDxfText.eDxf_Bold5mm Then

            ' Bold 5mm uses the same base height as plain 5mm.
            Return Me.mSize5mm * mModellSkala

        ElseIf mSize = enumTextSizeDxfText.eDxf_Bold6mm Then

            Return Me.mSize6mm * mModellSkala

        Else

            Return 0.0

        End If

    End Function

End Class
