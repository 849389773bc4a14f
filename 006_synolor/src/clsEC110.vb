' Holds the geometry and input handling for a concrete beam cross-section and its reinforcement,
' plus the application entry point, the About text, the calculation and report hooks, and the
' graphics dispatcher. clsTvarsnittMatt keeps one section's dimensions and its section type,
' selected through Lista. It reads and writes them through cyraDex.InputParam, keyed by m_Id, and
' turns them into a 13-point closed outline that Graphics scales and adds to a draw list. Armering
' does the same for one bar position, chosen through lage. The module starts the form on the
' shared cyraDex instance, which clsCalc and clsGraphicsBeam then use for analysis and drawing.
Option Explicit On

''' <summary>
''' One cross-section: editable dimensions with their limits, the section type chosen in Lista, the
''' outline points, and the drawing scale and placement.
''' </summary>
Public Class clsTvarsnittMatt

    Public Emodul As New clsFlyttal 'Elasticitetsmodulen, m.m.
    Public h As New clsFlyttal 'totalt tvärsnitts höjd. (endast balkar)
    Public bw As New clsFlyttal 'balk-bredd.
    Public bfok As New clsFlyttal ' fläns
    Public tfok As New clsFlyttal ' fläns
    Public tsok As New clsFlyttal 'steglek under fläns ovan huvudbalk/asbest-plattbalk T.ex. Tvärsnitt 10
    Public bfuk As New clsFlyttal ' under flänsbredd
    Public tfuk As New clsFlyttal ' under fläns tjocklek
    Public tsuk As New clsFlyttal 'steglek över under fläns ovanför under-fläns och ovan överfläns.
    Public Nexc As New clsFlyttal ' Excentricitet för Nkraft
    ''' <summary>
    ''' Section-type list; Typ is Lista.Index + 1, so the order of AddItem calls must match
    ''' enumTvarSnittsTyper.
    ''' </summary>
    Public Lista As clsAlternativLista

    ''' <summary>
    ''' Outline x coordinates filled by genxykord; only indices 0 to 12 are used, with 12 repeating
    ''' 0 to close the shape.
    ''' </summary>
    Private m_x(20) As Single
    Private m_y(20) As Single
    ''' <summary>
    ''' Height last applied to Nexc by JusteraNexc or GetIndataParam, so the next adjustment moves
    ''' Nexc only by the change in h.
    ''' </summary>
    Private m_hold As Single ' height old
    Private m_Id As Short
    ''' <summary>
    ''' Drawing scale set by Graphics from the window size and the largest outline coordinate.
    ''' </summary>
    Private m_scalexy As Single
    Private m_top As Single = 0.1 ' %drawer is drawn in y-axis
    Private m_size As Single = 0.65 ' procent filled by drawing.

    ''' <summary>
    ''' Sets each dimension's range, format and default, builds the type list, then adjusts Nexc.
    ''' Lista must exist before Modifierad runs, because Modifierad reads Lista.Modifierad.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()

    Emodul.MinTal = 0.0
    Emodul.MaxTal = 9999.9
    Emodul.FormatTal = "###0.0"
    ' Default modulus of 20; Data2For multiplies it by 1e6 and 4e5 when saving.
    Emodul.num = 20

    h.FormatHelTal = 4
    h.MinTal = 0.0
    h.MaxTal = 9.999
    h.num = 0.4

    bw.FormatHelTal = 4
    bw.MinTal = 0.0
    'setting max min as system. change wen balk/plate was choosen.
    bw.MaxTal = 99.999
    bw.num = 0.4

    bfok.FormatHelTal = 4
    bfok.MinTal = 0.0
    bfok.MaxTal = 99.999

    tfok.FormatHelTal = 4
    tfok.MinTal = 0.0
    tfok.MaxTal = 9.999

    tsok.FormatHelTal = 4
    tsok.MinTal = 0.0
    tsok.MaxTal = 9.999

    bfuk.FormatHelTal = 4
    bfuk.MinTal = 0.0
    bfuk.MaxTal = 99.999

    tfuk.FormatHelTal = 4
    tfuk.MinTal = 0.0
    tfuk.MaxTal = 9.999

    tsuk.FormatHelTal = 4
    tsuk.MinTal = 0.0
    tsuk.MaxTal = 9.999

    Nexc.FormatHelTal = 5
    Nexc.MinTal = -99.9
    Nexc.MaxTal = 99.9

    ' With m_hold at 0 and h at 0.4, the JusteraNexc call below moves Nexc by -0.2, which is half
    ' the default height.
    m_hold = 0

    SetLanguage()

    JusteraNexc()

    m_Id = 0

    Modifierad()

    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Builds a new type list in the current language. The extra bridge types appear only when
    ''' BridgeDesign is set, and MaxAntal matches the item count, 10 or 7. Because a new list
    ''' replaces the old one, a selection made earlier is not carried over.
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
    Public Property Id() As Short
        Get
            Return m_Id
        End Get
        Set(value As Short)
            m_Id = value
        End Set
    End Property
    ''' <summary>
    ''' Maps the zero-based list index to the one-based section-type enum, for example index 0 to
    ''' the first (rectangular) type.
    ''' </summary>
    Public Property Typ() As enumTvarSnittsTyper
        Get
            Typ = Lista.Index + 1
        End Get
        Set(value As enumTvarSnittsTyper)
            Lista.Index = value - 1
        End Set
    End Property
    ''' <summary>
    ''' Every type except the slab strip is treated as a beam.
    ''' </summary>
    Public ReadOnly Property Balk() As Boolean
        Get
            Balk = Typ <> enumTvarSnittsTyper.eplatta
        End Get
    End Property
    ''' <summary>
    ''' Derives dependent dimensions for types that have fixed proportions. A slab strip gets bw
    ''' 1.0. The octagon uses h for its width and h/3 for its flange widths and both slopes, with
    ''' zero flange thickness; for example, h 0.6 gives 0.2.
    ''' </summary>
    Private Sub GenTvarsnitt()

        Select Case Typ
            Case enumTvarSnittsTyper.eplatta
                bw.num = 1.0
            Case enumTvarSnittsTyper.e8_kantigt
                bw.num = h.num
                bfok.num = h.num / 3
                tfok.num = 0
                bfuk.num = h.num / 3
                tfuk.num = 0
                tsok.num = h.num / 3
                tsuk.num = h.num / 3
        End Select

    End Sub
    ''' <summary>
    ''' Height always applies, so the h input is always enabled.
    ''' </summary>
    Public Function omh() As Boolean

        omh = True

    End Function


    ''' <summary>
    ''' The om* functions tell whether a dimension applies to the current type. When it does not,
    ''' most of them also reset that dimension, so leftover values never reach the outline or the
    ''' saved input. ombw instead forces bw to 1.0 for the slab strip.
    ''' </summary>
    Public Function ombw() As Boolean

        Select Case Typ
            Case enumTvarSnittsTyper.eRegtangulart, enumTvarSnittsTyper.eT_tvarsnitt, enumTvarSnittsTyper.eKant_balk, enumTvarSnittsTyper.esoff_balk, enumTvarSnittsTyper.eI_tvarsnitt, enumTvarSnittsTyper.eTragBalk, enumTvarSnittsTyper.ePlattbalk, enumTvarSnittsTyper.eI_tvarsnitt_delta
                ombw = True
            Case enumTvarSnittsTyper.eplatta
                ombw = False
                bw.num = 1.0
            Case Else
                ombw = False
        End Select

    End Function

    ''' <summary>
    ''' Top flange width applies only to T, edge, I, trough, plate and I-delta types; for any other
    ''' type it is reset to 0.
    ''' </summary>
    Public Function ombfok() As Boolean

        Select Case Typ
            Case enumTvarSnittsTyper.eT_tvarsnitt, enumTvarSnittsTyper.eKant_balk, enumTvarSnittsTyper.eI_tvarsnitt, enumTvarSnittsTyper.eTragBalk, enumTvarSnittsTyper.ePlattbalk, enumTvarSnittsTyper.eI_tvarsnitt_delta
                ombfok = True
            Case Else
                ombfok = False
                bfok.num = 0
        End Select

    End Function
    Public Function omtfok() As Boolean

        Select Case Typ
            Case enumTvarSnittsTyper.eT_tvarsnitt, enumTvarSnittsTyper.eKant_balk, enumTvarSnittsTyper.eI_tvarsnitt, enumTvarSnittsTyper.eTragBalk, enumTvarSnittsTyper.ePlattbalk, enumTvarSnittsTyper.eI_tvarsnitt_delta
                omtfok = True
            Case Else
                omtfok = False
                tfok.num = 0
        End Select

    End Function
    ''' <summary>
    ''' Top slope thickness is used only by I-type, trough and plate sections.
    ''' </summary>
    Public Function omtsok() As Boolean

        Select Case Typ
            Case enumTvarSnittsTyper.eI_tvarsnitt, enumTvarSnittsTyper.eTragBalk, enumTvarSnittsTyper.ePlattbalk, enumTvarSnittsTyper.eI_tvarsnitt_delta
                omtsok = True
            Case Else
                omtsok = False
                tsok.num = 0
        End Select

    End Function
    ''' <summary>
    ''' The bottom flange is used by the soffit beam, the I, trough and I-delta types; the plate
    ''' type has none.
    ''' </summary>
    Public Function ombfuk() As Boolean

        Select Case Typ
            Case enumTvarSnittsTyper.esoff_balk, enumTvarSnittsTyper.eI_tvarsnitt, enumTvarSnittsTyper.eTragBalk, enumTvarSnittsTyper.eI_tvarsnitt_delta
                ombfuk = True
            Case Else
                ombfuk = False
                bfuk.num = 0
        End Select

    End Function

    Public Function omtfuk() As Boolean

        Select Case Typ
            Case enumTvarSnittsTyper.esoff_balk, enumTvarSnittsTyper.eI_tvarsnitt, enumTvarSnittsTyper.eTragBalk, enumTvarSnittsTyper.eI_tvarsnitt_delta
                omtfuk = True
            Case Else
                omtfuk = False
                tfuk.num = 0
        End Select

    End Function

    ''' <summary>
    ''' Bottom slope thickness is used only by I, trough and I-delta sections.
    ''' </summary>
    Public Function omtsuk() As Boolean

        Select Case Typ
            Case enumTvarSnittsTyper.eI_tvarsnitt, enumTvarSnittsTyper.eTragBalk, enumTvarSnittsTyper.eI_tvarsnitt_delta
                omtsuk = True
            Case Else
                omtsuk = False
                tsuk.num = 0
        End Select

    End Function
    Public Function Height2() As Single

        Height2 = h.num

    End Function
    Public Function tf2() As Single

        Return tfuk.num

    End Function

    ' Needed for displaying the diagrams
    Public ReadOnly Property bftop As Single
        Get
            Return bfok.num
        End Get
    End Property
    Public ReadOnly Property tfbottom As Single
        Get
            Return tfuk.num
        End Get
    End Property
    Public ReadOnly Property tftop As Single
        Get
            Return tfok.num
        End Get
    End Property

    ''' <summary>
    ''' Builds the outline in m_x/m_y and returns the point count (12) and the largest coordinate.
    ''' Points 0 to 5 run up the left side from bottom to top, 6 to 11 come back down the right
    ''' side, and 12 closes the shape. Coordinates are then shifted so the smallest x is 0, and y is
    ''' flipped so the top edge is 0, as in screen coordinates. Callers read points back with
    ''' xykord.
    ''' </summary>
    Public Sub genxykord(ByRef iAntalkoordinater As Short, ByRef xymax As Single)

        Dim xmin As Single
        Dim ymax As Single
        Dim i As Short

        GenTvarsnitt()

        ' Mirror shape about y-axis for positive x-values.
        m_y(5) = CSng(h.nummm)
        ' Level below the top flange; the plate type places its slope start at the same level
        ' (y(3) = y(4)).
        m_y(4) = CSng(h.nummm - tfok.nummm)
        If Typ = enumTvarSnittsTyper.ePlattbalk Then
            m_y(3) = m_y(4)
        Else
            m_y(3) = CSng(h.nummm - tfok.nummm - tsok.nummm)
        End If
        m_y(2) = CSng(tfuk.nummm + tsuk.nummm)
        m_y(1) = CSng(tfuk.nummm)
        m_y(0) = 0.0
        ' Right side heights mirror the left in reverse order: y(6) = y(5), ..., y(11) = y(0).
        For i = 6 To 11
            m_y(i) = m_y(11 - i)
        Next i
        m_y(12) = m_y(0)

        ' The trough is asymmetric: its top flange extends left of the web and its bottom flange
        ' extends right, so x is built explicitly on both sides.
        If Typ = enumTvarSnittsTyper.eTragBalk Then
            m_x(5) = CSng(-bfok.nummm + bw.nummm / 2)
            m_x(4) = m_x(5)
            m_x(3) = CSng(-bw.nummm / 2)
            m_x(2) = m_x(3)
            m_x(1) = m_x(3)
            m_x(0) = m_x(3)

            m_x(6) = CSng(bw.nummm / 2)
            m_x(7) = m_x(6)
            m_x(8) = m_x(6)
            m_x(9) = m_x(6)
            m_x(10) = CSng(bfuk.nummm - bw.nummm / 2)
            m_x(11) = m_x(10)
            m_x(12) = m_x(0)

        ElseIf Typ = enumTvarSnittsTyper.ePlattbalk Then
            m_x(5) = CSng(-bfok.nummm / 2)
            m_x(4) = m_x(5)
            m_x(3) = CSng(-tsok.nummm / 2)
            m_x(2) = CSng(-bw.nummm / 2)
            m_x(1) = m_x(2)
            m_x(0) = m_x(2)

            m_x(6) = -m_x(5)
            m_x(7) = -m_x(4)
            m_x(8) = -m_x(3)
            m_x(9) = -m_x(2)
            m_x(10) = -m_x(1)
            m_x(11) = -m_x(0)
            m_x(12) = m_x(0)
        Else

            ' The edge beam has its top flange only on the right: its left edge stays at the web
            ' face and its right edge is bfok - bw/2.
            If Typ = enumTvarSnittsTyper.eKant_balk Then
                m_x(5) = CSng(-bw.nummm / 2)
                m_x(4) = CSng(-bw.nummm / 2)
            Else
                m_x(5) = CSng(-bfok.nummm / 2)
                m_x(4) = CSng(-bfok.nummm / 2)
            End If
            m_x(3) = CSng(-bw.nummm / 2)
            m_x(2) = CSng(-bw.nummm / 2)
            m_x(1) = CSng(-bfuk.nummm / 2)
            m_x(0) = CSng(-bfuk.nummm / 2)

            If Typ = enumTvarSnittsTyper.eKant_balk Then
                m_x(6) = CSng(bfok.nummm - bw.nummm / 2)
                m_x(7) = CSng(bfok.nummm - bw.nummm / 2)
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

        ' Example, a T-section with h 800, tfok 200, bfok 1000, bw 300 and no bottom flange: y
        ' runs 0,0,0,600,600,800; x runs 0,0,-150,-150,-500,-500, and after the shift by 500 the
        ' largest x is 1000.
        iAntalkoordinater = 12

        ' xmin starts at 0, so outlines that already have no negative x are not shifted.
        xmin = 0.0#
        For i = 0 To iAntalkoordinater
            If m_x(i) < xmin Then
                xmin = m_x(i)
            End If
        Next

        For i = 0 To iAntalkoordinater
            m_x(i) = m_x(i) - xmin
        Next

        ' xymax covers both x and y, so the drawing is scaled by the larger of width and height
        ' and keeps its proportions.
        xymax = 0
        ymax = 0
        For i = 0 To iAntalkoordinater
            If m_x(i) > xymax Then
                xymax = m_x(i)
            End If
            If m_y(i) > ymax Then
                ymax = m_y(i)
            End If
            If m_y(i) > xymax Then
                xymax = m_y(i)
            End If
        Next

        ' Flips y so that y = 0 is the top of the section, matching downward drawing coordinates.
        For i = 0 To iAntalkoordinater
            m_y(i) = ymax - m_y(i)
        Next

        ' An outline with all coordinates at zero reports no points, so nothing is drawn.
        If xymax = 0 Then
            iAntalkoordinater = 0
        End If

    End Sub

    ''' <summary>
    ''' Returns one point from the last genxykord call; i must lie within 0 to 20.
    ''' </summary>
    Public Sub xykord(ByVal i As Short, ByRef x As Single, ByRef y As Single)
        x = m_x(i)
        y = m_y(i)
    End Sub

    Public Function Nexc_ToolTipText() As String

        If clsfrm.CurrentLanguage = enumLanguage.En Then
            Nexc_ToolTipText = "Normal force's eccentricity from the top of the section with a positive sign up."
        Else
            Nexc_ToolTipText = "Normalkraftens excentricitet anges ifrån överkant tvärsnittet med positivt tecken uppåt."
        End If
    End Function

    ''' <summary>
    ''' Moves Nexc by minus half the change in height since the last call, so an eccentricity
    ''' measured from the top keeps the same position relative to mid-height. Example: h going from
    ''' 0.4 to 0.6 with m_hold 0.4 lowers Nexc by 0.1.
    ''' </summary>
    Public Sub JusteraNexc()
        ' 2013-04-14 Justerar excent enligt nuvarande höjd.
        Nexc.num += -(h.num - m_hold) / 2
        m_hold = h.num

    End Sub

    ''' <summary>
    ''' Loads this section's values, row m_Id, from the input store. If the modulus or the section
    ''' type is not defined there, it writes the current values back instead, so the store always
    ''' ends up holding this section's values.
    ''' </summary>
    Public Sub GetIndataParam()

        Dim ingenTvarsnittsDef As Boolean
        Dim res As Boolean

        res = cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eTvarsnitt_rad_emodul, 0, 0)

        If res Then
            Emodul.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_emodul, m_Id, 0)
        Else
            ingenTvarsnittsDef = True
        End If

        res = cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eTvarsnitt_rad_Typ, 0, 0)

        ' Lista ändrar också mattyper.Hopp comment
        ' ändra matt ändra lista.
        If res Then
            ' Type is set before the dimensions so the list reflects the new type before the sizes
            ' are read; stored types are one-based, hence the -1.
            Lista.Index = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eTvarsnitt_rad_Typ, m_Id, 0) - 1

            h.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, m_Id, 0)
            bw.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_bw, m_Id, 0)
            bfok.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_bfok, m_Id, 0)
            tfok.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tfok, m_Id, 0)
            tsok.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tsok, m_Id, 0)

            bfuk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_bfuk, m_Id, 0)
            tfuk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tfuk, m_Id, 0)
            tsuk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tsuk, m_Id, 0)
            Nexc.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_rad_Nexc, m_Id, 0)

        Else
            ingenTvarsnittsDef = True
        End If

        If ingenTvarsnittsDef Then
            SetIndataParam()
        End If

        ' Resets the height reference so that the loaded h does not shift Nexc on the next
        ' JusteraNexc call.
        m_hold = h.num

        Modifierad()

    End Sub

    ''' <summary>
    ''' Writes every dimension, the type and Nexc to row m_Id of the input store; the reverse of
    ''' GetIndataParam.
    ''' </summary>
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
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_rad_Nexc, Nexc.num, m_Id, 0)


    End Sub

    ''' <summary>
    ''' True if any dimension, Nexc or the type list reports a change.
    ''' </summary>
    Public Function Modifierad() As Boolean

        Modifierad = Emodul.Modifierad Or
            h.Modifierad Or
            bw.Modifierad Or
            bfok.Modifierad Or
            tfok.Modifierad Or
            tsok.Modifierad Or
            bfuk.Modifierad Or
            tfuk.Modifierad Or
            tsuk.Modifierad Or
            Nexc.Modifierad Or
            Lista.Modifierad()

    End Function

    ''' <summary>
    ''' Writes to the input store only when something has changed, and returns whether it did.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        Dim result As Boolean
        result = Modifierad()
        If result Then
            SetIndataParam()
        End If

        Return result
    End Function

    ' top in % becomes a property.
    Public Property top() As Single
        Get
            Return m_top
        End Get
        Set(value As Single)
            m_top = value
        End Set
    End Property
    ' size in % becomes a property.
    Public Property Size() As Single
        Get
            Return m_size
        End Get
        Set(value As Single)
            m_size = value
        End Set
    End Property
    Public Property xyscale As Single
        Get
            Return m_scalexy
        End Get
        Set(value As Single)
            m_scalexy = value
        End Set
    End Property

    ''' <summary>
    ''' Adds three draw objects to the list: the grey filled outline, a width dimension line below
    ''' the section, and a height dimension line at the left. The scale fits the larger outline
    ''' coordinate into Size times the smaller window side. For example, Size 0.65, an 800×600
    ''' window and xymax 1000 give min(0.52, 0.39) = 0.39.
    ''' </summary>
    Public Sub Graphics(xwindow As Integer, zwindow As Integer, drawObjects As List(Of clsDrawObject))

        Dim cDrawObject As clsDrawObject
        Dim Ncoord As Short
        Dim xymax As Single
        Dim bmax As Single
        Dim koord(,) As Single
        Dim xloc(1000) As Single
        Dim yloc(1000) As Single
        Dim i As Short

        genxykord(Ncoord, xymax)

        ' bmax is the widest of the web and both flanges; it is used to center the drawing
        ' horizontally and as the length of the width line.
        bmax = bw.nummm

        If bmax < bfok.nummm Then bmax = bfok.nummm
        If bmax < bfuk.nummm Then bmax = bfuk.nummm

        ' Only points 0 to Ncoord - 1 are copied; point 12 repeats point 0.
        ReDim koord(1, Ncoord - 1)

        For i = 0 To Ncoord - 1
            xykord(i, koord(0, i), koord(1, i))
        Next

        m_scalexy = If(xymax > 0, Math.Min((Size * xwindow) / xymax, (Size * zwindow) / xymax), 0.0F)

        cDrawObject = Nothing
        cDrawObject = New clsDrawObject

        ' Centers the widest part horizontally and starts at the fraction top() of the window
        ' height.
        cDrawObject.xstartpaper = CInt((xwindow - bmax * m_scalexy) / 2)
        cDrawObject.zstartpaper = CInt(zwindow * top())

        cDrawObject.Geometri(1, m_scalexy, koord, CShort(Ncoord), False)

        cDrawObject.FillColour = enumFarg.eGrey

        drawObjects.Add(cDrawObject)

        ' 2013-05-03 Must draw the line after function geometry because geometry boxes
        cDrawObject = Nothing
        cDrawObject = New clsDrawObject

        cDrawObject.xstartpaper = CInt((xwindow - bmax * m_scalexy) / 2)
        cDrawObject.zstartpaper = CInt(zwindow * (top() + 0.05) + (h.nummm) * m_scalexy)
        cDrawObject.Mattlinje(m_scalexy, bmax, True)

        drawObjects.Add(cDrawObject)

        ' new object to the paint list.
        cDrawObject = Nothing
        cDrawObject = New clsDrawObject

        ' The height line starts at 10% of the window width and at the same vertical position as
        ' the outline.
        cDrawObject.xstartpaper = CInt(xwindow * 0.1)
        cDrawObject.zstartpaper = CInt((zwindow * top()))
        cDrawObject.MattLinjexy(m_scalexy, 0, h.nummm, 0, True)

        drawObjects.Add(cDrawObject)

    End Sub
    ''' <summary>
    ''' Copies the eight dimensions to slots 1 to 8 of tvrMatt, leaving slot 0 unset; the array
    ''' needs at least nine elements.
    ''' </summary>
    Public Sub GetMatt(ByRef tvrMatt() As Single)

        tvrMatt(1) = h.num
        tvrMatt(2) = bw.num
        tvrMatt(3) = bfok.num
        tvrMatt(4) = tfok.num
        tvrMatt(5) = tsok.num
        tvrMatt(6) = bfuk.num
        tvrMatt(7) = tfuk.num
        tvrMatt(8) = tsuk.num

    End Sub


    ''' <summary>
    ''' Saves the section to the material data through clsMaterial.DataAccess under a one-based
    ''' number, Id + 1. E is Emodul × 1e6 and G is Emodul × 4e5, so G is 0.4 E; for example, Emodul
    ''' 20 gives 2.0e7 and 8.0e6.
    ''' </summary>
    Public Sub Data2For()

        Dim tvrMatt(8) As Single
        Dim nummer As Integer
        Dim typNamn As String
        Dim tvarTyp As enumMaterialType
        Dim fmodE As Single
        Dim fmodG As Single
        Dim operation As String


        GetMatt(tvrMatt)

        nummer = Id + 1
        typNamn = Nothing
        tvarTyp = Typ
        fmodE = Emodul.num * 1000000.0
        fmodG = Emodul.num * 400000.0
        operation = "SAVE"

        Call clsMaterial.DataAccess(nummer, typNamn, tvarTyp, fmodE, fmodG, tvrMatt, operation)

        ' Reassigns Typ from tvarTyp so any value DataAccess writes back through its ByRef
        ' argument takes effect.
        Typ = tvarTyp

        Modifierad()


    End Sub

