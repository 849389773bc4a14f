' Holds column input parameters and derives concrete cover, bar spacing and reinforcement layer
' positions for a section. clsPelareGS keeps five validated fields and copies them to and from the
' shared input store. clsCm is prepared through an Init overload, which sets cover and spacing and
' then fills ztp with layer depths; changing eSectionTension later refills ztp from the other
' face.
Option Strict Off
Option Explicit On
Public Class clsPelareGS
    Public Typ As New clsAlternativ           'Pelartypen, R eller C
    Public Plassering As New clsAlternativ
    Public Kant As New clsAlternativ           'Pelarkanten X eller Y
    Public bx As New clsFlyttal         'Langden pa pelarens X sida
    Public by As New clsFlyttal         'Langden pa pelarens Y sida
    Private Sub Class_Initialize_Renamed()
        Typ.TillatnaTecken = "RC"
        Typ.Value = "R"
        Plassering.TillatnaTecken = "IKH"
        Plassering.Value = "I"
        Kant.TillatnaTecken = "XY"
        Kant.Value = "X"
        bx.MinTal = 0
        bx.MaxTal = 9.999
        bx.FormatTal = "####0"
        bx.num = 0.2
        by.MinTal = 0
        by.MaxTal = 9.999
        by.FormatTal = "####0"
        by.num = 0.2

    End Sub
    Public Sub New()
        Call Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Type "C" returns bx and any other type returns by, so a "C" column uses bx in both
    ''' directions.
    ''' </summary>
    Public ReadOnly Property ydim() As Single
        Get
            If Typ.Value = "C" Then
                ydim = bx.num
            Else
                ydim = by.num
            End If
        End Get
    End Property
    ''' <summary>
    ''' Set and Get use the same five keys at position 0,0, so each mirrors the other.
    ''' </summary>
    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_Pelare_BX, bx.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_Pelare_BY, by.num, 0, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_rad_Pelare_kant, Kant.Value, 0, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_rad_Pelare_Plassering, Plassering.Value, 0, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_rad_Pelare_Typ, Typ.Value, 0, 0)
    End Sub
    Public Sub GetIndataParam()
        bx.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_Pelare_BX, 0, 0)
        by.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_Pelare_BY, 0, 0)
        Kant.Value = cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_rad_Pelare_kant, 0, 0)
        Plassering.Value = cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_rad_Pelare_Plassering, 0, 0)
        Typ.Value = cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_rad_Pelare_Typ, 0, 0)
    End Sub
    Public Function Modifierad() As Boolean
        Return Typ.Modifierad Or Plassering.Modifierad Or Kant.Modifierad Or bx.Modifierad Or by.Modifierad
    End Function
End Class
Public Class clsCm

    ''' <summary>
    ''' After Top or Bottom this is the index of the last ztp entry; 15 also caps that loop.
    ''' </summary>
    Public maxlayers As Integer = 15



    ' Skyddsskikt
    Public cnom As Single = 0.035           ' Nominellt skyddsskikt

    ' Avstånd till yta för sidoliggande längsarmering
    Public side As Single = 0.035


    ' Armeringsarrangemang
    Public horizontel As Single = 0.032  ' Horisontellt avstånd mellan längsarmering
    Public vertical As Single = 0.032    ' Vertikalt avstånd mellan armeringslager

    Public castspace As Boolean = True  ' Fast formutrymme

    ''' <summary>
    ''' Entry 0 is the outermost layer, and each later entry moves inward by vertical + fi.
    ''' </summary>
    Public ztp As New List(Of Single) ' Avstånd från ytan till centrum av varje lager

    ' Struktur deklarationer
    Public eSectionSide As enumSectionSide


    Public cmin_b As Single

    Public cmin_dur As Single

    Public Const dcdev As Single = 0.01

    Private h As Single

    Private fi As Single

    Private meSectionTension As enumSectionTensionSide = enumSectionTensionSide.eBottom


    Public Sub New()
    End Sub
    Public Sub New(ByVal eSectionSide As enumSectionSide, ByVal h As Single, ByVal fi As Single, _
                   ByVal cminbdur As Single, ByVal fistirrup As Single, ByVal dg As Single)
        Init(eSectionSide, h, fi, cminbdur, fistirrup, dg)
    End Sub

    ''' <summary>
    ''' Cover is the larger of bar diameter plus dcdev and the durability cover, with stirrup
    ''' diameter added for beams. Example: fi 0.016 gives 0.026, while cminbdur 0.025 and fistirrup
    ''' 0.008 give 0.033, so a beam gets cnom 0.033.
    ''' </summary>
    Public Sub Init(ByVal eSectionSide As enumSectionSide, ByVal h As Single, ByVal fi As Single, ByVal cminbdur As Single, ByVal fistirrup As Single, ByVal dg As Single)

        cmin_b = fi
        cmin_dur = cminbdur
        Me.eSectionSide = eSectionSide
        Me.h = h
        Me.fi = fi
        cnom = cmin_b + dcdev
        If clsSecType.beam Then
            cnom = System.Math.Max(cnom, (cminbdur + fistirrup))
        Else
            cnom = System.Math.Max(cnom, cminbdur)
        End If
        side = cnom
        horizontel = fi
        vertical = fi

        ' enl NA
        horizontel = System.Math.Max(horizontel, System.Math.Max(dg + 0.005, 0.02))
        vertical = System.Math.Max(vertical, System.Math.Max(dg + 0.005, 0.02))

        ' Layers are rebuilt directly because the property setter skips an unchanged value.
        meSectionTension = enumSectionTensionSide.eBottom
        TensionBottom()
    End Sub
    Public Sub InitSlab(ByVal eSectionSide As enumSectionSide, ByVal h As Single, ByVal fi As Single, ByVal cminbdur As Single, ByVal fisec As Single, ByVal dg As Single)

        cmin_b = fi
        cmin_dur = cminbdur
        Me.eSectionSide = eSectionSide
        Me.h = h
        Me.fi = fi
        cnom = cmin_b + dcdev

        ' Unlike Init, the secondary bar diameter is added whatever the section type.
        cnom = System.Math.Max(cnom, (cminbdur + fisec))

        side = cnom
        horizontel = fi
        vertical = fi
        ' enl NA
        horizontel = System.Math.Max(horizontel, System.Math.Max(dg + 0.005, 0.02))
        vertical = System.Math.Max(vertical, System.Math.Max(dg + 0.005, 0.02))


        meSectionTension = enumSectionTensionSide.eBottom
        TensionBottom()
    End Sub
    Public Sub Init(ByVal eSectionSide As enumSectionSide, ByVal h As Single, ByVal d As Single)
        Me.eSectionSide = eSectionSide
        Me.h = h
        fi = 0
        ' With fi zero, cover is the smaller of h - d and d; h 0.5 and d 0.45 give 0.05.
        cnom = System.Math.Min(h - d, d)
        side = cnom
        meSectionTension = enumSectionTensionSide.eBottom
        TensionBottom()
    End Sub
    ''' <summary>
    ''' Keeps the existing cnom, fi and vertical, whether field defaults or values from an earlier
    ''' Init.
    ''' </summary>
    Public Sub Init(ByVal h As Single)
        Me.h = h
        meSectionTension = enumSectionTensionSide.eBottom
        TensionBottom()
    End Sub

    Public Property eSectionTension() As enumSectionTensionSide
        Get

            eSectionTension = meSectionTension
        End Get

        Set(ByVal NewValue As enumSectionTensionSide)
            ' Rebuilds only on a real change; eTop selects TensionTop, any other value
            ' TensionBottom.
            If meSectionTension = NewValue Then
            Else
                meSectionTension = NewValue
                Select Case meSectionTension

                    Case enumSectionTensionSide.eTop
                        TensionTop()

                    Case Else
                        TensionBottom()
                End Select
            End If
        End Set
    End Property

    Private Sub TensionBottom()

        ' Bottom tension on a top-side section uses Top, otherwise Bottom; TensionTop swaps the
        ' choice.
        If eSectionSide = enumSectionSide.eTop Then
            Top()
        Else
            Bottom()
        End If
    End Sub
    Private Sub TensionTop()


        If eSectionSide = enumSectionSide.eTop Then
            Bottom()
        Else
            Top()
        End If
    End Sub
    Private Sub Top()
        ztp.Clear()
        ' Starts at cnom + fi/2 from the reference face and stops once the newest entry exceeds h
        ' - vertical or after 15 steps, keeping that entry. Example: cnom 0.033, fi 0.016 and
        ' vertical 0.037 give 0.041, 0.094, 0.147.
        ztp.Add(cnom + fi / 2.0#)
        maxlayers = 0
        Do
            ztp.Add(ztp(maxlayers) + vertical + fi)

            maxlayers += 1
        Loop Until ztp(maxlayers) > h - vertical Or maxlayers = 15

    End Sub
    Private Sub Bottom()
        ztp.Clear()
        ' Mirror of Top: starts at h - cnom - fi/2 and steps toward the reference face until an
        ' entry drops below vertical.
        ztp.Add(h - cnom - fi / 2.0#)
        maxlayers = 0
        Do
            ztp.Add(ztp(maxlayers) - vertical - fi)
            maxlayers += 1
        Loop Until ztp(maxlayers) < vertical Or maxlayers = 15
    End Sub
    ''' <summary>
    ''' Writes slots 1 to 4 and leaves slot 0 untouched, so the array needs an upper bound of at
    ''' least 4.
    ''' </summary>
    Public Sub GetCmv(ByVal Cmv() As Single)
        Cmv(1) = cnom
        Cmv(2) = side
        Cmv(3) = horizontel
        Cmv(4) = vertical
    End Sub
End Class
