' Holds the settings for placing one text item (position, angle, alignment, width choice and size
' choice) and turns the size choice into a drawing height. GetSize looks the size choice up in
' four public height fields and multiplies by mModellSkala. GetTextLengd and dytext are both
' derived from GetSize, so changing the table or the scale changes them too. Init resets only the
' alignment, size, width and angle, and leaves position, scale and the height table as they were.
Option Strict Off
Option Explicit On

Public Class clsDrawText
    Public Mattlinje As clsMattLinje
    Private mSize As enumTextSizeDxfText
    Public mWidthFactor As enumTextWidth
    ''' <summary>
    ''' The height table used by GetSize, in the same unit as its result before scaling; it is
    ''' public, so callers can change the height of a size choice without touching the enum.
    ''' </summary>
    Public mSize2mm As Single
    Public mSize3mm As Single
    Public mSize5mm As Single
    Public mSize6mm As Single
    Private mVertical As enumVerticalDxfText
    Private mHorizontal As enumHorizontalDxfText
    Private mAngle As Single
    Private mx As Integer
    Private my As Integer
    ''' <summary>
    ''' Multiplier applied to every height GetSize returns; it starts at 1 and can only be changed
    ''' through Modellskala.
    ''' </summary>
    Private mModellSkala As Single

    Public Sub New()
        Mattlinje = New clsMattLinje
        mSize = enumTextSizeDxfText.eDxf_3_5mm
        mWidthFactor = enumTextWidth.eDxf_none
        mSize2mm = 2
        mSize3mm = 3.5
        mSize5mm = 5
        mSize6mm = 6
        mVertical = enumVerticalDxfText.eDxf_Baseline
        mHorizontal = enumHorizontalDxfText.eDxf_Left
        mAngle = 0
        mModellSkala = 1

    End Sub
    ''' <summary>
    ''' Unlike New, this leaves x, y, mModellSkala, the height table and Mattlinje untouched, so an
    ''' object can be reused for the next text at the same scale.
    ''' </summary>
    Public Sub Init()
        mVertical = enumVerticalDxfText.eDxf_Baseline
        mHorizontal = enumHorizontalDxfText.eDxf_Left
        mSize = enumTextSizeDxfText.eDxf_3_5mm
        mWidthFactor = enumTextWidth.eDxf_none
        mAngle = 0

    End Sub
    ''' <summary>
    ''' Write-only and typed Short, so only whole-number scales can be set here; the value is
    ''' widened into the Single field.
    ''' </summary>
    Public WriteOnly Property Modellskala() As Short
        Set(ByVal Value As Short)
            mModellSkala = Value
        End Set
    End Property
    'property Size : Text størrelse (1 - 5)
    Public Property Size() As enumTextSizeDxfText
        Get
            Size = mSize
        End Get
        Set(ByVal Value As enumTextSizeDxfText)
            mSize = Value
        End Set
    End Property
    ''' <summary>
    ''' Estimates text length as character count times height; at scale 1 or below each character
    ''' counts 0.9 of the height. Example: default 3.5 height, scale 1, 10 characters gives
    ''' 3.5*0.9*10 = 31.5; at scale 2 it gives 7*10 = 70.
    ''' </summary>
    Public Function GetTextLengd(ByVal AntalTecken As Single) As Single
        If (mModellSkala > 1) Then
            GetTextLengd = GetSize() * AntalTecken
        Else
            GetTextLengd = GetSize() * 0.9 * AntalTecken
        End If
    End Function
    '''
    ''' <summary>Justering i vertikal led 1 - 3. 1=Top, 2=Baseline, 3=Bottom</summary>
    '''
    Public Property Vertical() As enumVerticalDxfText
        Get
            Vertical = mVertical
        End Get
        Set(ByVal Value As enumVerticalDxfText)
            mVertical = Value
        End Set
    End Property
    '''
    ''' <summary>Justering i horizontal led 1 - 6. 1=Left, 2=Center, 3=Right, 4=Aligned, 5= Middle, 6=Fit</summary>
    '''
    Public Property Horizontal() As enumHorizontalDxfText
        Get
            Horizontal = mHorizontal
        End Get
        Set(ByVal Value As enumHorizontalDxfText)
            mHorizontal = Value
        End Set
    End Property
    'Texten vinkel i grad
    Public Property Angle() As Single
        Get
            Angle = mAngle
        End Get
        Set(ByVal Value As Single)
            mAngle = Value
        End Set
    End Property
    'Texten X position
    Public Property x() As Integer
        Get
            x = mx
        End Get
        Set(ByVal Value As Integer)
            mx = Value
        End Set
    End Property
    'Texten Y position
    Public Property y() As Integer
        Get
            y = my
        End Get
        Set(ByVal Value As Integer)
            my = Value
        End Set
    End Property
    ''' <summary>
    ''' Line step of 1.5 times the current height, e.g. 3.5*1.5 = 5.25 with the defaults.
    ''' </summary>
    Public ReadOnly Property dytext() As Single
        Get
            Return GetSize() * 1.5
        End Get
    End Property

    ''' <summary>
    ''' eDxf_5mm and eDxf_Bold5mm both read mSize5mm; any size value not listed gives 0, which also
    ''' makes GetTextLengd and dytext return 0.
    ''' </summary>
    Public Function GetSize() As Single
        Select Case mSize
            Case enumTextSizeDxfText.eDxf_2mm
                GetSize = mSize2mm * mModellSkala
            Case enumTextSizeDxfText.eDxf_3_5mm
                GetSize = mSize3mm * mModellSkala
            Case enumTextSizeDxfText.eDxf_5mm
                GetSize = mSize5mm * mModellSkala
            Case enumTextSizeDxfText.eDxf_Bold5mm
                GetSize = mSize5mm * mModellSkala
            Case enumTextSizeDxfText.eDxf_Bold6mm
                GetSize = mSize6mm * mModellSkala
            Case Else
                GetSize = 0
        End Select

    End Function



End Class
