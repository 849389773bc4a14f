''' <summary>
''' Works out the concrete cover, bar spacing and list of layer positions for one side of a section,
''' measured in metres from the top face. One of the Init overloads or InitSlab sets cnom, side,
''' horizontel and vertical, then rebuilds ztp through TensionBottom, so one of them must run before
''' ztp or maxlayers are read. Setting eSectionTension later rebuilds ztp for the other tension
''' side. Top and Bottom both rebuild ztp from cnom, fi, vertical and h, so those fields must be set
''' before either runs.
''' </summary>
Public Class clsCm
    Public maxlayers As Integer = 15
    Public cnom As Single = 0.035
    Public side As Single = 0.035
    Public horizontel As Single = 0.032
    Public vertical As Single = 0.032
    Public castspace As Boolean = True
    Public ztp As New List(Of Single)
    Public eSectionSide As enumSectionSide
    Public cmin_b As Single
    Public cmin_dur As Single

    Private h As Single
    Private fi As Single
    Private meSectionTension As enumSectionTensionSide = enumSectionTensionSide.eBottom

    Public Const dcdev As Single = 0.01

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Used by Section 
    ''' </summary>
    ''' <param name="eSectionSide"></param>
    ''' <param name="h"></param>
    ''' <param name="fi"></param>
    ''' <param name="cminbdur"></param>
    ''' <param name="fistirrup"></param>
    ''' <param name="dg"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal eSectionSide As enumSectionSide, ByVal h As Single, ByVal fi As Single, ByVal cminbdur As Single, ByVal fistirrup As Single, ByVal dg As Single)
        Init(eSectionSide, h, fi, cminbdur, fistirrup, dg)
    End Sub
    Public Sub Init(ByVal eSectionSide As enumSectionSide, ByVal h As Single, ByVal fi As Single, ByVal cminbdur As Single, ByVal fistirrup As Single, ByVal dg As Single)
        ' The bond cover takes the bar diameter itself, so cnom starts as fi plus dcdev; for
        ' example fi 0.02 gives 0.03 before the durability check.
        cmin_b = fi
        cmin_dur = cminbdur

        Me.eSectionSide = eSectionSide
        Me.h = h
        Me.fi = fi

        'Pour en Faide
        cnom = cmin_b + dcdev

        'Cover enveirobment
        If clsSecType.beam() Then
            ' When clsSecType.beam() is true, the stirrup diameter is added to the durability
            ' cover; for example 0.025 + 0.01 = 0.035 beats 0.03, so cnom becomes 0.035.
            cnom = Math.Max(cnom, cminbdur + fistirrup)
        Else
            cnom = Math.Max(cnom, cminbdur)
        End If

        side = cnom
        horizontel = fi
        vertical = fi


        ' Clear spacing is the largest of fi, dg + 5 mm and 20 mm; for example dg 0.016 and fi
        ' 0.02 give 0.021.
        horizontel = Math.Max(horizontel, Math.Max(dg + 0.005, 0.02))
        vertical = Math.Max(vertical, Math.Max(dg + 0.005, 0.02))

        ' The field is assigned directly, not through eSectionTension, so ztp is rebuilt even when
        ' the value is already eBottom, because the setter skips unchanged values.
        meSectionTension = enumSectionTensionSide.eBottom
        TensionBottom()
    End Sub

    Public Sub InitSlab(ByVal eSectionSide As enumSectionSide, ByVal h As Single, ByVal fi As Single, ByVal cminbdur As Single, ByVal fisec As Single, ByVal dg As Single)
        cmin_b = fi
        cmin_dur = cminbdur

        Me.eSectionSide = eSectionSide
        Me.h = h
        Me.fi = fi

        'Pour en Faide
        cnom = cmin_b + dcdev

        'Cover enveirobment
        cnom = Math.Max(cnom, cminbdur + fisec)

        side = cnom
        horizontel = fi
        vertical = fi

        horizontel = Math.Max(horizontel, Math.Max(dg + 0.005, 0.02))
        vertical = Math.Max(vertical, Math.Max(dg + 0.005, 0.02))

        meSectionTension = enumSectionTensionSide.eBottom
        TensionBottom()
    End Sub
    ''' <summary>
    ''' Used by Slab
    ''' </summary>
    ''' <param name="eSectionSide"></param>
    ''' <param name="h"></param>
    ''' <param name="d"></param>
    ''' <remarks></remarks>
    Public Sub Init(ByVal eSectionSide As enumSectionSide, ByVal h As Single, ByVal d As Single)

        Me.eSectionSide = eSectionSide
        Me.h = h
        fi = 0

        'Minsta C nom
        cnom = Math.Min(h - d, d)

        side = cnom
        meSectionTension = enumSectionTensionSide.eBottom
        TensionBottom()

    End Sub

    ''' <summary>
    ''' Used by diagram slab
    ''' </summary>
    ''' <param name="h"></param>
    ''' <remarks></remarks>
    Public Sub Init(ByVal h As Single)
        ' Only h changes; cnom, fi and vertical keep their earlier values when the layers are
        ' rebuilt.
        Me.h = h

        meSectionTension = enumSectionTensionSide.eBottom
        TensionBottom()
    End Sub


    Public Property eSectionTension As enumSectionTensionSide
        Get
            Return meSectionTension
        End Get
        Set(ByVal Value As enumSectionTensionSide)
            If meSectionTension <> Value Then
                meSectionTension = Value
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
        ' The first layer centre is at cnom + fi/2, and each later layer is vertical + fi deeper.
        ' The loop stops after the first position beyond h - vertical or after 15 steps. With cnom
        ' 0.035, fi 0.02, vertical 0.032 and h 0.2, it gives 0.045, 0.097, 0.149 and 0.201, so
        ' maxlayers is 3 and ztp holds four entries, the last outside the limit.
        ztp.Add(cnom + fi / 2.0F)
        maxlayers = 0

        Do
            ztp.Add(ztp(maxlayers) + vertical + fi)
            maxlayers += 1
        Loop Until ztp(maxlayers) > h - vertical Or maxlayers = 15

    End Sub
    Private Sub Bottom()
        ztp.Clear()
        ' This mirrors Top from the bottom face: positions fall from h - cnom - fi/2 until one
        ' drops below vertical.
        ztp.Add(h - cnom - fi / 2.0F)
        maxlayers = 0

        Do
            ztp.Add(ztp(maxlayers) - vertical - fi)
            maxlayers += 1
        Loop Until ztp(maxlayers) < vertical Or maxlayers = 15
    End Sub
    '*** DESCRIPTION :
    ' Provice the value of concret cover
    '
    ' CHANGE      : Cmv()           Concrete cover array
    '*** END ***************

    ''' <summary>
    ''' </summary>
    ''' <param name="Cmv"></param>
    ''' <remarks></remarks>
    Public Sub GetCmv(ByVal Cmv() As Single)
        ' Slots start at index 1, so Cmv needs at least five elements; the writes reach the
        ' caller's array even though it is passed ByVal.
        Cmv(1) = cnom
        Cmv(2) = side
        Cmv(3) = horizontel
        Cmv(4) = vertical
    End Sub
End Class
