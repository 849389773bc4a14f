' Models a cross-section from a set of editable dimensions and derives both analysis data and a
' drawing from them. GenSection copies the inputs into the geometry structure. Assigning Matt runs
' GenBredd, which cuts the height into ndz equal slices, stores each slice's width in Bredd, and
' then lets CalcStiffnes integrate area, centroid and second moment over those slices. getbw, btop
' and bbottom read widths back, and eSectionTension can reverse the slice order. A separate path,
' SetScale then Graphics, builds a closed outline and turns it into draw objects, while
' GetIndataParam and SetIndataParam move the dimensions to and from the input store.
Option Strict Off
Option Explicit On
Imports System.Math
Public Class clsSection

    ''' <summary>
    ''' Upper bound on the slice count, the count used for every type GenBredd does not treat on its
    ''' own, and the result CalcDz falls back to.
    ''' </summary>
    Public Const MaxNdz As Integer = 1000

    ''' <summary>
    ''' Width of each slice, indices 0 to ndz - 1. Slices whose midpoints lie within tfok of index 0
    ''' take bfok, and those within tfuk of the far end take bfuk. The array is reversed in place
    ''' when eSectionTension changes.
    ''' </summary>
    Public Bredd() As Single 'Bredd på olika höjder
    ''' <summary>
    ''' Slice count, rewritten by GenBredd (and, as a side effect, by CalcDz). getbw, btop and
    ''' CalcStiffnes all assume it equals the length of Bredd.
    ''' </summary>
    Public ndz As Integer = 100 'Antalet delsektioner
    ''' <summary>
    ''' Slice thickness Matt.h / ndz: slice i spans i*dz to (i+1)*dz, with its midpoint at (i +
    ''' 0.5)*dz.
    ''' </summary>
    Public dz As Single 'Höjden Delsektion help variable Calculate Bredd , TVID
    ''' <summary>
    ''' Results of CalcStiffnes: Areacon is the summed slice area, ztpcon the centroid's distance
    ''' from the index-0 edge, and Icon the second moment about that centroid, all in the units of
    ''' Matt.
    ''' </summary>
    Public Areacon As Single
    Public Icon As Single
    Public ztpcon As Single
    Dim mMatt As typeSectionGeometry
    ''' <summary>
    ''' Setting the geometry always regenerates Bredd and the stiffness values, so clsSecType.Type
    ''' must already hold the matching type. The getter returns the stored structure, including any
    ''' flange fields GenBredd zeroed.
    ''' </summary>
    Public Property Matt() As typeSectionGeometry
        Get
            Return mMatt
        End Get
        Set(ByVal Value As typeSectionGeometry)

            mMatt = Value
            GenBredd()
        End Set
    End Property


    ''' <summary>
    ''' The type is set before Matt is assigned because the setter's GenBredd selects its case from
    ''' clsSecType.Type. Fields not set here stay at the structure's default of zero.
    ''' </summary>
    Public Sub Rektangular(ByRef h As Single, ByRef bw As Single)
        'Rektangulärt tvärsnitt
        Dim Matt As typeSectionGeometry
        Matt.h = h
        Matt.bw = bw
        clsSecType.Type = enumTvarSnittsTyper.eRegtangulart
        Me.Matt = Matt
    End Sub
    ''' <summary>
    ''' Fills positions 1 and 2 only, so the caller's array needs an upper bound of at least 2;
    ''' position 0 is left untouched.
    ''' </summary>
    Public Sub getmatt(ByRef Matt() As Single)
        Matt(1) = mMatt.h
        Matt(2) = mMatt.bw
    End Sub
    ''' <summary>
    ''' Width is fixed at 1, so Areacon and Icon come out per unit width.
    ''' </summary>
    Public Sub Platta(ByRef h As Single)
        Dim Matt As typeSectionGeometry
        'Rektangulärt tvärsnitt
        Matt.h = h
        Matt.bw = 1
        clsSecType.Type = enumTvarSnittsTyper.eplatta
        Me.Matt = Matt
    End Sub
    ''' <summary>
    ''' This type reaches the default case of GenBredd, so the height is cut into MaxNdz slices.
    ''' tsok and tsuk stay zero, which gives square flange-to-web corners.
    ''' </summary>
    Sub Itvarsnitt(ByRef h As Single, ByRef bw As Single, ByRef bfok As Single, ByRef tfok As Single, ByRef bfuk As Single, ByRef tfuk As Single)

        Dim Matt As typeSectionGeometry
        Matt.h = h
        Matt.bw = bw
        Matt.bfok = bfok
        Matt.tfok = tfok
        Matt.bfuk = bfuk
        Matt.tfuk = tfuk
        clsSecType.Type = enumTvarSnittsTyper.eI_tvarsnitt
        Me.Matt = Matt
    End Sub

    ''' <summary>
    ''' Zeroes the flange fields that do not belong to the current type, chooses the slice count,
    ''' and fills Bredd from each slice's midpoint. It ends with CalcStiffnes, so Areacon, Icon and
    ''' ztpcon always describe the latest Bredd.
    ''' </summary>
    Private Sub GenBredd()
        Dim dzs As Single
        Dim dzff(3) As Single

        Select Case clsSecType.Type
            Case enumTvarSnittsTyper.eRegtangulart, enumTvarSnittsTyper.eplatta
                mMatt.bfok = 0
                mMatt.tfok = 0
                mMatt.tsok = 0
                mMatt.bfuk = 0
                mMatt.tfuk = 0
                mMatt.tsuk = 0
                'höjden mm
                ndz = mMatt.h / 0.001
            Case enumTvarSnittsTyper.eT_tvarsnitt, enumTvarSnittsTyper.eKant_balk
                mMatt.bfuk = 0
                mMatt.tfuk = 0
                mMatt.tsuk = 0
                ' CalcDz picks a slice count whose boundaries fall close to both the flange face
                ' and the far edge, so the width step at the flange is not spread across a slice.
                ndz = CalcDz(mMatt.h, mMatt.tfok)
            Case enumTvarSnittsTyper.esoff_balk
                mMatt.bfok = 0
                mMatt.tfok = 0
                mMatt.tsok = 0
                ndz = CalcDz(mMatt.h, mMatt.tfuk)
            Case Else
                ' All other types, including eI_tvarsnitt, eTragBalk, ePlattbalk and e8_kantigt,
                ' use a fixed MaxNdz slices.
                ndz = MaxNdz

        End Select

        ' ReDim to ndz - 1 gives exactly ndz entries. A rectangular section with h = 0 gets ndz =
        ' 0 and so an empty array.
        ReDim Bredd(ndz - 1)
        dz = mMatt.h / ndz
        'höjden mm
        If clsSecType.Type = enumTvarSnittsTyper.ePlattbalk Then
            ' Depth of the tapered part, used as the divisor of the interpolation below.
            dzff(1) = mMatt.h - mMatt.tfok

            Dim i As Integer
            For i = 0 To ndz - 1
                dzs = (i + 0.5F) * dz
                If dzs < mMatt.tfok Then
                    Bredd(i) = mMatt.bfok
                Else
                    Bredd(i) = mMatt.tsok - (mMatt.tsok - mMatt.bw) * ((dzs - mMatt.tfok) / dzff(1))
                End If
            Next i
        Else
            ' Test order matters: near flange, near haunch, far flange, far haunch, otherwise web.
            ' When tsok or tsuk is zero, its haunch test repeats the flange test that already
            ' failed, so those branches and their divisions by tsok or tsuk are never reached.
            Dim i As Integer
            For i = 0 To ndz - 1
                dzs = (i + 0.5F) * dz
                If dzs < mMatt.tfok Then
                    Bredd(i) = mMatt.bfok
                ElseIf dzs < (mMatt.tfok + mMatt.tsok) Then
                    ' Haunch width goes linearly from bfok at the flange face to bw over tsok.
                    ' Example: bfok = 0.8, bw = 0.2, tfok = 0.2, tsok = 0.1; a midpoint at 0.25
                    ' gives 0.8 - 0.6 * 0.5 = 0.5.
                    Bredd(i) = mMatt.bfok + (mMatt.bw - mMatt.bfok) * ((dzs - mMatt.tfok) / mMatt.tsok)
                ElseIf dzs > (mMatt.h - mMatt.tfuk) Then
                    Bredd(i) = mMatt.bfuk
                ElseIf dzs > (mMatt.h - (mMatt.tfuk + mMatt.tsuk)) Then
                    ' Mirror of the near haunch, measured from the far edge: the fraction is 0 at
                    ' the far flange face (width bfuk) and 1 where the haunch meets the web (width
                    ' bw).
                    Bredd(i) = mMatt.bfuk + (mMatt.bw - mMatt.bfuk) * ((mMatt.h - (dzs + mMatt.tfuk)) / mMatt.tsuk)
                Else
                    Bredd(i) = mMatt.bw
                End If
            Next i
        End If
        CalcStiffnes()
    End Sub

    ''' <summary>
    ''' Tries counts d from 950 to MaxNdz. For each d the flange gets Int(tf/h*d) whole slices,
    ''' fixing a slice size, and the residual is how far the whole number of such slices that fit in
    ''' h misses h. The best d so far is kept in hmax and ndz. The first d with a residual below
    ''' h*1e-5 is returned; otherwise the result is MaxNdz. Example: h = 0.5, tf = 0.1, d = 950
    ''' gives 190 flange slices of 0.1/190, h holds 950 of them, and in exact arithmetic the
    ''' residual is zero.
    ''' </summary>
    Function CalcDz(ByRef h As Single, ByRef tf As Single) As Integer
        Dim tmp, hmax As Single
        Dim d As Integer
        hmax = h
        'Leta antal delar som ger endast en liten diff i lägening av ned och överkant i tvärsnittet
        For d = 950 To MaxNdz
            ' With tf = 0 this is 0 divided by 0, not a number. Every comparison with it fails, so
            ' no count is taken and MaxNdz results.
            tmp = tf / Int(tf / h * d)
            tmp = System.Math.Abs(Int(h / tmp) * tmp - h)
            If hmax > tmp Then
                'Leta index som ett lägre med en liten förändring
                hmax = tmp
                ndz = d
                If (hmax < h * 0.00001) Then
                    Return ndz
                End If
            End If
        Next d
        Return MaxNdz
    End Function

    ''' <summary>
    ''' Maps a height Z, in the same unit as Matt.h and measured from the index-0 edge of Bredd, to
    ''' a slice index clamped to the array. Rectangles and slabs have one width throughout, so
    ''' Bredd(0) serves for them.
    ''' </summary>
    Public Function getbw(ByRef Z As Single) As Single
        'Returnerar bredden vid höjden i mm
        If Matt.h < 0.0001 Then
            Return Bredd(0)
        End If
        Select Case clsSecType.Type
            Case enumTvarSnittsTyper.eRegtangulart, enumTvarSnittsTyper.eplatta
                Return Bredd(0)
        End Select
        Dim i As Integer
        i = 0
        ' Integer conversion rounds to the nearest index. Example: ndz = 950, Matt.h = 0.5, Z =
        ' 0.25 gives 475. A Z below 0 or beyond h clamps to the first or last slice.
        i = ndz * Z / Matt.h 'Calc.index in array Bredd, bredd i met. (max)
        If i <= 0 Then
            Return Bredd(0)
        ElseIf i >= ndz Then
            Return Bredd(ndz - 1)
        Else
            Return Bredd(i)
        End If
    End Function
    ''' <summary>
    ''' Width at the index-0 end of Bredd. Which physical edge that is depends on whether
    ''' eSectionTension has reversed the array.
    ''' </summary>
    Public Function bbottom() As Single
        Return Bredd(0)
    End Function
    Public Function btop() As Single
        Return Bredd(ndz - 1)
    End Function
    ''' <summary>
    ''' Tension side that the current Bredd order corresponds to; starts as eBottom.
    ''' </summary>
    Dim meSectionTension As enumSectionTensionSide = enumSectionTensionSide.eBottom
    Public Property eSectionTension() As enumSectionTensionSide
        Get
            Return meSectionTension
        End Get
        Set(value As enumSectionTensionSide)
            ' Reverses only on an actual change, so setting the same side twice leaves the order
            ' alone. GenBredd rebuilds Bredd in its own order without reading or resetting this
            ' flag.
            If meSectionTension <> value Then

                Array.Reverse(Bredd)
            End If
            meSectionTension = value
        End Set
    End Property

    ''' <summary>
    ''' Midpoint-rule integration: each slice adds area Bredd(i)*dz at lever arm (i + 0.5)*dz from
    ''' the index-0 edge. Icon follows from the parallel-axis relation sum(z²·A) - A·z̄². Example: a
    ''' 0.3 wide, 0.4 high rectangle in 400 slices gives Areacon = 0.12, ztpcon = 0.2 and Icon close
    ''' to 0.3·0.4³/12 = 0.0016. A zero total area makes ztpcon 0/0, not a number.
    ''' </summary>
    Private Sub CalcStiffnes()
        Dim zts, dzs, dsum As Single
        zts = 0
        dsum = 0
        Areacon = 0
        Dim i As Integer
        For i = 0 To ndz - 1
            dzs = (i + 0.5) * dz
            Dim stfi As Single
            stfi = Bredd(i) * dz
            Areacon += stfi
            zts += dzs * stfi
            dsum += dzs ^ 2 * stfi
        Next i
        ztpcon = zts / Areacon
        Icon = (dsum - Areacon * ztpcon ^ 2)
    End Sub
    Function Height2() As Single
        'Tvärsnittets höjd
        Height2 = Matt.h
    End Function
    Function tfbottom() As Single
        'Underfläns tjocklek
        tfbottom = Matt.tfuk
    End Function
    Function tftop() As Single
        'Överfläns tjocklek
        tftop = Matt.tfok
    End Function
    ''' <summary>
    ''' Field initializers such as Emodul and h run before this body even though they are declared
    ''' below it, so GenSection sees their starting values. SetLanguage must come first because it
    ''' creates Lista. Index 0 is the first entry, which Typ maps to enumeration value 1.
    ''' </summary>
    Sub New()
        SetLanguage()
        Modifierad()
        Lista.Index = 0
        GenSection()
    End Sub
    ''' <summary>
    ''' Editable inputs: .num feeds the geometry and the input store, while .nummm feeds the
    ''' outline, the drawing and the report.
    ''' </summary>
    Public Emodul As New clsFlyttal(0, 9999.9, "###0.0", 20) 'TVID
    Public h As New clsFlyttal(0, 9.99, "0", 0.4)
    Public bw As New clsFlyttal(0, 9.99, "0", 0.4)
    Public bfok As New clsFlyttal(0, 9.99, "0", 0)
    Public tfok As New clsFlyttal(0, 9.99, "0", 0)
    Public tsok As New clsFlyttal(0, 9.99, "0", 0)
    Public bfuk As New clsFlyttal(0, 9.99, "0", 0)
    Public tfuk As New clsFlyttal(0, 9.99, "0", 0)
    Public tsuk As New clsFlyttal(0, 9.99, "0", 0)
    Public Lista As clsAlternativLista
    ''' <summary>
    ''' Recreates Lista, so any earlier selection is lost. The entry order must match the
    ''' enumTvarSnittsTyper numbering because Typ and Report convert by position. The last three
    ''' entries exist only when clsEcNad.BridgeDesign is set.
    ''' </summary>
    Public Sub SetLanguage()
        Lista = New clsAlternativLista

        If clsEcNad.BridgeDesign Then
            Lista.MaxAntal = 10
        Else
            Lista.MaxAntal = 7
        End If
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            Lista.AddItem = "Rectangular"
            Lista.AddItem = "T-section"
            Lista.AddItem = "L-section"
            Lista.AddItem = "_|_-section"
            Lista.AddItem = "O-section"
            Lista.AddItem = "I-section"
            Lista.AddItem = "Slab strip, bw=1000"
            If clsEcNad.BridgeDesign Then
                Lista.AddItem = "Trough shaped section"
                Lista.AddItem = "Special beam"
                Lista.AddItem = "I-section delta bf"
            End If
        Else
            Lista.AddItem = "Rektangulärt tvärsnitt"
            Lista.AddItem = "T-tvärsnitt"
            Lista.AddItem = "Kant-balk"
            Lista.AddItem = "Soff-balk"
            Lista.AddItem = "8-kantigt tvärsnitt"
            Lista.AddItem = "I-tvärsnitt"
            Lista.AddItem = "Plattstrimla b=1000"
            If clsEcNad.BridgeDesign Then
                Lista.AddItem = "Trågbalk"
                Lista.AddItem = "Plattbalk"
                Lista.AddItem = "I tvärsnitt delta bf"
            End If
        End If
    End Sub
    ''' <summary>
    ''' Outline points 0 to 12, where point 12 closes back on point 0.
    ''' </summary>
    Dim m_x(20), m_y(20) As Single 'koordinater
    Dim m_hold As Single = 0.4
    Dim m_Antalkoordinater As Integer
    Private m_Id As Short = 0
    Public Property Id() As Short
        Get
            Return m_Id
        End Get
        Set(ByVal Value As Short)
            m_Id = Value
        End Set
    End Property
    ''' <summary>
    ''' The type is stored only as the list position: Index 0 is enumeration value 1, so setting Typ
    ''' moves the list selection.
    ''' </summary>
    Public Property Typ() As enumTvarSnittsTyper
        Get
            Return Lista.Index + 1
        End Get
        Set(ByVal Value As enumTvarSnittsTyper)
            Lista.Index = Value - 1
        End Set
    End Property
    Public ReadOnly Property Balk() As Boolean
        Get
            If Typ() = enumTvarSnittsTyper.eplatta Then
                Balk = False
            Else
                Balk = True
            End If
        End Get
    End Property
    ''' <summary>
    ''' Imposes the dimensions implied by the type: a slab width of 1, or for e8_kantigt a width of
    ''' h with corner cuts of h/3 each way and no flange thickness.
    ''' </summary>
    Private Sub GenTvarsnitt()
        If Typ() = enumTvarSnittsTyper.eplatta Then
            bw.num = 1
        ElseIf Typ() = enumTvarSnittsTyper.e8_kantigt Then
            bw.num = h.num
            bfok.num = h.num / 3
            tfok.num = 0
            bfuk.num = h.num / 3
            tfuk.num = 0
            tsok.num = h.num / 3
            tsuk.num = h.num / 3
        End If
    End Sub
    Public Function omh() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Each om* function tells whether a dimension applies to the current type and, when it does
    ''' not, also resets it: bw becomes 1 for a slab, and flange fields become 0. Calling them
    ''' therefore changes the inputs. For e8_kantigt, ombw answers False and leaves bw alone, while
    ''' its flange fields are zeroed by the others and refilled from h by GenTvarsnitt.
    ''' </summary>
    Public Function ombw() As Boolean
        If Typ() = enumTvarSnittsTyper.eRegtangulart _
            Or Typ() = enumTvarSnittsTyper.eT_tvarsnitt _
            Or Typ() = enumTvarSnittsTyper.eKant_balk _
            Or Typ() = enumTvarSnittsTyper.esoff_balk _
            Or Typ() = enumTvarSnittsTyper.eI_tvarsnitt _
            Or Typ() = enumTvarSnittsTyper.eTragBalk _
            Or Typ() = enumTvarSnittsTyper.ePlattbalk _
            Or Typ() = enumTvarSnittsTyper.eI_tvarsnitt_delta _
            Then
            Return True
        ElseIf Typ() = enumTvarSnittsTyper.eplatta Then
            ombw = False
            bw.num = 1
        Else
            Return False
        End If
    End Function
    Public Function ombfok() As Boolean
        If Typ() = enumTvarSnittsTyper.eT_tvarsnitt _
            Or Typ() = enumTvarSnittsTyper.eKant_balk _
            Or Typ() = enumTvarSnittsTyper.eI_tvarsnitt _
            Or Typ() = enumTvarSnittsTyper.eTragBalk _
            Or Typ() = enumTvarSnittsTyper.ePlattbalk _
            Or Typ() = enumTvarSnittsTyper.eI_tvarsnitt_delta _
            Then
            Return True
        Else
            ombfok = False
            bfok.num = 0
        End If
    End Function
    Public Function omtfok() As Boolean
        If Typ() = enumTvarSnittsTyper.eT_tvarsnitt _
            Or Typ() = enumTvarSnittsTyper.eKant_balk _
            Or Typ() = enumTvarSnittsTyper.eI_tvarsnitt _
            Or Typ() = enumTvarSnittsTyper.eTragBalk _
            Or Typ() = enumTvarSnittsTyper.ePlattbalk _
            Or Typ() = enumTvarSnittsTyper.eI_tvarsnitt_delta _
            Then
            Return True
        Else
            omtfok = False
            tfok.num = 0
        End If
    End Function
    Public Function omtsok() As Boolean
        If Typ() = enumTvarSnittsTyper.eI_tvarsnitt _
            Or Typ() = enumTvarSnittsTyper.eTragBalk _
            Or Typ() = enumTvarSnittsTyper.ePlattbalk _
            Or Typ() = enumTvarSnittsTyper.eI_tvarsnitt_delta _
            Then
            Return True
        Else
            omtsok = False
            tsok.num = 0
        End If

    End Function
    Public Function ombfuk() As Boolean
        If Typ() = enumTvarSnittsTyper.esoff_balk _
            Or Typ() = enumTvarSnittsTyper.eI_tvarsnitt _
            Or Typ() = enumTvarSnittsTyper.eTragBalk _
            Or Typ() = enumTvarSnittsTyper.eI_tvarsnitt_delta _
            Then
            Return True
        Else
            ombfuk = False
            bfuk.num = 0
        End If
    End Function
    Public Function omtfuk() As Boolean
        If Typ() = enumTvarSnittsTyper.esoff_balk _
            Or Typ() = enumTvarSnittsTyper.eI_tvarsnitt _
            Or Typ() = enumTvarSnittsTyper.eTragBalk _
            Or Typ() = enumTvarSnittsTyper.eI_tvarsnitt_delta _
            Then
            Return True
        Else
            omtfuk = False
            tfuk.num = 0
        End If

    End Function
    Public Function omtsuk() As Boolean
        If Typ() = enumTvarSnittsTyper.eI_tvarsnitt _
            Or Typ() = enumTvarSnittsTyper.eTragBalk _
            Or Typ() = enumTvarSnittsTyper.eI_tvarsnitt_delta _
            Then
            Return True
        Else
            omtsuk = False
            tsuk.num = 0
        End If
    End Function

    ''' <summary>
    ''' Builds the left side as points 0 to 5, rising from the far edge (y = 0) to the tfok edge (y
    ''' = h). Points 6 to 11 form the right side going back down, and point 12 closes the outline.
    ''' eTragBalk and eKant_balk carry a flange on one side only, so their x values are set point by
    ''' point instead of mirrored.
    ''' </summary>
    Private Sub genxykord()
        GenTvarsnitt()
        'koordinatsystem
        'kortsida
        m_y(5) = h.nummm
        m_y(4) = h.nummm - tfok.nummm
        If Typ = enumTvarSnittsTyper.ePlattbalk Then
            ' ePlattbalk has no separate haunch step: points 3 and 4 share a height, so the
            ' outline runs straight from the flange underside at -tsok/2 down to the web edge.
            m_y(3) = m_y(4)
        Else
            m_y(3) = h.nummm - tfok.nummm - tsok.nummm
        End If
        'kortsida
        m_y(2) = tfuk.nummm + tsuk.nummm
        m_y(1) = tfuk.nummm
        m_y(0) = 0
        'kopplat till över sidan
        Dim i As Int16
        For i = 6 To 11
            ' The right side reuses the heights in reverse order: point 6 matches 5, and point 11
            ' matches 0.
            m_y(i) = m_y(11 - i)
        Next
        m_y(12) = m_y(0)
        If Typ() = enumTvarSnittsTyper.eTragBalk Then
            'bw i min
            'Bw max
            'bw max / 2
            'övre flänsen
            m_x(5) = -bfok.nummm + bw.nummm / 2
            m_x(4) = m_x(5)
            'mitten av tvärsnittet
            m_x(3) = -bw.nummm / 2
            m_x(2) = m_x(3)
            m_x(1) = m_x(3)
            m_x(0) = m_x(3)
            'koppla till högre sidan kön av kanten
            m_x(6) = bw.nummm / 2
            m_x(7) = m_x(6)
            m_x(8) = m_x(6)
            m_x(9) = m_x(6)
            m_x(10) = bfuk.nummm - bw.nummm / 2
            m_x(11) = m_x(10)
            m_x(12) = m_x(0)
        ElseIf Typ = enumTvarSnittsTyper.ePlattbalk Then
            'övre flänsen
            m_x(5) = -bfok.nummm / 2
            m_x(4) = m_x(5)
            'kanten på körbanop
            m_x(3) = -tsok.nummm / 2
            'körbanan min 
            m_x(2) = -bw.nummm / 2
            m_x(1) = m_x(2)
            m_x(0) = m_x(2)
            'koppla till höger sidan över kanten 
            'tvärsnittets mitten
            m_x(6) = -m_x(5)
            m_x(7) = -m_x(4)
            m_x(8) = -m_x(3)
            m_x(9) = -m_x(2)
            m_x(10) = -m_x(1)
            m_x(11) = -m_x(0)
            m_x(12) = m_x(0)
        Else
            If Typ = enumTvarSnittsTyper.eKant_balk Then
                m_x(5) = -bw.nummm / 2
                m_x(4) = -bw.nummm / 2
            Else
                m_x(5) = -bfok.nummm / 2
                m_x(4) = -bfok.nummm / 2
            End If
            m_x(3) = -bw.nummm / 2
            m_x(2) = -bw.nummm / 2
            m_x(1) = -bfuk.nummm / 2
            m_x(0) = -bfuk.nummm / 2
            If Typ = enumTvarSnittsTyper.eKant_balk Then
                ' The single flange extends to the right: the left side stays at -bw/2 and the
                ' flange ends at bfok - bw/2.
                m_x(6) = bfok.nummm - bw.nummm / 2
                m_x(7) = bfok.nummm - bw.nummm / 2
            Else
                m_x(6) = -m_x(5)
                m_x(7) = -m_x(4)
            End If
            m_x(8) = -m_x(3)
            m_x(9) = -m_x(2)
            m_x(10) = -m_x(1)
            m_x(11) = -m_x(0)
            m_x(12) = m_x(0)
        End If
        m_Antalkoordinater = 12
        xymax = 0
        Dim tmp As Single
        tmp = 0
        Dim Z As Int16
        For Z = 0 To m_Antalkoordinater - 1
            ' xymax tracks the larger of the full width (twice the half-width) and the height;
            ' SetScale fits this size into the window.
            xymax = System.Math.Max(System.Math.Max(2 * System.Math.Abs(m_x(Z)), m_y(Z)), xymax)
            If m_y(Z) > tmp Then tmp = m_y(Z)
        Next
        For Z = 0 To m_Antalkoordinater
            ' Flips y so it grows downward from the highest point, as drawing coordinates do. The
            ' loop includes point 12 so the closing point flips too.
            m_y(Z) = tmp - m_y(Z)
        Next
        ' A section with no extent leaves no outline.
        If xymax = 0 Then
            m_Antalkoordinater = 0
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Appends points 0 to m_Antalkoordinater inclusive, so a full outline gives 13 points ending
    ''' where it started, and an empty one gives just point 0. The coordinates are current only
    ''' after genxykord, which SetScale runs.
    ''' </summary>
    Public Sub xykord(ByRef x As List(Of Single), ByRef y As List(Of Single))
        Dim i As Integer
        For i = 0 To m_Antalkoordinater
            x.Add(m_x(i))
            y.Add(m_y(i))
        Next
    End Sub
    Public Function Nexc_ToolTipText() As String
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            Nexc_ToolTipText = "Normal force's eccentricity from the top of the section with a positive sign up."
        Else
            Nexc_ToolTipText = "Normalkraftens excentricitet anges ifrån överkant tvärsnittet med positivt tecken uppåt."
        End If
    End Function
    ''' <summary>
    ''' Loads row m_Id from the input store when the store has the modulus and type entries (checked
    ''' at row 0). If either is missing, the current values are written back as defaults instead.
    ''' Bredd is not rebuilt here, so GenSection must follow before widths or stiffness are read.
    ''' </summary>
    Public Sub GetIndataParam()
        Dim GetDefaultVerde As Boolean
        If cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eTvarsnitt_rad_emodul, 0, 0) Then
            Emodul.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_emodul, m_Id, 0)
        Else
            GetDefaultVerde = True
        End If
        If cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eTvarsnitt_rad_Typ, 0, 0) Then
            ' The type is stored as the enumeration value, hence the -1 to get back the list
            ' position.
            Lista.Index = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eTvarsnitt_rad_Typ, m_Id, 0) - 1
            h.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, m_Id, 0)
            bw.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_bw, m_Id, 0)
            bfok.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_bfok, m_Id, 0)
            tfok.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tfok, m_Id, 0)
            tsok.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tsok, m_Id, 0)
            bfuk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_bfuk, m_Id, 0)
            tfuk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tfuk, m_Id, 0)
            tsuk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tsuk, m_Id, 0)
            clsSecType.Type = Lista.Index + 1
        Else
            GetDefaultVerde = True
        End If
        If GetDefaultVerde Then SetIndataParam()
        m_hold = h.num
        Modifierad()
    End Sub
    Public Sub SetIndataParam()

        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_emodul, Emodul.num, m_Id, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eTvarsnitt_rad_Typ, Typ, m_Id, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, h.num, m_Id, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_bw, bw.num, m_Id, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_bfok, bfok.num, m_Id, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_tfok, tfok.num, m_Id, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_tsok, tsok.num, m_Id, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_bfuk, bfuk.num, m_Id, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_tfuk, tfuk.num, m_Id, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_tsuk, tsuk.num, m_Id, 0)
    End Sub
    Public Function Modifierad() As Boolean
        ' True if any input or the type list reports a change; Or evaluates every operand.
        Return Emodul.Modifierad _
            Or h.Modifierad _
            Or bw.Modifierad _
            Or bfok.Modifierad _
            Or tfok.Modifierad _
            Or tsok.Modifierad _
            Or bfuk.Modifierad _
            Or tfuk.Modifierad _
            Or tsuk.Modifierad _
            Or Lista.Modifierad
    End Function
    Public Function Modifierad_SetIndataParam() As Boolean
        ' Writes to the input store only when something changed, and returns whether it did.
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then
            SetIndataParam()
        End If
    End Function
    Private m_scalexy As Single
    Public Property xyscale() As Single
        Get
            Return m_scalexy
        End Get
        Set(ByVal value As Single)
            m_scalexy = value
        End Set
    End Property
    Public xymax As Single  'Total höjd eller längd i x och y led.
    ''' <summary>
    ''' Regenerates the outline and sets the scale so the larger of width and height fills 80 % of
    ''' the smaller window side. Example: xymax = 800 in a 500 by 400 window gives 0.8 * 400 / 800 =
    ''' 0.4. Must run before Graphics, which uses both the outline and the scale.
    ''' </summary>
    Public Sub SetScale(ByVal xwindow As Integer, ByVal zwindow As Integer)
        genxykord()
        'Skala på x,y i g.a.w
        m_scalexy = System.Math.Min(0.8 * xwindow / xymax, 0.8 * zwindow / xymax)
    End Sub
    Public ReadOnly Property zmitt() As Single
        Get
            ' Half the drawn height; xmitt below is half the widest drawn width, both in window
            ' units.
            Return 0.5 * m_scalexy * h.nummm
        End Get
    End Property
    Public ReadOnly Property xmitt() As Single
        Get
            Return 0.5 * m_scalexy * System.Math.Max(System.Math.Max(bw.nummm, bfok.nummm), bfuk.nummm)
        End Get
    End Property
    Private m_top As Single = 0.1
    Private m_size As Single = 0.65
    ''' <summary>
    ''' Adds three objects: the grey filled outline at xstart, zstart; a width dimension 20 units
    ''' below the drawn section, starting half the widest width left of xstart; and a height
    ''' dimension 20 units left of that edge.
    ''' </summary>
    Public Sub Graphics(ByVal xstart As Integer, ByVal zstart As Integer, ByVal drawObjects As List(Of clsDrawObject))
        Dim DrawObj As clsDrawObject
        Dim xx As New List(Of Single)
        Dim yy As New List(Of Single)


        Dim xmax As Single
        xmax = System.Math.Max(System.Math.Max(bw.nummm, bfok.nummm), bfuk.nummm)
        xykord(xx, yy)
        'Tvärsnitt
        DrawObj = Nothing
        DrawObj = New clsDrawObject
        DrawObj.xstartpaper = xstart
        DrawObj.zstartpaper = zstart
        DrawObj.Geometri(enumgeo.eYta, m_scalexy, xx, yy, False)
        DrawObj.FillColour = enumFarg.eGrey
        drawObjects.Add(DrawObj)
        'Lod måste
        DrawObj = Nothing
        DrawObj = New clsDrawObject
        DrawObj.xstartpaper = xstart - (xmax / 2 * m_scalexy)
        DrawObj.zstartpaper = zstart + 20 + h.nummm * m_scalexy
        DrawObj.Mattlinje(m_scalexy, xmax, True)
        drawObjects.Add(DrawObj)
        'Mål höjd
        DrawObj = Nothing
        DrawObj = New clsDrawObject
        DrawObj.xstartpaper = xstart - 20 - (xmax / 2 * m_scalexy)
        DrawObj.zstartpaper = zstart
        DrawObj.MattLinjexy(m_scalexy, 0, h.nummm, 0, True)
        drawObjects.Add(DrawObj)
        'end Mål

    End Sub
    ''' <summary>
    ''' Sets the type before assigning Matt because the setter's GenBredd reads it. The setter
    ''' already rebuilds Bredd, and the explicit GenBredd then repeats the same work.
    ''' </summary>
    Public Sub GenSection()
        Dim Matt As typeSectionGeometry
        Matt.h = h.num
        Matt.bw = bw.num
        Matt.bfok = bfok.num
        Matt.tfok = tfok.num
        Matt.tsok = tsok.num
        Matt.bfuk = bfuk.num
        Matt.tfuk = tfuk.num
        Matt.tsuk = tsuk.num
        clsSecType.Type = Typ
        Me.Matt = Matt
        GenBredd()
    End Sub
    ''' <summary>
    ''' Inverse of GenSection: copies the stored geometry back into the inputs, including flange
    ''' fields GenBredd zeroed, so a rectangle resets every flange input to 0.
    ''' </summary>
    Public Sub SetInputVar()
        Dim Matt As typeSectionGeometry
        Matt = Me.Matt
        h.num = Matt.h
        bw.num = Matt.bw
        bfok.num = Matt.bfok
        tfok.num = Matt.tfok
        tsok.num = Matt.tsok
        bfuk.num = Matt.bfuk
        tfuk.num = Matt.tfuk
        tsuk.num = Matt.tsuk
        clsSecType.Type = Typ
    End Sub
    ''' <summary>
    ''' Title rows are chosen by Typ - 1, so their order must follow the enumeration. The eight
    ''' values follow the column order of the header row Text(10).
    ''' </summary>
    Public Sub Report()
        Dim Text(10) As String
        Text(0) = "Rektangulärt tvärsnitt, mått i mm.............................@"
        Text(1) = "T-tvärsnitt, mått i mm........................................@"
        Text(2) = "Kant-balk, mått i mm..........................................@"
        Text(3) = "Soff-balk, mått i mm..........................................@"
        Text(4) = "8-kantigt tvärsnitt, mått i mm................................@"
        Text(5) = "I-tvärsnitt, mått i mm........................................@"
        Text(6) = "Plattstrimla med bredden 1000, mått i mm......................@"
        Text(7) = "Trågbalk, mått i mm...........................................@"
        Text(8) = "Plattbalk, mått i mm..........................................@"
        Text(9) = "I-tvärsnitt delta bf, mått i mm...............................@"
        Text(10) = "    h      bw     bök    tök   tsök    buk    tuk   tsuk "
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(Text(Typ - 1))
        cyraDex.Doc.AddRows(1)

        cyraDex.Doc.AddText(Text(10))
        cyraDex.Doc.AddWrite(New String() {"F7.0", "F7.0", "F7.0", "F7.0", "F7.0", "F7.0", "F7.0", "F7.0"}, _
                            New Object() {h.nummm, bw.nummm, bfok.nummm, tfok.nummm, tsok.nummm, bfuk.nummm, tfuk.nummm, tsuk.nummm})
    End Sub
End Class