End Class

''' <summary>
''' Reinforcement for one bar position: a steel grade from Lista and a bar diameter. lage selects
''' which input-store keys GetIndataParam and SetIndataParam use.
''' </summary>
Public Class Armering
    Public Lista As clsAlternativLista
    Public diam As clsFlyttal

    Private m_kant As enumKant

    ''' <summary>
    ''' Top, bottom and stirrup positions, plus a second layer for top and bottom.
    ''' </summary>
    Public Enum enumKant
        eok = 0
        euk
        ebyg
        eokLag2
        eukLag2
    End Enum

    Private Sub Class_Initialize_Renamed()
        Lista = New clsAlternativLista
        diam = New clsFlyttal
        diam.MinTal = 0.001
        diam.MaxTal = 0.099
        diam.FormatTal = "###.0"
        diam.num = 0.016

        ' The six grades are listed with index 1, the second entry, selected by default; the
        ' default diameter is 0.016, allowed from 0.001 to 0.099.
        Lista.MaxAntal = 6
        Lista.AddItem = "SS260S"
        Lista.AddItem = "B500B"
        Lista.AddItem = "K500"
        Lista.AddItem = "KS600S"
        Lista.AddItem = "NS500"
        Lista.AddItem = "NPS500"
        Lista.Index = 1
        Modifierad()
    End Sub
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub
    ''' <summary>
    ''' Must be set before GetIndataParam or SetIndataParam; m_kant starts at eok, the top position,
    ''' if it is never set.
    ''' </summary>
    Public WriteOnly Property lage As enumKant
        Set(value As enumKant)
            m_kant = value
        End Set
    End Property
    ''' <summary>
    ''' The second-layer positions store only the diameter, under the same keys as the first layer
    ''' but at index 1; the grade is stored only for the first layer and the stirrups.
    ''' </summary>
    Public Sub SetIndataParam()

        Select Case m_kant
            Case enumKant.eok
                cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_Beteckning_Ok, Lista.text, 0, 0)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_Ok, diam.num, 0, 0)

            Case enumKant.euk
                cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_Beteckning_Uk, Lista.text, 0, 0)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_uk, diam.num, 0, 0)
            Case enumKant.ebyg
                cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_Beteckning_Byg, Lista.text, 0, 0)
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_Byg, diam.num, 0, 0)
            Case enumKant.eokLag2
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_Ok, diam.num, 1, 0)

            Case enumKant.eukLag2
                cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_uk, diam.num, 1, 0)
        End Select
    End Sub

    ''' <summary>
    ''' Mirrors SetIndataParam for the position chosen through lage.
    ''' </summary>
    Public Sub GetIndataParam()

        Select Case m_kant
            Case enumKant.eok
                Lista.text = cyraDex.InputParam.GetIndataParamText(enumInPar.eArmering_Beteckning_Ok, 0, 0)
                diam.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_Ok, 0, 0)

            Case enumKant.euk
                Lista.text = cyraDex.InputParam.GetIndataParamText(enumInPar.eArmering_Beteckning_Uk, 0, 0)
                diam.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_uk, 0, 0)
            Case enumKant.ebyg
                Lista.text = cyraDex.InputParam.GetIndataParamText(enumInPar.eArmering_Beteckning_Byg, 0, 0)
                diam.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_Byg, 0, 0)
            Case enumKant.eokLag2
                diam.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_Ok, 1, 0)

            Case enumKant.eukLag2
                diam.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_uk, 1, 0)
        End Select

        Modifierad()

    End Sub
    Public Function Modifierad() As Boolean

        Modifierad = Lista.Modifierad _
            Or diam.Modifierad

    End Function
End Class

''' <summary>
''' Program entry: sets up the shared application object and runs the main form modally.
''' </summary>
Module basCyraDex

    Public frm As frmMain
    Public cyraDex As New clscaeApp

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on the UI thread.
    ''' </summary>
    <STAThread>
    Public Sub main()

        Application.EnableVisualStyles()
        ' The element type is set before frmMain is constructed, so the form sees a static beam
        ' element from the start.
        cyraDex.Construction.ElementTyp = enumElement.eStatikElement
        frm = New frmMain()

        ' ShowDialog blocks until the form closes, which ends main and the program.
        frm.ShowDialog()

    End Sub
End Module


Public Class clscaeApp
    Inherits clscaeApp_bas

    ''' <summary>
    ''' The beam model that clsCalc analyses and clsGraphicsBeam draws through cyraDex.
    ''' </summary>
    Public Construction As New clsBeam(enumSectionType.ematt)
    Public RecentFiles As New clsRecentFiles

    Public Tal As New clsFlyttal

    ''' <summary>
    ''' Gives the About text one row per call for r = 0, 1, 2, .... bRubrik marks heading rows, the
    ''' odd rows 1 to 11. It returns False for any r past 12, so a caller can loop until False.
    ''' </summary>
    Public Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean

        GetAboutText = True
        Select Case r
            Case 0
                bRubrik = False
                szRad = "Program för statisk analys av kontinuerliga balkar med mycket enkel indatahantering, och mycket kortfattad resultatutskrift."
            Case 1
                bRubrik = True
                szRad = "Teknisk beskrivning"
            Case 2
                bRubrik = False
                szRad = "Programmet använder rutiner för analys av plana ramar enligt förskjutningsmetod. Detta innebär att man enkelt kan simulera inspänningar i pelare och fjädrande upplag som tex tvärbalkar. Vid användande av denna typ av metod ställer man upp ett ekvationssytem där vänsterledet innehåller de geometriska sambanden medan högerledet innehåller lastpåverkan på konstruktionen."
            Case 3
                bRubrik = True
                szRad = "Lastgenerering"
            Case 4
                bRubrik = False
                szRad = "Vid lastgenereringen måste dels beaktas hur lasterna är placerade på bärverket dels hur många typer av laster det finns och om de är rörliga. Utifrån detta genereras en lasttabell som beskriver hur högerledet skall byggas upp och hur många högerled man får."
            Case 5
                bRubrik = True
                szRad = "Ram"
            Case 6
                bRubrik = False
                szRad = "Vid uppställning och lösning av ekvationssystemet användes generella rutiner för ramberäkningar. Eftersom högerledet växer med antalet stänger och antalet fria laster kan det inträffa att programmet ej klarar att lösa ekvationen."
            Case 7
                bRubrik = True
                szRad = "Beräkning av dimensionernade storheter"
            Case 8
                bRubrik = False
                szRad = "För varje lastkombination beräknas dimensionerande stödmoment, tvärkrafter och stödmomenten för max / min fältmoment."
            Case 9
                bRubrik = True
                szRad = "Beräkning av fältmoment"
            Case 10
                bRubrik = False
                szRad = "Fältmomenten beräknas för sammanställda stödmoment och med beaktande av laster mellan knutar."
            Case 11
                bRubrik = True
                szRad = "Beräkning av nedböjning"
            Case 12
                bRubrik = False
                szRad = "Nedböjningar och rotationer beräknas med areamomentmetoden."

            Case Else
                GetAboutText = False
        End Select
        Return GetAboutText
    End Function

End Class

''' <summary>
''' The calculation hook: Calc runs the static analysis on the shared beam model.
''' </summary>
Public Class clsCalc
    Inherits clsCalc_base

    Public Overrides Sub Calc()

        Analys()

    End Sub
    Public Sub Analys()

        cyraDex.Construction.Statik()

    End Sub

    ''' <summary>
    ''' The report (eRapport, the one report type) is the statics.
    ''' </summary>
    Public Sub Report()

        Select Case m_ReportType
            Case enumReportType.eRapport
                cyraDex.Construction.StatikUtskrift(cyraDex.Licens.CaeLicens)
        End Select

    End Sub
End Class

Public Class clsGraphicsBeam
    Inherits clsGraphicsBeam_bas

    ''' <summary>
    ''' Draws from the origin; forwards to the overload below with startx and starty set to 0.
    ''' </summary>
    Public Overrides Sub Create(xwindow As Integer, zwindow As Integer, drawObjects As List(Of clsDrawObject), Optional clipboard As Boolean = False)
        Create(xwindow, zwindow, 0, 0, drawObjects, clipboard)
    End Sub

    ''' <summary>
    ''' Rebuilds drawObjects for the diagram selected in m_diagram, clearing the list first in each
    ''' branch. If Valid fails, the list is left as it was.
    ''' </summary>
    Public Overloads Sub Create(xwindow As Integer, zwindow As Integer, startx As Integer, starty As Integer, drawObjects As List(Of clsDrawObject), Optional clipboard As Boolean = False)

        If Valid(xwindow, zwindow) Then
            Select Case m_diagram
                Case enumGraphics.eBeam
                    drawObjects.Clear()
                    PaintMain(xwindow, zwindow, drawObjects, clipboard)
                Case enumGraphics.eSection
                    drawObjects.Clear()
                    ' Sets the section origin at 5% of the width and 45% of the height before the
                    ' section adds its own draw objects.
                    xstart = CSng(xwindow * 0.05)
                    zstart = CSng(zwindow * 0.45)
                    cyraDex.Construction.Section.Graphics(xwindow, zwindow, drawObjects)
                Case enumGraphics.eMomentDiagram, enumGraphics.eMomentTvarDiagram, enumGraphics.eTvarkraftDiagram, enumGraphics.eNedbojningDiagram
                    drawObjects.Clear()
                    Diagrammen(m_diagram, xwindow, zwindow, drawObjects, startx, starty)
                ' Printing uses three pages: the beam, the moment and shear diagram, and the
                ' deflection diagram, each with its heading. Any other page number leaves the list
                ' unchanged.
                Case enumGraphics.ePrinter
                    Select Case pageNumber
                        Case 1
                            drawObjects.Clear()
                            PaintMain(xwindow, zwindow, drawObjects, False)
                        Case 2
                            drawObjects.Clear()
                            Diagrammen(enumGraphics.eMomentTvarDiagram, xwindow, zwindow, drawObjects)
                            Rub(enumGraphics.eMomentTvarDiagram, xwindow, zwindow, drawObjects)
                        Case 3
                            drawObjects.Clear()
                            Diagrammen(enumGraphics.eNedbojningDiagram, xwindow, zwindow, drawObjects)
                            Rub(enumGraphics.eNedbojningDiagram, xwindow, zwindow, drawObjects)
                    End Select
                Case enumGraphics.ePrinterDiagram
                    drawObjects.Clear()
                    Diagrammen(m_eDiagramId, xwindow, zwindow, drawObjects)
            End Select

        End If
    End Sub
End Class
