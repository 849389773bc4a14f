' Keeps the dimensions of a cross-section chosen from a list of shape types, turns them into
' closed polygon outlines and derives strip widths, bar positions and section moments from them.
' GenTvarsnitt2ax writes outlines into the Static store in BtgGeom, keyed by geometry number × 100
' + part number; GetTvarsnitt2ax, GenBZ and GetTranGeom read them back with LOAD, which yields
' zero points for a key never saved. GenBZ cuts the parts into horizontal strips and subtracts
' hole parts. GenArmLagen2ax places bars against those strips into the Static store in ArmLagen.
' CalcIyIzIyz combines strips and bars into area, centroid and second moments.
Imports System.Math

Public Class clsSection
    ''' <summary>
    ''' Each input value is a clsFlyttal whose limits, format and start value are set in
    ''' Class_Initialize_Renamed; the rest of the class reads and writes its .num.
    ''' </summary>
    Public Emodul As New clsFlyttal
    Public h As New clsFlyttal
    Public bw As New clsFlyttal
    Public bfok As New clsFlyttal
    Public tfok As New clsFlyttal
    Public tsok As New clsFlyttal
    Public bfuk As New clsFlyttal
    Public tfuk As New clsFlyttal
    Public tsuk As New clsFlyttal
    ''' <summary>
    ''' Nexc is kept between -99.9 and 99.9 and shown as ####0. SetIndataParam stores it under a
    ''' Snittkraft key, not a Tvarsnitt key.
    ''' </summary>
    Public Nexc As New clsFlyttal

    ''' <summary>
    ''' The list's 0-based Index is the section type less one (see Typ), so the order of the AddItem
    ''' calls fixes the type numbers.
    ''' </summary>
    Public Lista As New clsAlternativLista

    ''' <summary>
    ''' Outline points of part 1 as read by genxykord, 0-based. The 41 entries cover the largest
    ''' outline GenTvarsnitt2ax builds, which is 25 points for round and elliptic shapes.
    ''' </summary>
    Private m_y(40) As Single
    Private m_z(40) As Single
    ''' <summary>
    ''' m_hold is the h.num value that JusteraNexc last adjusted Nexc for. It starts at 0, so the
    ''' first call moves Nexc by -h/2.
    ''' </summary>
    Private m_hold As Single
    Private m_Id As Short
    ''' <summary>
    ''' These are the extents of the last outline read by genxykord. Maxdy and Maxdz are spans,
    ''' while Maxz is only the largest z.
    ''' </summary>
    Private m_Maxy As Single
    Private m_Maxz As Single
    Private m_Maxdy As Single
    Private m_Maxdz As Single
    ''' <summary>
    ''' Strip widths from the GenBZ call in GenArmLagen2ax, indices 1 to com_Ndz. com_Dz is the
    ''' strip depth found there, and BBZ and the bar placement both read these.
    ''' </summary>
    Private com_Bz(500) As Single
    Private com_Ndz As Integer = 500
    Private com_Dz As Single

    ''' <summary>
    ''' Local numbering of the shape types, equal to the Typ values. GenTvarsnitt2ax compares
    ''' against these constants and also against bare numbers with the same values, so both must
    ''' stay in step.
    ''' </summary>
    Const eRektangulart = 1
    Const eT_tvarsnitt = 2
    Const eKant_balk = 3
    Const eSoff_balk = 4
    Const e8_kantigt = 5
    Const eI_tvarsnitt = 6
    Const ePlatta = 7
    Const eTragBalk = 8
    Const ePlattbalk = 9
    Const eRektangularPelare = 10
    Const eRund = 11
    Const eRundHal = 12
    Const eEllips = 13
    Const eEllipsHal = 14

    ''' <summary>
    ''' Sets limits and start values, fills the list, then aligns Nexc and shapes the default
    ''' section. Lista.MaxAntal is set before any AddItem: 14 in bridge mode and 7 otherwise.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        Emodul.MinTal = 0 : Emodul.MaxTal = 9999.9 : Emodul.FormatTal = "###0.0" : Emodul.num = 20
        h.HelTal(4) : h.MinTal = 0 : h.MaxTal = 9.999
        h.num = 0.4
        bw.HelTal(4) : bw.MinTal = 0 : bw.MaxTal = 19.999
        bw.num = 0.4
        bfok.HelTal(4) : bfok.MinTal = 0 : bfok.MaxTal = 19.999
        tfok.HelTal(4) : tfok.MinTal = 0 : tfok.MaxTal = 9.999
        tsok.HelTal(4) : tsok.MinTal = 0 : tsok.MaxTal = 9.999
        bfuk.HelTal(4) : bfuk.MinTal = 0 : bfuk.MaxTal = 9.999
        tfuk.HelTal(4) : tfuk.MinTal = 0 : tfuk.MaxTal = 9.999
        tsuk.HelTal(4) : tsuk.MinTal = 0 : tsuk.MaxTal = 9.999

        Nexc.MinTal = -99.9 : Nexc.MaxTal = 99.9 : Nexc.FormatTal = "####0" : m_hold = 0
        If clsEcNad.BridgeDesign Then Lista.MaxAntal = eEllipsHal Else Lista.MaxAntal = 7
        Lista.AddItem = "Rektangulärt tvärsnitt"
        Lista.AddItem = "T-tvärsnitt"
        Lista.AddItem = "Kant-balk"
        Lista.AddItem = "Soff-balk"
        Lista.AddItem = "8-kantigt tvärsnitt"
        Lista.AddItem = "I-tvärsnitt"
        Lista.AddItem = "Plattstrimla b=1000"


        If clsEcNad.BridgeDesign Then
            Lista.AddItem = "Trågbalk" : Lista.AddItem = "Plattbalk"
            Lista.AddItem = "Rektangulär pelare"
            Lista.AddItem = "Rund" : Lista.AddItem = "Rund med hål" : Lista.AddItem = "Ellips" : Lista.AddItem = "Ellips med hål"
        End If

        ' In a single-line If every colon-separated statement after Then is conditional, so all
        ' four assignments apply only in bridge mode.
        If clsEcNad.BridgeDesign Then h.num = 0.8 : bw.num = 0 : tfok.num = 0.2 : Lista.Index = eRund
        ' Runs after h.num has its final start value and while m_hold is still 0, so Nexc moves by
        ' -h/2, e.g. -0.4 for h 0.8.
        JusteraNexc()
        m_Id = 0
        Modifierad()
        GenTvarsnitt()
    End Sub
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub
    Public WriteOnly Property Id As Short
        Set(ByVal Value As Short)
            m_Id = Value
        End Set
    End Property

    ''' <summary>
    ''' Maps the 0-based list index to the 1-based type number: Index 0 gives 1 (rectangular) and
    ''' Index 6 gives 7 (plate strip).
    ''' </summary>
    Public Property Typ As enumTvarSnittsTyper
        Get
            Return Lista.Index + 1
        End Get
        Set(ByVal Value As enumTvarSnittsTyper)
            Lista.Index = Value - 1
        End Set
    End Property
    ''' <summary>
    ''' Forces dependent dimensions for two shapes. A plate strip gets bw 1. An octagon gets bw = h,
    ''' bfok, bfuk, tsok and tsuk = h/3, and tfok and tfuk = 0, e.g. h 0.9 gives 0.3.
    ''' </summary>
    Private Sub GenTvarsnitt()
        If Typ = enumTvarSnittsTyper.eplatta Then
            bw.num = 1
        ElseIf Typ = enumTvarSnittsTyper.e8_kantigt Then
            bw.num = h.num : bfok.num = h.num / 3 : tfok.num = 0
            bfuk.num = h.num / 3 : tfuk.num = 0
            tsok.num = h.num / 3 : tsuk.num = h.num / 3
        End If
    End Sub
    Function omh() As Boolean
        omh = True
    End Function
    ''' <summary>
    ''' Each om... function tells whether a dimension applies to the current Typ. As a side effect
    ''' it sets the dimension to zero when it does not apply, and ombw sets bw to 1 for a plate.
    ''' Report calls all of them, so reporting clears values that do not apply.
    ''' </summary>
    Function ombw() As Boolean
        If Typ = enumTvarSnittsTyper.eRektangulart Or Typ = enumTvarSnittsTyper.eT_tvarsnitt Or
            Typ = enumTvarSnittsTyper.eKant_balk Or Typ = enumTvarSnittsTyper.eSoff_balk Or
            Typ = enumTvarSnittsTyper.eI_tvarsnitt Or Typ = enumTvarSnittsTyper.eTragBalk Or Typ = enumTvarSnittsTyper.ePlattbalk Or
            Typ = enumTvarSnittsTyper.eRektangularPelare Or
            Typ = enumTvarSnittsTyper.eEllips Or Typ = enumTvarSnittsTyper.eEllipsHal Then
            ombw = True
        ElseIf Typ = enumTvarSnittsTyper.eplatta Then
            ombw = False : bw.num = 1
        Else
            ombw = False
        End If
    End Function
    Function ombfok() As Boolean
        If Typ = enumTvarSnittsTyper.eT_tvarsnitt Or Typ = enumTvarSnittsTyper.eKant_balk Or Typ = enumTvarSnittsTyper.eI_tvarsnitt Or Typ = enumTvarSnittsTyper.eTragBalk Or
            Typ = enumTvarSnittsTyper.ePlattbalk Then
            ombfok = True
        Else
            ombfok = False : bfok.num = 0
        End If
    End Function
    ''' <summary>
    ''' tfok also applies to the hollow round and hollow ellipse, where GenTvarsnitt2ax insets the
    ''' inner boundary by it.
    ''' </summary>
    Function omtfok() As Boolean
        If Typ = enumTvarSnittsTyper.eT_tvarsnitt Or Typ = enumTvarSnittsTyper.eKant_balk Or Typ = enumTvarSnittsTyper.eI_tvarsnitt Or Typ = enumTvarSnittsTyper.eTragBalk Or
            Typ = enumTvarSnittsTyper.ePlattbalk Or Typ = enumTvarSnittsTyper.eRundHal Or Typ = enumTvarSnittsTyper.eEllipsHal Then
            omtfok = True
        Else
            omtfok = False : tfok.num = 0
        End If
    End Function
    ''' <summary>
    ''' For the plate beam GenTvarsnitt2ax uses tsok/2 as a half-width at depth tfok below z = -h/2.
    ''' </summary>
    Function omtsok() As Boolean
        If Typ = enumTvarSnittsTyper.eI_tvarsnitt Or Typ = enumTvarSnittsTyper.eTragBalk Or Typ = enumTvarSnittsTyper.ePlattbalk Then
            omtsok = True
        Else
            omtsok = False : tsok.num = 0
        End If
    End Function
    Function ombfuk() As Boolean
        If Typ = enumTvarSnittsTyper.eSoff_balk Or Typ = enumTvarSnittsTyper.eI_tvarsnitt Or Typ = enumTvarSnittsTyper.eTragBalk Then
            ombfuk = True
        Else
            ombfuk = False : bfuk.num = 0
        End If
    End Function
    Function omtfuk() As Boolean
        If Typ = enumTvarSnittsTyper.eSoff_balk Or Typ = enumTvarSnittsTyper.eI_tvarsnitt Or Typ = enumTvarSnittsTyper.eTragBalk Then
            omtfuk = True
        Else
            omtfuk = False : tfuk.num = 0
        End If
    End Function
    Function omtsuk() As Boolean
        If Typ = enumTvarSnittsTyper.eI_tvarsnitt Or Typ = enumTvarSnittsTyper.eTragBalk Then
            omtsuk = True
        Else
            omtsuk = False : tsuk.num = 0
        End If
    End Function
    ''' <summary>
    ''' Publishes the current Typ to clsSecType.Type and rebuilds geometry 1 from the current
    ''' dimensions; genxykord relies on this to read a fresh outline.
    ''' </summary>
    Private Sub GenTvarsnittKoordinater()
        Dim lTvrTyp As Integer
        Dim lGeom As Integer
        Dim fTv(8) As Single

        fTv(0) = h.num
        fTv(1) = bw.num
        fTv(2) = bfok.num
        fTv(3) = tfok.num
        fTv(4) = tsok.num
        fTv(5) = bfuk.num
        fTv(6) = tfuk.num
        fTv(7) = tsuk.num

        lTvrTyp = Typ
        lGeom = 1

        ' chor later asks clsSecType.beam(), which is why the type is published here before the
        ' outline is built.
        clsSecType.Type = Typ

        ToGenTvarsnitt2ax()
    End Sub

    ''' <summary>
    ''' Rebuilds the outline, reads part 1 into m_y and m_z, and returns the point count and the
    ''' larger of the two spans. For example, a 0.4 by 0.8 rectangle gives spans 0.4 and 0.8 and
    ''' yzmax 0.8.
    ''' </summary>
    Sub genxykord(ByRef iAntalKoordinater As Short, ByRef yzmax As Single)
        GenTvarsnittKoordinater()

        Dim my As Single
        Dim mz As Single
        ' Only part 1 is read, so a hollow shape's hole does not enter these points or extents.
        ' The count includes the closing point that repeats the first.
        Call GetTvarsnitt2ax(1, 1, m_y, m_z, iAntalKoordinater)

        ' The start values of ±100000 expect coordinates well inside that range. With zero points
        ' both spans come out as -200000.
        my = 100000 : m_Maxy = -100000
        mz = 100000 : m_Maxz = -100000

        Dim i As Integer

        For i = 0 To iAntalKoordinater - 1
            If m_y(i) < my Then my = m_y(i)
            If m_y(i) > m_Maxy Then m_Maxy = m_y(i)
            If m_z(i) < mz Then mz = m_z(i)
            If m_z(i) > m_Maxz Then m_Maxz = m_z(i)
        Next

        m_Maxdy = m_Maxy - my
        m_Maxdz = m_Maxz - mz
        If m_Maxdy > m_Maxdz Then
            yzmax = m_Maxdy
        Else
            yzmax = m_Maxdz
        End If
    End Sub
    ReadOnly Property Maxdy As Single
        Get
            Maxdy = m_Maxdy
        End Get
    End Property
    ReadOnly Property Maxdz As Single
        Get
            Maxdz = m_Maxdz
        End Get
    End Property
    ReadOnly Property Maxz As Single
        Get
            Maxz = m_Maxz
        End Get
    End Property
    ''' <summary>
    ''' i must be below the count genxykord returned; entries beyond it hold whatever an earlier
    ''' outline left.
    ''' </summary>
    Sub xykord(ByVal i As Short, ByRef y As Single, ByRef z As Single)
        y = m_y(i) : z = m_z(i)
    End Sub

    Function Nexc_ToolTipText() As String
        Nexc_ToolTipText = "Normalkraftens excentricitet anges ifrån överkant tvärsnittet med positivt tecken uppåt."
    End Function

    ''' <summary>
    ''' Moves Nexc by minus half the change of h since the last call, so a value measured from the
    ''' top edge keeps pointing at mid-depth. For example, h going from 0.8 to 1.0 moves Nexc by
    ''' -0.1, from -0.4 to -0.5.
    ''' </summary>
    Sub JusteraNexc()
        Nexc.num += -(h.num - m_hold) / 2
        m_hold = h.num
    End Sub
    ''' <summary>
    ''' Loads E-modulus, type, dimensions and Nexc from the shared input store when they are
    ''' present. If either the E-modulus key or the type key is missing, the current values are
    ''' written back so the store holds a full set.
    ''' </summary>
    Sub GetIndataParam()
        Dim i As Boolean
        If basCyraDex.cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eTvarsnitt_rad_emodul, 0, 0) Then
            Emodul.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_emodul, 0, 0)
        Else
            i = True
        End If

        If basCyraDex.cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eTvarsnitt_rad_Typ, 0, 0) Then
            ' The stored type is 1-based, hence the -1 for the list index.
            Lista.Index = basCyraDex.cyraDex.InputParam.GetIndataParamInteger(enumInPar.eTvarsnitt_rad_Typ, 0, 0) - 1
            h.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, 0, 0)
            bw.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_bw, 0, 0)
            bfok.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_bfok, 0, 0)
            tfok.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tfok, 0, 0)
            tsok.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tsok, 0, 0)
            bfuk.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_bfuk, 0, 0)
            tfuk.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tfuk, 0, 0)
            tsuk.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tsuk, 0, 0)

            Nexc.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_rad_Nexc, 0, 0)
        Else
            i = True
        End If
        If i Then Call SetIndataParam()
        Modifierad()
    End Sub
    ''' <summary>
    ''' Writes every value, Typ as an integer, under the same keys GetIndataParam reads, with both
    ''' indices 0.
    ''' </summary>
    Sub SetIndataParam()
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_emodul, Emodul.num, 0, 0)

        basCyraDex.cyraDex.InputParam.SetIndataParamInteger(enumInPar.eTvarsnitt_rad_Typ, Typ, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, h.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_bw, bw.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_bfok, bfok.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_tfok, tfok.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_tsok, tsok.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_bfuk, bfuk.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_tfuk, tfuk.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_tsuk, tsuk.num, 0, 0)

        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_rad_Nexc, Nexc.num, 0, 0)
    End Sub

    ''' <summary>
    ''' True when any of Emodul, the eight dimensions or the list reports a change; Nexc's own flag
    ''' is not read here.
    ''' </summary>
    Function Modifierad() As Boolean
        Modifierad = Emodul.Modifierad Or h.Modifierad Or bw.Modifierad Or bfok.Modifierad Or tfok.Modifierad Or tsok.Modifierad Or bfuk.Modifierad Or tfuk.Modifierad Or tsuk.Modifierad Or Lista.Modifierad
    End Function
    ''' <summary>
    ''' Writes to the store only when something changed and returns that flag, so callers can tell
    ''' whether a save happened.
    ''' </summary>
    Function Modifierad_SetIndataParam() As Boolean
        Dim i As Boolean
        i = Modifierad()
        If i Then Call SetIndataParam()
        Modifierad_SetIndataParam = i
    End Function

    ''' <summary>
    ''' Draws part 1 of the outline as a chain of segments on p through late-bound calls. p.Cls runs
    ''' before the empty check, so an empty outline leaves p cleared.
    ''' </summary>
    Sub RitaTvarsnitt(ByVal p As Object)
        Dim im As Short

        Dim maxd As Single
        genxykord(im, maxd)

        p.Cls()

        Dim i As Short
        Dim y As Single
        Dim z As Single
        Dim zold As Single
        Dim yold As Single
        If im <= 0 Then Exit Sub

        ' Both Scale arguments are -0.6·maxd, e.g. -0.48 for maxd 0.8.
        p.Scale(-0.6 * maxd, -0.6 * maxd)

        ' Starting from point 0 makes the first segment zero length. Because the last point
        ' repeats the first, the chain closes without an extra segment.
        xykord(0, yold, zold)

        For i = 0 To im - 1
            xykord(i, y, z)
            p.Line(yold, zold, y, z, RGB(100, 10, 10))
            yold = y : zold = z
        Next
    End Sub

    Sub GetLameller(ByRef x() As Single, ByRef y() As Single, ByRef iAntalxy As Short)
        Dim lTvrTyp As Short
        Dim fTv(7) As Single

        Dim fX(149) As Single

        fTv(0) = h.num
        fTv(1) = bw.num
        fTv(2) = bfok.num
        fTv(3) = tfok.num
        fTv(4) = tsok.num
        fTv(5) = bfuk.num
        fTv(6) = tfuk.num
        fTv(7) = tsuk.num

        lTvrTyp = Typ

        iAntalxy = 0
        Dim fy As Single
        Dim iAntalLameller As Short
        For i As Integer = 0 To iAntalLameller - 1
            x(iAntalxy) = 0
            y(iAntalxy) = fy * i
            iAntalxy = iAntalxy + 1
            x(iAntalxy) = fX(i)
            y(iAntalxy) = fy * i
            iAntalxy = iAntalxy + 1
            x(iAntalxy) = fX(i)
            y(iAntalxy) = fy * (i + 1)
            iAntalxy = iAntalxy + 1
        Next

    End Sub
    Sub ToGenTvarsnitt2ax()
        GenTvarsnitt2ax(1, Typ, h.num, bw.num, bfok.num, tfok.num, tsok.num, bfuk.num, tfuk.num, tsuk.num)
    End Sub
    ''' <summary>
    ''' A Typ outside the listed cases returns Nothing, the default of a String function result.
    ''' </summary>
    Function Desc() As String
        Select Case Typ
            Case enumTvarSnittsTyper.eRektangulart : Desc = "Rektangulärt tvärsnitt"
            Case enumTvarSnittsTyper.eT_tvarsnitt : Desc = "T-tvärsnitt"
            Case enumTvarSnittsTyper.eKant_balk : Desc = "Kant-balk"
            Case enumTvarSnittsTyper.eSoff_balk : Desc = "Soff-balk"
            Case enumTvarSnittsTyper.e8_kantigt : Desc = "8-kantigt tvärsnitt"
            Case enumTvarSnittsTyper.eI_tvarsnitt : Desc = "I-tvärsnitt"
            Case enumTvarSnittsTyper.eplatta : Desc = "Plattstrimla med bredden 1000"
            Case enumTvarSnittsTyper.eTragBalk : Desc = "Trågbalk"
            Case enumTvarSnittsTyper.ePlattbalk : Desc = "Plattbalk"
            Case enumTvarSnittsTyper.eRektangularPelare : Desc = "Rektangulärt tvärsnitt"
            Case enumTvarSnittsTyper.eRund : Desc = "Rund tvärsnitt@"
            Case enumTvarSnittsTyper.eRundHal : Desc = "Rund tvärsnitt med hål"
            Case enumTvarSnittsTyper.eEllips : Desc = "Elliptiskt tvärsnitt"
            Case enumTvarSnittsTyper.eEllipsHal : Desc = "Elliptiskt tvärsnitt med hål"
        End Select
    End Function
    ''' <summary>
    ''' Builds two strings in 7-character columns, one of names and one of values, adding a column
    ''' for each dimension whose om... test passes; h always gets one. A rectangle, for example,
    ''' gives the names "    h     bw  ".
    ''' </summary>
    Sub Report()
        Dim smatt As String = cyraDex.Doc.Format_Heltal(h.nummm, 7)
        Dim sinm As String = "____h__"

        If ombw() Then smatt += cyraDex.Doc.Format_Heltal(bw.nummm, 7) : sinm += "___bw__"
        If ombfok() Then smatt += cyraDex.Doc.Format_Heltal(bfok.nummm, 7) : sinm += "__bfok_"
        If omtfok() Then smatt += cyraDex.Doc.Format_Heltal(tfok.nummm, 7) : sinm += "__tfok_"
        If omtsok() Then smatt += cyraDex.Doc.Format_Heltal(tsok.nummm, 7) : sinm += "__tsok_"
        If ombfuk() Then smatt += cyraDex.Doc.Format_Heltal(bfuk.nummm, 7) : sinm += "__bfuk_"
        If omtfuk() Then smatt += cyraDex.Doc.Format_Heltal(tfuk.nummm, 7) : sinm += "__tfuk_"
        If omtsuk() Then smatt += cyraDex.Doc.Format_Heltal(tsuk.nummm, 7) : sinm += "__tsuk_"

        cyraDex.Doc.AddRows(2) : cyraDex.Doc.AddText(Desc() + ", mått i mm ..@")

        ' The underscores hold the name columns at fixed width while the string is built and turn
        ' into spaces only here.
        cyraDex.Doc.AddRows(1) : cyraDex.Doc.AddText(Replace(sinm, "_", " "))
        cyraDex.Doc.AddText(smatt)
    End Sub

    ''' <summary>
    ''' False for the plate strip and the plate beam; GenArmLagen2ax passes the result to InlaggArm.
    ''' </summary>
    Function Balk() As Boolean
        Select Case Typ
            Case enumTvarSnittsTyper.eplatta, enumTvarSnittsTyper.ePlattbalk : Balk = False
            Case Else : Balk = True
        End Select
    End Function
    ''' <summary>
    ''' Compares only with the local constant eRund (11); the hollow round does not count.
    ''' </summary>
    Function TvarsnittRunt(ByVal lTvrTyp) As Boolean
        TvarsnittRunt = lTvrTyp = eRund
    End Function

    ''' <summary>
    ''' Builds the outline for lTvrTyp in fGeom, columns 1 to lAntalxy, with row 1 as y and row 2 as
    ''' z and z running from -h/2 to h/2. It is stored as part 1 of lGeom, and each shape closes
    ''' onto its first point. Hollow round and elliptic shapes also store their inner boundary as
    ''' part 2 with the hole flag. The INIT call first clears the store's keys, so earlier parts can
    ''' no longer be found.
    ''' </summary>
    Sub GenTvarsnitt2ax(ByRef lGeom As Integer, ByRef lTvrTyp As Integer, ByRef h As Single, ByRef bw As Single, ByRef bfok As Single, ByRef tfok As Single, ByRef tsok As Single, ByRef bfuk As Single, ByRef tfuk As Single, ByRef tsuk As Single)
        Dim lAntalxy As Integer
        Dim fGeom(2, 100) As Single
        Dim z As Integer
        Dim fVm As Single
        BtgGeom(lGeom, 0, False, fGeom, lAntalxy, "INIT")

        ' Four corners starting at (-bw/2, -h/2) and going round through (bw/2, -h/2), followed by
        ' a copy of the first: 5 points.
        If lTvrTyp = 1 Or lTvrTyp = 7 Or lTvrTyp = eRektangularPelare Then
            lAntalxy = 1
            fGeom(1, lAntalxy) = -bw / 2 : fGeom(2, lAntalxy) = -h / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bw / 2 : fGeom(2, lAntalxy) = -h / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bw / 2 : fGeom(2, lAntalxy) = h / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = -bw / 2 : fGeom(2, lAntalxy) = h / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = fGeom(1, 1) : fGeom(2, lAntalxy) = fGeom(2, 1)
        ElseIf lTvrTyp = 3 Then
            ' Edge beam: the wall at y = -bw/2 runs full height, and a flange of depth tfok
            ' reaches out to y = bfok - bw/2 along z = -h/2. That gives 7 points.
            lAntalxy = 1
            fGeom(1, lAntalxy) = -bw / 2 : fGeom(2, lAntalxy) = -h / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bfok - bw / 2 : fGeom(2, lAntalxy) = -h / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bfok - bw / 2 : fGeom(2, lAntalxy) = -h / 2 + tfok
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bw / 2 : fGeom(2, lAntalxy) = -h / 2 + tfok
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bw / 2 : fGeom(2, lAntalxy) = h / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = -bw / 2 : fGeom(2, lAntalxy) = h / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = fGeom(1, 1) : fGeom(2, lAntalxy) = fGeom(2, 1)
        ElseIf lTvrTyp = 5 Then
            ' Octagon: 9 points on a circle of radius h/2. The first is at angle 2π, which is (0,
            ' -h/2), and each step is -45°, so the ninth lands at angle 0, back on the first.
            lAntalxy = 9
            fVm = 2 * PI
            For z = 1 To 9
                fGeom(2, z) = -Cos(fVm) * h / 2
                fGeom(1, z) = -Sin(fVm) * h / 2
                fVm -= 45 / 180 * PI
            Next
        ElseIf lTvrTyp = 2 Or lTvrTyp = 4 Or lTvrTyp = 6 Then
            ' Types 2, 4 and 6 share one profile of six points on the +y side from z = -h/2 to
            ' h/2. It has half-width bfok/2 over depth tfok, a taper of depth tsok down to bw/2,
            ' and the same at the other end with bfuk, tfuk and tsuk.
            lAntalxy = 1
            fGeom(1, lAntalxy) = bfok / 2 : fGeom(2, lAntalxy) = -h / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bfok / 2 : fGeom(2, lAntalxy) = -h / 2 + tfok
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bw / 2 : fGeom(2, lAntalxy) = -h / 2 + tfok + tsok
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bw / 2 : fGeom(2, lAntalxy) = h / 2 - tfuk - tsuk
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bfuk / 2 : fGeom(2, lAntalxy) = h / 2 - tfuk
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bfuk / 2 : fGeom(2, lAntalxy) = h / 2

            ' Mirrors points 6 to 1 as points 7 to 12 with y negated, so the walk continues round
            ' the -y side. For example, (bfuk/2, h/2) becomes (-bfuk/2, h/2) as point 7, and point
            ' 13 then closes the outline.
            Dim k As Integer = lAntalxy
            For i As Integer = lAntalxy + 1 To lAntalxy * 2
                fGeom(1, i) = -fGeom(1, k)
                fGeom(2, i) = fGeom(2, k)
                k = k - 1
            Next

            lAntalxy = lAntalxy * 2 + 1
            fGeom(1, lAntalxy) = fGeom(1, 1) : fGeom(2, lAntalxy) = fGeom(2, 1)
        ElseIf lTvrTyp = 8 Then
            ' Type 8: the +y side is a wall at bw/2 with a flange reaching to y = bfuk - bw/2 at z
            ' = h/2. Points 7 to 12 get their y values directly and their z from points 6 to 1.
            ' The -y side therefore repeats the same z levels, with a flange reaching to -bfok +
            ' bw/2 at z = -h/2.
            lAntalxy = 1
            fGeom(1, lAntalxy) = bw / 2 : fGeom(2, lAntalxy) = -h / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bw / 2 : fGeom(2, lAntalxy) = -h / 2 + tfok
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bw / 2 : fGeom(2, lAntalxy) = -h / 2 + tfok + tsok
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bw / 2 : fGeom(2, lAntalxy) = h / 2 - tfuk - tsuk
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bfuk - bw / 2 : fGeom(2, lAntalxy) = h / 2 - tfuk
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bfuk - bw / 2 : fGeom(2, lAntalxy) = h / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = -bw / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = -bw / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = -bw / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = -bw / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = -bfok + bw / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = -bfok + bw / 2

            Dim k As Integer = 6
            For i As Integer = 7 To 12
                fGeom(2, i) = fGeom(2, k)
                k = k - 1
            Next
            lAntalxy = 13
            fGeom(1, lAntalxy) = fGeom(1, 1) : fGeom(2, lAntalxy) = fGeom(2, 1)
        ElseIf lTvrTyp = 9 Then
            ' Type 9: four points on the +y side, from (bfok/2, -h/2) to (tsok/2, -h/2 + tfok) and
            ' then straight to (bw/2, h/2). They are mirrored and closed like types 2, 4 and 6,
            ' giving 9 points.
            lAntalxy = 1
            fGeom(1, lAntalxy) = bfok / 2 : fGeom(2, lAntalxy) = -h / 2
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bfok / 2 : fGeom(2, lAntalxy) = -h / 2 + tfok
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = tsok / 2 : fGeom(2, lAntalxy) = -h / 2 + tfok
            lAntalxy = lAntalxy + 1
            fGeom(1, lAntalxy) = bw / 2 : fGeom(2, lAntalxy) = h / 2

            Dim k As Integer = lAntalxy
            For i As Integer = lAntalxy + 1 To lAntalxy * 2
                fGeom(1, i) = -fGeom(1, k)
                fGeom(2, i) = fGeom(2, k)
                k = k - 1
            Next

            lAntalxy = lAntalxy * 2 + 1
            fGeom(1, lAntalxy) = fGeom(1, 1) : fGeom(2, lAntalxy) = fGeom(2, 1)
        ElseIf lTvrTyp = eRund Or lTvrTyp = eRundHal Then
            ' Round shapes: 25 points at 15° steps from angle 2π give 24 segments and a closing
            ' point on the first. For the hollow one, the inner circle of radius h/2 - tfok is
            ' saved first as part 2; fGeom is then overwritten by the outer circle. For example, h
            ' 0.8 and tfok 0.2 give radii 0.2 and 0.4.
            lAntalxy = 25

            If lTvrTyp = eRundHal Then
                fVm = 2 * PI
                For z = 1 To lAntalxy
                    fGeom(2, z) = -Cos(fVm) * (h / 2 - tfok)
                    fGeom(1, z) = -Sin(fVm) * (h / 2 - tfok)
                    fVm -= 15 / 180 * PI
                Next
                BtgGeom(lGeom, 2, True, fGeom, lAntalxy, "SAVE")
            End If

            fVm = 2 * PI
            For z = 1 To lAntalxy
                fGeom(2, z) = -Cos(fVm) * h / 2
                fGeom(1, z) = -Sin(fVm) * h / 2
                fVm -= 15 / 180 * PI
            Next
        ElseIf lTvrTyp = eEllips Or lTvrTyp = eEllipsHal Then
            ' Ellipses use the semi-axes bw/2 across and h/2 in z; the hole is inset by tfok on
            ' both.
            lAntalxy = 25

            If lTvrTyp = eEllipsHal Then
                fVm = 2 * PI
                For z = 1 To lAntalxy
                    fGeom(2, z) = -Cos(fVm) * (h / 2 - tfok)
                    fGeom(1, z) = -Sin(fVm) * (bw / 2 - tfok)
                    fVm -= 15 / 180 * PI
                Next
                BtgGeom(lGeom, 2, True, fGeom, lAntalxy, "SAVE")
            End If

            fVm = 2 * PI
            For z = 1 To lAntalxy
                fGeom(2, z) = -Cos(fVm) * h / 2
                fGeom(1, z) = -Sin(fVm) * bw / 2
                fVm -= 15 / 180 * PI
            Next
        End If

        ' Part 1 holds the outer outline; LOAD finds parts by key, not by the order they were
        ' saved.
        BtgGeom(lGeom, 1, False, fGeom, lAntalxy, "SAVE")
    End Sub

    ''' <summary>
    ''' Reads one part into 0-based arrays, with fGeom column k going to index k-1. lAntalxy is 0
    ''' when the key has no saved part, and the caller's arrays must hold as many entries as the
    ''' part has.
    ''' </summary>
    Sub GetTvarsnitt2ax(ByRef lGeom As Integer, ByRef lDel As Integer, ByRef fYkrd() As Single, ByRef fZkrd() As Single, ByRef lAntalxy As Integer)
        Dim fGeom(2, 100) As Single
        Dim z As Integer
        BtgGeom(lGeom, lDel, False, fGeom, z, "LOAD")
        lAntalxy = z
        For z = 0 To lAntalxy - 1
            fYkrd(z) = fGeom(1, z + 1)
            fZkrd(z) = fGeom(2, z + 1)
        Next
    End Sub

    ''' <summary>
    ''' Fills fBz(1..lNDz) with the net width of each horizontal strip and fTpBz with each strip's y
    ''' centroid, after the optional mirroring, shift and rotation of every part of lGeom. Part 1
    ''' fixes the strip grid through its lowest and highest rotated z. Later parts, such as a hole,
    ''' are cut on that grid and subtract their widths. fytrn and fztrn return the shift used, or 0
    ''' and fZmin when bTrans is False.
    ''' </summary>
    Sub GenBZ(ByRef lGeom As Integer, ByRef fTranMat(,) As Single, ByRef bTrans As Boolean, ByRef bInvertera As Boolean, ByRef lNDz As Integer, ByRef fDz As Single, ByRef fBz() As Single, ByRef fTpBz() As Single, ByRef fytrn As Single, ByRef fztrn As Single)
        Dim fGeom(2, 100) As Single
        Dim fGeomIn(2, 100) As Single
        Dim fZmin As Single
        Dim fZMax As Single
        Dim fy As Single
        Dim fz As Single
        Dim fzKant As Single
        Dim lKantOR As Integer
        Dim lNk As Integer
        Dim lAntalKrd As Integer
        Dim lDel As Integer
        Dim bHole As Boolean


        ' Only the widths are cleared. GenBZGeom weights the old centroids by these zero widths,
        ' so stale fTpBz values drop out of the mean.
        For iBz As Integer = 1 To lNDz
            fBz(iBz) = 0
        Next

        ' Parts are read as 1, 2, ... until a LOAD returns no points, so part numbers must run
        ' consecutively from 1.
        lDel = 0
        Do
            lDel += 1

            BtgGeom(lGeom, lDel, bHole, fGeom, lAntalKrd, "LOAD")
            If lAntalKrd <= 0 Then Exit Do

            ' Mirrors the part in z. The list restarts at the highest point with y < 0, runs
            ' backwards and negates z, which restores the walking direction that the mirror flips.
            ' Index lAntalKrd-1 follows 1 so the closing duplicate is skipped, and the last point
            ' is then set equal to the first again.
            If bInvertera Then
                Dim fzkr As Single = -10000000000.0#
                For i As Integer = 1 To lAntalKrd
                    If fGeom(1, i) < 0 And fGeom(2, i) > fzkr Then
                        fzkr = fGeom(2, i) : lKantOR = i
                    End If
                Next
                lNk = lKantOR
                For i As Integer = 1 To lAntalKrd
                    fGeomIn(1, i) = fGeom(1, lNk)
                    fGeomIn(2, i) = -fGeom(2, lNk)
                    lNk -= 1
                    If lNk = 0 Then lNk = lAntalKrd - 1
                Next

                fGeomIn(1, lAntalKrd) = fGeomIn(1, 1)
                fGeomIn(2, lAntalKrd) = fGeomIn(2, 1)

                For i As Integer = 1 To lAntalKrd
                    fGeom(1, i) = fGeomIn(1, i)
                    fGeom(2, i) = fGeomIn(2, i)
                Next
            End If

            If bTrans Then
                ' The shift point comes from part 1 only and is reused for later parts. It is the
                ' untransformed point whose z, after TRNKRD on the copies fy and fz, is lowest.
                If lDel = 1 Then
                    fZmin = 10000000000.0#
                    For i As Integer = 1 To lAntalKrd - 1
                        fy = fGeom(1, i)
                        fz = fGeom(2, i)

                        TRNKRD(fy, fz, fTranMat, "LG")
                        If fz < fZmin Then
                            fytrn = fGeom(1, i)
                            fztrn = fGeom(2, i)
                            fZmin = fz
                        End If
                    Next

                End If
                ' The shift is subtracted from every point before the rotation below.
                For i As Integer = 1 To lAntalKrd
                    fGeom(1, i) = fGeom(1, i) - fytrn
                    fGeom(2, i) = fGeom(2, i) - fztrn
                Next
            End If

            If lDel = 1 Then
                fZmin = 10000000000.0#
                fZMax = -10000000000.0#
            End If
            fzKant = 10000000000.0#
            ' Each point is rotated in place. Part 1's rotated extremes set the grid, and every
            ' part keeps the index of its lowest point in lKantOR.
            For i As Integer = 1 To lAntalKrd
                TRNKRD(fGeom(1, i), fGeom(2, i), fTranMat, "LG")
                If lDel = 1 Then
                    fZmin = Min(fZmin, fGeom(2, i))
                    fZMax = Max(fZMax, fGeom(2, i))
                End If
                If fGeom(2, i) < fzKant Then fzKant = fGeom(2, i) : lKantOR = i
            Next

            ' e.g. a part 1 spanning z from -0.4 to 0.4 with lNDz 500 gives fDz 0.0016.
            If lDel = 1 Then fDz = (fZMax - fZmin) / lNDz

            ' Reorders the part to start at its lowest point, walking forward and wrapping to 1,
            ' then recloses it on the new first point.
            lNk = lKantOR
            For i As Integer = 1 To lAntalKrd
                fGeomIn(1, i) = fGeom(1, lNk)
                fGeomIn(2, i) = fGeom(2, lNk)
                lNk = lNk + 1
                If lNk > lAntalKrd Then lNk = 1
            Next
            fGeomIn(1, lAntalKrd) = fGeomIn(1, 1)
            fGeomIn(2, lAntalKrd) = fGeomIn(2, 1)

            GenBZGeom(fZmin, lNDz, fDz, bHole, fGeomIn, lAntalKrd, fBz, fTpBz)

            ' Without a shift, the caller gets the grid's bottom as fztrn.
            If Not bTrans Then
                fytrn = 0
                fztrn = fZmin
            End If
        Loop
    End Sub
    ''' <summary>
    ''' For each strip, takes the level fZf at mid-depth and finds where the part's edges cross it.
    ''' An edge rising in z gives a wall crossing and a falling edge a floor crossing. Edges whose z
    ''' change is no more than fhorver are skipped, so horizontal edges add nothing. fY and fAktYz
    ''' hold up to 10 crossings per strip.
    ''' </summary>
    Sub GenBZGeom(ByRef fZmin As Single, ByRef lNdz As Integer, ByRef fDz As Single, ByRef bHole As Boolean, ByRef fGeom(,) As Single, ByRef lNumberOfKrd As Integer, ByRef fBz() As Single, ByRef fyTpBz() As Single)
        Dim fBzg As Single
        Dim fytpg As Single
        Dim fY(10) As Single
        Dim fAktYz(10) As Integer
        Dim flk0min As Single
        Dim flk1min As Single
        Dim flk0max As Single
        Dim flk1max As Single
        Dim lWall As Integer
        Dim lFloor As Integer
        Dim lAntalSnitt As Integer
        Dim fZf As Single
        Dim flk0g As Single
        Dim fhorver As Single

        lWall = 1 : lFloor = 2
        For z As Integer = 1 To lNdz
            ' e.g. strip 1 with fZmin -0.4 and fDz 0.0016 has fZf -0.3992.
            fZf = (z - 0.5) * fDz + fZmin
            lAntalSnitt = 0
            For lNk0 As Integer = 1 To lNumberOfKrd - 1

                If Abs(fGeom(2, lNk0) - fGeom(2, lNk0 + 1)) > fhorver Then

                    ' The crossing y is found by linear interpolation between the edge's two end
                    ' points.
                    If fGeom(2, lNk0) < fZf And fZf + fhorver < fGeom(2, lNk0 + 1) Then 'Snitt med vertikal fZf

                        lAntalSnitt += 1
                        flk0min = fGeom(1, lNk0)
                        flk1min = fGeom(1, lNk0 + 1)
                        flk0max = fGeom(2, lNk0)
                        flk1max = fGeom(2, lNk0 + 1)

                        'Beräknar kordinater för snitthöjden
                        flk0g = (fZf - flk0max) / (flk1max - flk0max) * (flk1min - flk0min) + flk0min
                        fY(lAntalSnitt) = (fZf - fGeom(2, lNk0)) / (fGeom(2, lNk0 + 1) - fGeom(2, lNk0)) * (fGeom(1, lNk0 + 1) - fGeom(1, lNk0)) + fGeom(1, lNk0)
                        fAktYz(lAntalSnitt) = lWall

                    ElseIf fGeom(2, lNk0 + 1) < fZf And fZf + fhorver < fGeom(2, lNk0) Then 'Snitt med vertikal fZf
                        lAntalSnitt += 1
                        flk0min = fGeom(1, lNk0 + 1)
                        flk1min = fGeom(1, lNk0)
                        flk0max = fGeom(2, lNk0 + 1)
                        flk1max = fGeom(2, lNk0)

                        flk0g = (fZf - flk0max) / (flk1max - flk0max) * (flk1min - flk0min) + flk0min
                        fY(lAntalSnitt) = (fZf - fGeom(2, lNk0 + 1)) / (fGeom(2, lNk0) - fGeom(2, lNk0 + 1)) * (fGeom(1, lNk0) - fGeom(1, lNk0 + 1)) + fGeom(1, lNk0 + 1)
                        fAktYz(lAntalSnitt) = lFloor

                    End If
                End If
            Next
            fBzg = 0 : fytpg = 0
            ' Crossings are scanned from the last one back, and a pair counts when the earlier
            ' crossing is a wall and the later one a floor. The moment term (yw - yf)(yw + yf)/2
            ' is the segment's width times its mid y. For example, a 0.4 wide rectangle centred on
            ' y = 0 crosses at 0.2 (wall) and -0.2 (floor), giving width 0.4 and moment 0.
            For lNk As Integer = lAntalSnitt To 2 Step -1
                If fAktYz(lNk) = lFloor And fAktYz(lNk - 1) = lWall Then
                    fBzg += fY(lNk - 1) - fY(lNk)
                    fytpg += ((fY(lNk - 1) - fY(lNk)) * (fY(lNk - 1) + fY(lNk))) / 2
                End If
            Next

            If fBzg > 0 Then
                ' A hole part turns width and moment negative before merging, so an outer width of
                ' 0.8 with a hole width of 0.4 leaves 0.4.
                If bHole Then fBzg = -fBzg : fytpg = -fytpg

                ' The merged centroid is (old centroid × old width + new moment) / new width.
                fytpg = fyTpBz(z) * fBz(z) + fytpg
                fBz(z) = fBz(z) + fBzg
                fyTpBz(z) = fytpg / fBz(z)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Same z-mirror and reordering as the inline block in GenBZ: start at the highest point with y
    ''' &lt; 0, walk backwards with z negated, skip the closing duplicate, and reclose.
    ''' </summary>
    Sub InverteraGeom(ByRef fGeom(,) As Single, ByRef lNumberOfKrd As Integer)
        Dim lNkr As Integer
        Dim lNk As Integer
        Dim fzkr As Single = -10000000000.0#
        Dim fGeomIn(2, 100) As Single

        For i As Integer = 1 To lNumberOfKrd
            If fGeom(1, i) < 0 And fGeom(2, i) > fzkr Then fzkr = fGeom(2, i) : lNkr = i
        Next
        lNk = lNkr
        For i As Integer = 1 To lNumberOfKrd
            fGeomIn(1, i) = fGeom(1, lNk) : fGeomIn(2, i) = -fGeom(2, lNk) : lNk -= 1
            If lNk = 0 Then lNk = lNumberOfKrd - 1
        Next

        fGeomIn(1, lNumberOfKrd) = fGeomIn(1, 1) : fGeomIn(2, lNumberOfKrd) = fGeomIn(2, 1)
        For i As Integer = 1 To lNumberOfKrd
            fGeom(1, i) = fGeomIn(1, i) : fGeom(2, i) = fGeomIn(2, i)
        Next
    End Sub
    ''' <summary>
    ''' Turns each stored bar into analysis coordinates: optional z mirror, subtraction of the shift
    ''' from GenBZ, rotation with TRNKRD. It also returns each bar's area π·φ²/4, e.g. about
    ''' 0.000201 for φ 0.016.
    ''' </summary>
    Sub GenArmLagen(ByRef fTranMat(,) As Single, ByRef fytrn As Single, ByRef fztrn As Single, ByRef bInvertera As Boolean _
        , ByRef lAntalArmKrd As Integer, ByRef fArmYkrd() As Single, ByRef fArmZkrd() As Single, ByRef fArmArea() As Single)
        Dim fi As Single
        Dim fy As Single, fz As Single

        For cn As Integer = 1 To lAntalArmKrd
            ArmLagen(cn, fy, fz, fi, "LOAD")
            If bInvertera Then fz = -fz
            fy = fy - fytrn : fz = fz - fztrn
            TRNKRD(fy, fz, fTranMat, "LG")
            fArmYkrd(cn) = fy : fArmZkrd(cn) = fz : fArmArea(cn) = PI * fi ^ 2 / 4
        Next
    End Sub
    ''' <summary>
    ''' Outline store kept in Static locals, which persist per instance between calls. Each saved
    ''' part gets an entry with its key lGeom·100 + lDel, point count, hole flag and start offset.
    ''' Its points go to fKrdX at offset+1 to offset+count, and the next entry starts at
    ''' offset+count. INIT clears keys and offsets; LOAD copies a found part out and leaves lNkrd 0
    ''' for a missing key.
    ''' </summary>
    Sub BtgGeom(ByRef lGeom As Integer, ByRef lDel As Integer, ByRef bHole As Boolean, ByRef fGeom(,) As Single, ByRef lNkrd As Integer, ByRef szComnd As String)
        Const eMaxGeom = 100
        Const eMaxDel = 1000

        Static fKrdX(2, eMaxDel) As Single
        Static CN(eMaxGeom) As Boolean
        Static aln As Integer
        Static all(eMaxGeom) As Integer
        Static Id(eMaxGeom) As Integer
        Static allNk1(eMaxGeom) As Integer
        Dim lStart As Integer
        Dim lId As Integer

        If szComnd = "LOAD" Or szComnd = "SAVE" Then
            lStart = -1
            If szComnd = "LOAD" Then lNkrd = 0
            ' For example, geometry 1 part 2 has key 102; keys stay distinct only while lDel is
            ' below 100.
            lId = lGeom * 100 + lDel

            For z As Integer = 1 To aln
                If Id(z) = lId Then
                    If szComnd = "LOAD" Then lNkrd = allNk1(z) : bHole = CN(z) _
                    Else allNk1(z) = lNkrd : CN(z) = bHole
                    lStart = all(z)
                    Exit For
                End If
            Next

            ' A SAVE appends an entry whose points start at the previous entry's end; after INIT
            ' the first save starts at offset 0.
            If szComnd = "SAVE" Then
                aln = aln + 1 : lStart = all(aln) : Id(aln) = lId
                allNk1(aln) = lNkrd : CN(aln) = bHole
                all(aln + 1) = all(aln) + lNkrd
            End If
        End If

        ' With no matching key lStart stays -1, so nothing is copied and the count reads 0.
        If szComnd = "LOAD" And lStart <> -1 Then
            For lNk As Integer = 1 To lNkrd
                fGeom(1, lNk) = fKrdX(1, lNk + lStart)
                fGeom(2, lNk) = fKrdX(2, lNk + lStart)
            Next

        ElseIf szComnd = "SAVE" Then
            For lNk As Integer = 1 To lNkrd
                fKrdX(1, lNk + lStart) = fGeom(1, lNk)
                fKrdX(2, lNk + lStart) = fGeom(2, lNk)
            Next

        ElseIf szComnd = "INIT" Then
            For z As Integer = 1 To eMaxGeom
                Id(z) = 0 : all(z) = 0
            Next z

            aln = 0
        End If

    End Sub
    ''' <summary>
    ''' Per-instance Static store of bars indexed 1 to 1000, with y, z and diameter in rows 1 to 3.
    ''' A LOAD of a bar never saved returns zeros.
    ''' </summary>
    Sub ArmLagen(ByRef lLage As Integer, ByRef fYkrd As Single, ByRef fZkrd As Single, ByRef fFi As Single, ByRef szComnd As String)
        Static fArmLagen(3, 1000) As Single

        If szComnd = "LOAD" Then
            fYkrd = fArmLagen(1, lLage)
            fZkrd = fArmLagen(2, lLage)
            fFi = fArmLagen(3, lLage)
        ElseIf szComnd = "SAVE" Then
            fArmLagen(1, lLage) = fYkrd
            fArmLagen(2, lLage) = fZkrd
            fArmLagen(3, lLage) = fFi
        End If

    End Sub
    ''' <summary>
    ''' Per-instance Static store of three figures per geometry and side (lKant 1 or 2), written by
    ''' GenArmLagen2ax.
    ''' </summary>
    Sub AefDef2ax(ByRef lGeom As Integer, ByRef lKant As Integer, ByRef fDef As Single, ByRef fAef As Single, ByRef fAs As Single, ByRef szComnd As String)
        Const eMaxGeom = 100

        Static AefDef(eMaxGeom, 2, 3) As Single

        If szComnd = "LOAD" Then
            fDef = AefDef(lGeom, lKant, 1)
            fAef = AefDef(lGeom, lKant, 2)
            fAs = AefDef(lGeom, lKant, 3)
        ElseIf szComnd = "SAVE" Then
            AefDef(lGeom, lKant, 1) = fDef
            AefDef(lGeom, lKant, 2) = fAef
            AefDef(lGeom, lKant, 3) = fAs
        End If

    End Sub
    ''' <summary>
    ''' Fetches the analysis data for cut lSnitt and builds the rotation from its angle. Each bar is
    ''' returned shifted by fYs and fZs and then rotated, in indices 1 to lAntalArmKrd, and lAntalxy
    ''' is set to that count.
    ''' </summary>
    Sub GetTranArmLagen(ByRef lSnitt As Integer, ByRef lAntalArmKrd As Integer, ByRef fYkrd() As Single, ByRef fZkrd() As Single, ByRef lAntalxy As Integer)
        Dim fAlfa As Single
        Dim fZ0 As Single
        Dim fY As Single
        Dim fZ As Single
        Dim fYs As Single
        Dim fZs As Single
        Dim bInvertera As Boolean
        Dim fTranMat(3, 3) As Single
        Dim fi As Single

        Call cyraDex.Construction.ResAnalysKort2ax(lSnitt, bInvertera, fAlfa, fZ0, fYs, fZs)
        cyraDex.Construction.GetTranMat(fAlfa, fTranMat)
        For cn As Integer = 1 To lAntalArmKrd
            ArmLagen(cn, fY, fZ, fi, "LOAD")
            fYkrd(cn) = fY - fYs : fZkrd(cn) = fZ - fZs : TRNKRD(fYkrd(cn), fZkrd(cn), fTranMat, "LG")
        Next
        lAntalxy = lAntalArmKrd
    End Sub

    ''' <summary>
    ''' Returns the bars as stored, without shift or rotation, in indices 1 to lAntalArmKrd.
    ''' </summary>
    Sub GetArmLagen(ByRef lAntalArmKrd As Integer, ByRef fYkrd() As Single, ByRef fZkrd() As Single)
        Dim fi As Single
        Dim fY As Single
        Dim fZ As Single
        For cn As Integer = 1 To lAntalArmKrd
            ArmLagen(cn, fY, fZ, fi, "LOAD")
            fYkrd(cn) = fY : fZkrd(cn) = fZ
        Next
    End Sub
    ''' <summary>
    ''' Returns part lDel of lGeom in the coordinates of cut lSnitt, 0-based. The part is mirrored
    ''' when the analysis reports inversion, then shifted and rotated. fZ receives the fourth value
    ''' from ResAnalysKort2ax.
    ''' </summary>
    Sub GetTranGeom(ByRef lSnitt As Integer, ByRef lGeom As Integer, ByRef lDel As Integer, ByRef fYkrd() As Single, ByRef fZkrd() As Single, ByRef fZ As Single, ByRef lNumberOfKrd As Integer)
        Dim fAlfa As Single

        Dim fYs As Single
        Dim fZs As Single

        Dim bInvertera As Boolean

        Dim fTranMat(3, 3) As Single

        Dim fGeomIn(2, 100) As Single
        Call cyraDex.Construction.ResAnalysKort2ax(lSnitt, bInvertera, fAlfa, fZ, fYs, fZs)
        cyraDex.Construction.GetTranMat(fAlfa, fTranMat)
        BtgGeom(lGeom, lDel, False, fGeomIn, lNumberOfKrd, "LOAD")
        ' fZs is negated together with the outline so that the shift matches the mirrored part.
        If bInvertera Then InverteraGeom(fGeomIn, lNumberOfKrd) : fZs = -fZs
        For kn As Integer = 1 To lNumberOfKrd
            fYkrd(kn - 1) = fGeomIn(1, kn) - fYs : fZkrd(kn - 1) = fGeomIn(2, kn) - fZs
            TRNKRD(fYkrd(kn - 1), fZkrd(kn - 1), fTranMat, "LG")
        Next
    End Sub
    ''' <summary>
    ''' Builds a polygon of the strip model for cut lSnitt from 200 strips cut by GenBZ. It has 400
    ''' points from index 1, each at its strip's mid-depth: up the right edges (centroid + half
    ''' width), then back down the left edges (centroid - half width). The caller's arrays must
    ''' reach index 400.
    ''' </summary>
    Sub GetBz(ByRef lSnitt As Integer, ByRef lGeom As Integer, ByRef fYkrd() As Single, ByRef fZkrd() As Single, ByRef lAntalxy As Integer)
        Const eMaxLagerDividion = 200
        Dim fZ As Single
        Dim fBz(eMaxLagerDividion) As Single
        Dim fTpBz(eMaxLagerDividion) As Single
        Dim fy As Single
        Dim fAlfa As Single

        Dim fYs As Single
        Dim fZs As Single

        Dim bInvertera As Boolean
        Dim fTranMat(3, 3) As Single

        Call cyraDex.Construction.ResAnalysKort2ax(lSnitt, bInvertera, fAlfa, fy, fYs, fZs)
        cyraDex.Construction.GetTranMat(fAlfa, fTranMat)
        ' fZ receives the strip depth fDz here. fYs and fZs sit in GenBZ's shift outputs, so GenBZ
        ' replaces the values ResAnalysKort2ax put there.
        GenBZ(lGeom, fTranMat, True, bInvertera, eMaxLagerDividion, fZ, fBz, fTpBz, fYs, fZs)
        lAntalxy = 0
        For lz As Integer = 1 To eMaxLagerDividion
            lAntalxy += 1
            fZkrd(lAntalxy) = fZ * (lz - 0.5)
            fYkrd(lAntalxy) = fBz(lz) + fTpBz(lz) - fBz(lz) / 2
        Next

        For lz As Integer = eMaxLagerDividion To 1 Step -1
            lAntalxy += 1
            fZkrd(lAntalxy) = fZ * (lz - 0.5)
            fYkrd(lAntalxy) = fTpBz(lz) - fBz(lz) / 2
        Next
    End Sub
    ''' <summary>
    ''' Area, centroid and second moments of the strips up to fZ plus the bars, with strips counted
    ''' from z = 0 at mid-level. A bar above fZ counts fArmArea·fAlpha; one at or below counts
    ''' fArmArea·(fAlpha - 1), because the strips there already include its area. fIy and fIz use
    ''' the parallel-axis rule, fIz adds each strip's own fDz·b³/12, and fIyz is the negated product
    ''' sum.
    ''' </summary>
    Sub CalcIyIzIyz(ByRef fAlpha As Single, ByRef fZ As Single, ByRef fDz As Single, ByRef fBz() As Single, ByRef fTpBz() As Single, ByRef lAntalArmKrd As Integer, ByRef fArmYkrd() As Single, ByRef fArmZkrd() As Single, ByRef fArmArea() As Single, ByRef fArea As Single, ByRef fIy As Single, ByRef fIz As Single, ByRef fIyz As Single, ByRef fytp As Single, ByRef fztp As Single)
        Dim fAk As Single
        Dim fzlam As Single
        Dim lnz As Integer
        Dim fazy As Single
        Dim fazz As Single
        Dim flamen2 As Single

        fArea = 0
        ' Integer assignment rounds, so fZ 0.8 and fDz 0.1 give 8 strips.
        lnz = fZ / fDz

        fazy = 0 : fazz = 0

        For lnb As Integer = 1 To lnz
            fzlam = (lnb - 0.5) * fDz
            fAk = fBz(lnb) * fDz 'Arean av lameln
            fArea = fArea + fAk
            fazy += fzlam * fAk
            fazz += (fzlam ^ 2) * fAk
        Next

        For Z As Integer = 1 To lAntalArmKrd 'Area av armering
            fzlam = fArmZkrd(Z)
            If fArmZkrd(Z) > fZ Then
                fAk = fArmArea(Z) * fAlpha
            Else
                fAk = fArmArea(Z) * (fAlpha - 1)
            End If

            fArea = fArea + fAk
            fazy += fzlam * fAk
            fazz += (fzlam ^ 2) * fAk
        Next

        ' For example, 8 strips 0.4 wide and 0.1 deep give area 0.32, fztp 0.4 and fIy 0.068 -
        ' 0.32·0.16 = 0.0168.
        fztp = fazy / fArea
        fIy = fazz - fArea * fztp ^ 2


        'Beräknar tröghetsmoment kring tyngdpunkts-axlarna
        fArea = 0
        ' The second pass repeats the area sum with y moments, so fArea ends with the same value
        ' as in the first pass.
        fazy = 0 : fazz = 0 : fIz = 0
        For lnb As Integer = 1 To lnz
            flamen2 = fTpBz(lnb)
            fAk = fBz(lnb) * fDz
            fArea = fArea + fAk
            fazy += flamen2 * fAk
            fazz += (flamen2 ^ 2) * fAk
            fIz = fIz + fDz * fBz(lnb) ^ 3 / 12
        Next

        For Z As Integer = 1 To lAntalArmKrd
            flamen2 = fArmYkrd(Z)
            If fArmZkrd(Z) > fZ Then
                fAk = fArmArea(Z) * fAlpha
            Else
                fAk = fArmArea(Z) * (fAlpha - 1)
            End If
            fArea = fArea + fAk
            fazy += flamen2 * fAk
            fazz += (flamen2 ^ 2) * fAk
        Next

        fytp = fazy / fArea
        fIz = fIz + fazz - fArea * fytp ^ 2

        fIyz = 0
        For lnb As Integer = 1 To lnz
            flamen2 = fTpBz(lnb) - fytp
            fzlam = (lnb - 0.5) * fDz - fztp
            fAk = fBz(lnb) * fDz
            fIyz -= flamen2 * fzlam * fAk
        Next

        For pn As Integer = 1 To lAntalArmKrd
            flamen2 = fArmYkrd(pn) - fytp
            fzlam = fArmZkrd(pn) - fztp
            If fArmZkrd(pn) > fZ Then
                fAk = fArmArea(pn) * fAlpha
            Else
                fAk = fArmArea(pn) * (fAlpha - 1)
            End If
            fIyz -= flamen2 * fzlam * fAk
        Next

    End Sub

    ''' <summary>
    ''' Places the bars of geometry lGeom against the strip model and saves them to ArmLagen from
    ''' bar 1, the Barsz side first. fFI holds the diameters: 1 and 4 for the first and later layers
    ''' on the Barsz side, 2 and 5 on the Barsn side. Round and octagonal shapes get half-circle
    ''' rows, ellipses get arc-length spacing, and the rest fill each layer from both edges.
    ''' </summary>
    Sub GenArmLagen2ax(ByRef lGeom As Integer, ByRef fFI() As Single, cmok() As Single, cmuk() As Single, ByRef fAsok As Single, ByRef fAsuk As Single, ByRef lAntalArmKrd As Integer)
        Dim Barsz(10) As Single
        Dim Barsl(10) As Single
        Dim fiA As Single
        Dim Barsn(10) As Single
        Dim BarsHorl(10) As Single
        Dim fSl As Single
        Dim Bars(10) As Single
        Dim BarsHorn(10) As Single
        Dim fASlo As Single, fASlu As Single
        Dim ilag As Integer, iant As Integer, iantld As Integer
        Dim etm As Single, sbf As Single, sbc As Single, fVinkel As Single
        Dim raa As Single, raa1 As Single
        Dim bfc As Boolean
        Dim fyTpBz(500) As Single
        Dim fyTp As Single, fzTp As Single, fzs As Single
        Dim fOver As Single, fUnder As Single
        Dim fOverl As Single, fUnderl As Single
        Dim fOvern As Single, fUndern As Single
        Dim con_yelmin As Single, con_yeluin As Single
        Dim fDef1 As Single, fAef1 As Single, fAs1 As Single
        Dim fDef2 As Single, fAef2 As Single, fAs2 As Single
        Dim fcover_ As Single
        Dim sRSC As String

        Dim fTranMat(3, 3) As Single

        Dim overBs As Single, underBs As Single
        Dim fVinkelStart As Single, fVinkelSlut As Single
        Dim yelmin_ As Single, yeluin_ As Single, ymid_ As Single
        Dim ialt As Integer, ikolkol As Integer
        Dim maxdist As Single
        Dim fH As Single

        ' From the cover arrays: index 1 is the edge distance (cmuk(1) for both sides here), 2 the
        ' side cover, 3 the spacing chor falls back to, and 4 the clear distance between layers.
        fOver = cmuk(1) : fUnder = cmuk(1)
        fOverl = cmuk(2) : fUnderl = cmuk(2)
        fOvern = cmuk(3) : fUndern = cmuk(3)
        con_yelmin = cmok(4) : con_yeluin = cmuk(4)

        fDef1 = 0 : fAef1 = 0 : fAs1 = 0 : fDef2 = 0 : fAef2 = 0 : fAs2 = 0

        Call TRNMAT(1, 0, fzs, fTranMat)
        ' GenBZ runs without shift or mirror, so com_Bz is cut from the outline as stored; fyTp
        ' and fzTp receive 0 and the grid bottom.
        GenBZ(lGeom, fTranMat, False, False, com_Ndz, com_Dz, com_Bz, fyTpBz, fyTp, fzTp)

        ' fH is the strip model's total depth and maxdist its widest strip.
        fH = com_Ndz * com_Dz : maxdist = 0
        For i As Integer = 1 To com_Ndz : maxdist = Max(maxdist, com_Bz(i)) : Next

        etm = fFI(1) : sbf = fFI(2)
        ' Layer depths are distances from the z = -fH/2 edge: Barsz counts from that edge, Barsn
        ' back from fH. Each further layer adds the clear distance and half of both diameters. For
        ' example, fOver 0.03 and φ 0.016 give Barsz(1) 0.038; a clear distance of 0.02 and later
        ' φ 0.012 then give Barsz(2) 0.072.
        Barsz(1) = fOver + 0.5 * etm : Bars(1) = fOverl + 0.5 * etm : Barsn(1) = fH - fUnder - 0.5 * sbf : BarsHorn(1) = fUnderl + 0.5 * sbf
        For ilag = 2 To 10
            Barsz(ilag) = Barsz(ilag - 1) + con_yelmin + 0.5 * (etm + fFI(4))
            Barsn(ilag) = Barsn(ilag - 1) - con_yeluin - 0.5 * (sbf + fFI(5))
            ' Bars and BarsHorn are horizontal insets, side cover plus half a bar at first, that
            ' grow by chor from layer to layer.
            Bars(ilag) = Bars(ilag - 1) + chor(True, fOverl, fOvern, ilag, maxdist)
            BarsHorn(ilag) = BarsHorn(ilag - 1) + chor(False, fUnderl, fUndern, ilag, maxdist)

            etm = fFI(4)
            sbf = fFI(5)
        Next

        lAntalArmKrd = 0
        fiA = PI * fFI(1) ^ 2 / 4
        fSl = PI * fFI(2) ^ 2 / 4
        ' The shape is read from cyraDex.Construction.Tvarsnitt, not from this instance's Typ.
        Select Case cyraDex.Construction.Tvarsnitt.Typ
            Case enumTvarSnittsTyper.e8_kantigt, enumTvarSnittsTyper.eRund, enumTvarSnittsTyper.eRundHal, enumTvarSnittsTyper.eEllips, enumTvarSnittsTyper.eEllipsHal
                ' Bar counts are the rounded steel area over one bar's area, e.g. fAsok 0.0012
                ' with φ 0.016 (0.000201) gives 6, and they are then split into layers.
                fASlo = Round(fAsok / fiA) : fASlu = Round(fAsuk / fSl)
                ilag = 1 : CalcAntalArmLager2ax(ilag, fASlo, iant, Barsl)
                ilag = 2 : CalcAntalArmLager2ax(ilag, fASlu, iantld, BarsHorl)

                Select Case cyraDex.Construction.Tvarsnitt.Typ
                    Case enumTvarSnittsTyper.e8_kantigt, enumTvarSnittsTyper.eRund, enumTvarSnittsTyper.eRundHal
                        lAntalArmKrd = 0
                        For i As Integer = 1 To iant
                            ' Each layer sits on a half circle of radius fH/2 - Barsz(i), with
                            ' angular steps of π/n starting half a step below π/2. For example, 4
                            ' bars go to 67.5°, 22.5°, -22.5° and -67.5°. z = -cos·r is negative
                            ' for all of them, so this side is z < 0.
                            sbc = PI / Barsl(i)
                            fVinkel = PI / 2 - sbc / 2
                            For jh As Single = 1 To Barsl(i)
                                raa = -Cos(fVinkel) * (fH / 2 - Barsz(i))
                                raa1 = -Sin(fVinkel) * (fH / 2 - Barsz(i))
                                fVinkel = fVinkel - sbc
                                lAntalArmKrd = lAntalArmKrd + 1
                                ArmLagen(lAntalArmKrd, raa1, raa, fFI(1), "SAVE")
                            Next
                        Next
                        ' The first layer's radius goes with the layer depths to CalcDefAefAs2ax.
                        fcover_ = fH / 2 - Barsz(1)
                        CalcDefAefAs2ax(Barsz, fiA, fASlo, iant, Barsl, fcover_, fDef1, fAef1, fAs1)

                        For i As Integer = 1 To iantld
                            sbc = PI / BarsHorl(i)
                            ' Starting half a step below 3π/2 puts these bars on the z > 0 half,
                            ' at radius Barsn(i) - fH/2.
                            fVinkel = PI * 1.5 - sbc / 2
                            For jh As Integer = 1 To BarsHorl(i)
                                raa = -Cos(fVinkel) * (Barsn(i) - fH / 2)
                                raa1 = -Sin(fVinkel) * (Barsn(i) - fH / 2)
                                fVinkel = fVinkel - sbc
                                lAntalArmKrd = lAntalArmKrd + 1
                                ArmLagen(lAntalArmKrd, raa1, raa, fFI(2), "SAVE")
                            Next
                        Next

                        fcover_ = Barsn(1) - fH / 2
                        CalcDefAefAs2ax(Barsn, fSl, fASlu, iantld, BarsHorl, fcover_, fDef2, fAef2, fAs2)

                    Case enumTvarSnittsTyper.eEllips, enumTvarSnittsTyper.eEllipsHal
                        lAntalArmKrd = 0
                        For i As Integer = 1 To iant
                            ' 1.5707964 and 4.712389 are π/2 and 3π/2, so the first side's bars
                            ' run over the z < 0 half-ellipse and the second side's over z > 0.
                            fVinkelStart = 1.5707964
                            fVinkelSlut = -1.5707964
                            overBs = maxdist / 2 - Bars(i)
                            underBs = fH / 2 - Bars(i)

                            CalcArmLagen2ax(fVinkelStart, fVinkelSlut, overBs, underBs, Barsl(i), fFI(1), lAntalArmKrd)
                        Next
                        underBs = fH / 2 - Barsz(1)
                        CalcDefAefAs2ax(Barsz, fiA, fASlo, iant, Barsl, underBs, fDef1, fAef1, fAs1)

                        For i As Integer = 1 To iantld
                            fVinkelStart = 4.712389
                            fVinkelSlut = 1.5707964
                            overBs = maxdist / 2 - BarsHorn(i)
                            underBs = fH / 2 - BarsHorn(i)

                            CalcArmLagen2ax(fVinkelStart, fVinkelSlut, overBs, underBs, BarsHorl(i), fFI(2), lAntalArmKrd)
                        Next

                        underBs = Barsn(1) - fH / 2
                        CalcDefAefAs2ax(Barsn, fSl, fASlu, iantld, BarsHorl, underBs, fDef2, fAef2, fAs2)

                End Select
            Case Else
                ' Rectangular columns get their layer counts from CalcAntalArmLager2ax; other
                ' shapes get depths and counts from InlaggArm.
                bfc = cyraDex.Construction.Tvarsnitt.Typ = enumTvarSnittsTyper.eRektangularPelare

                If bfc Then
                    fASlo = Round(fAsok / fiA) : fASlu = Round(fAsuk / fSl)
                    ilag = 1
                    CalcAntalArmLager2ax(ilag, fASlo, iant, Barsl)
                    ilag = 2
                    CalcAntalArmLager2ax(ilag, fASlu, iantld, BarsHorl)
                Else
                    basMdDim_Ec2.InlaggArm(cyraDex.Construction.Tvarsnitt.Balk(), 1, Barsz, fFI(1), fFI(4), cmok, fAsok, fASlo, iant, Barsl, sRSC)
                    basMdDim_Ec2.InlaggArm(cyraDex.Construction.Tvarsnitt.Balk(), 2, Barsn, fFI(2), fFI(5), cmuk, fAsuk, fASlu, iantld, BarsHorl, sRSC)
                End If

                For ilag = 1 To iant
                    yelmin_ = Barsz(ilag)
                    ' Picks the strip at the bar depth; e.g. depth 0.038 with com_Dz 0.0016
                    ' selects strip 24, and depths in the first half strip map to strip 1. maxdist
                    ' now holds that strip's width, which chor uses for beams.
                    ialt = Max(Round(yelmin_ / com_Dz), 1)
                    maxdist = com_Bz(ialt)

                    ' Right and left starting points are the strip centroid ± half width ∓ side
                    ' cover. For example, width 0.4, centroid 0 and cover 0.04 give 0.16 and
                    ' -0.16.
                    yelmin_ = fyTpBz(ialt) + maxdist / 2 - fOverl
                    yeluin_ = fyTpBz(ialt) - maxdist / 2 + fOverl
                    ymid_ = (yeluin_ + yelmin_) / 2
                    ikolkol = 2

                    If ilag = 1 Then
                        etm = fFI(1)
                    Else
                        etm = fFI(4)
                    End If

                    ' ikolkol alternates 1, 2, 1 and so on. Odd bars take the left position and
                    ' step right by chor; even bars take the right position and step left. For a
                    ' rectangular column an odd last bar goes to mid-width. With spacing 0.08, 3
                    ' bars land at -0.16, 0.16, -0.08, or at -0.16, 0.16, 0 for a column.
                    For jon As Integer = 1 To Barsl(ilag)
                        ikolkol = 3 - ikolkol
                        If ikolkol = 1 Then
                            If jon = Barsl(ilag) And bfc Then
                                overBs = ymid_
                            Else
                                overBs = yeluin_ : yeluin_ = yeluin_ + chor(True, fOverl, fOvern, ilag, maxdist)
                            End If
                        Else
                            overBs = yelmin_ : yelmin_ = yelmin_ - chor(True, fOverl, fOvern, ilag, maxdist)
                        End If

                        lAntalArmKrd = lAntalArmKrd + 1

                        ArmLagen(lAntalArmKrd, overBs, Barsz(ilag) - fH / 2, etm, "SAVE")
                    Next    'Jon

                Next    'Ilag

                For ilag = 1 To iantld
                    yelmin_ = Barsn(ilag)
                    ialt = Max(Round(yelmin_ / com_Dz), 1)
                    maxdist = com_Bz(ialt)

                    yelmin_ = fyTpBz(ialt) + maxdist / 2 - fUnderl
                    yeluin_ = fyTpBz(ialt) - maxdist / 2 + fUnderl
                    ymid_ = (yeluin_ + yelmin_) / 2
                    ikolkol = 2
                    If ilag = 1 Then
                        etm = fFI(2)
                    Else
                        etm = fFI(5)
                    End If

                    For jon As Integer = 1 To BarsHorl(ilag)
                        ikolkol = 3 - ikolkol
                        If ikolkol = 1 Then
                            If jon = BarsHorl(ilag) And bfc Then
                                overBs = ymid_
                            Else
                                overBs = yeluin_ : yeluin_ = yeluin_ + chor(False, fUnderl, fUndern, ilag, maxdist)
                            End If
                        Else
                            overBs = yelmin_
                            yelmin_ = yelmin_ - chor(False, fUnderl, fUndern, ilag, maxdist)
                        End If
                        lAntalArmKrd = lAntalArmKrd + 1

                        ArmLagen(lAntalArmKrd, overBs, Barsn(ilag) - fH / 2, etm, "SAVE")
                    Next    'Jon

                Next    'Ilag
        End Select

        ' Side 1 holds the Barsz-side figures and side 2 the Barsn-side ones; the Case Else branch
        ' leaves both at 0.
        Call AefDef2ax(lGeom, 1, fDef1, fAef1, fAs1, "SAVE")
        Call AefDef2ax(lGeom, 2, fDef2, fAef2, fAs2, "SAVE")

    End Sub
    ''' <summary>
    ''' Spacing to the next bar in a layer. With no value set for the layer, cm_hor is used. For beams the
    ''' width less two side covers is divided by cs: 0.4 wide with 0.04 cover and cs = 4 gives 0.08.
    ''' Otherwise the spacing is cs/1000.
    ''' </summary>
    Function chor(ByVal ok As Boolean, cm_sida As Single, cm_hor As Single, ilager As Integer, by As Single) As Single
        Dim cs As Single
        ' The value set in Anordning av armering for the layer (bars for beams, mm otherwise), 0 when none.
        Dim lValue As Integer = 0
        ' Layer keys are 0-based, so layer 1 reads key 0.
        If ok Then clsRebarArrange.Top.TryGetValue(ilager - 1, lValue) Else clsRebarArrange.Bot.TryGetValue(ilager - 1, lValue)
        cs = lValue

        If cs = 0 Then
            chor = cm_hor
        ElseIf clsSecType.beam() Then
            chor = (by - 2 * cm_sida) / cs
        Else
            chor = cs / 1000
        End If


    End Function
    ''' <summary>
    ''' Width of the strip model at z, measured from the grid bottom. com_Bz and com_Dz are filled
    ''' only by GenArmLagen2ax, so it must run first.
    ''' </summary>
    Function getbw(ByRef ztp As Single) As Single
        getbw = BBZ(ztp)
    End Function

    Function BBZ(ByRef Z As Single) As Single 'Beräknar b(z) ur arrayen com_Bz()
        Dim lNz As Integer

        ' Integer assignment rounds, so z 0.4 with com_Dz 0.0016 gives strip 250. Results at or
        ' below 0 use strip 1, and results above com_Ndz use the top strip.
        lNz = Z / com_Dz

        If lNz <= 0 Then BBZ = com_Bz(1) : Exit Function
        If lNz > com_Ndz Then lNz = com_Ndz
        BBZ = com_Bz(lNz)

    End Function

    ''' <summary>
    ''' Places fAntalJarn bars evenly by length along the arc y = -sin·fry, z = -cos·frz from
    ''' fVinkelStart to fVinkelSlut. The first pass sums chords to get the arc length. The second
    ''' walks the same steps and saves a bar each time the straight distance from the last saved
    ''' point passes the spacing. For example, arc length 1.2 with 4 bars gives spacing 0.3, and the
    ''' first bar goes at half that, 0.15.
    ''' </summary>
    Sub CalcArmLagen2ax(ByRef fVinkelStart As Single, ByRef fVinkelSlut As Single _
    , ByRef fry As Single, ByRef frz As Single, ByRef fAntalJarn As Single, ByRef fFi As Single, ByRef lAntalArmKrd As Integer)
        Const Ndelar As Integer = 1000
        Dim fVinkel_Dif As Single, fVinkel As Single, fZ As Single, fY As Single, fZold As Single, fYold As Single, fDElavst As Single
        Dim fLtot As Single, fL As Single, ialt As Integer, flinstart As Boolean, fVinkelScan As Single

        ' There are 999 intervals between 1000 angles; the first chord has zero length because it
        ' starts at fVinkelStart itself.
        fVinkel_Dif = (fVinkelStart - fVinkelSlut) / (Ndelar - 1)
        fLtot = 0
        fVinkel = fVinkelStart
        fZold = -Cos(fVinkel) * frz
        fYold = -Sin(fVinkel) * fry


        For cn As Integer = 1 To Ndelar
            fZ = -Cos(fVinkel) * frz
            fY = -Sin(fVinkel) * fry
            fL = Sqrt((fY - fYold) ^ 2 + (fZ - fZold) ^ 2)
            fLtot += fL 'Totala Längden
            fVinkel -= fVinkel_Dif
            fZold = fZ : fYold = fY
        Next

        ialt = fAntalJarn
        fDElavst = fLtot / ialt
        fDElavst = fDElavst / 2

        fVinkel = fVinkelStart : fVinkelScan = fVinkelStart
        fZold = -Cos(fVinkel) * frz
        fYold = -Sin(fVinkel) * fry
        flinstart = True

        For cn As Integer = 1 To Ndelar
            fZ = -Cos(fVinkel) * frz
            fY = -Sin(fVinkel) * fry
            fL = Sqrt((fY - fYold) ^ 2 + (fZ - fZold) ^ 2)
            ' The angle is pulled back by linear interpolation so the bar lies at the spacing, and
            ' the next distance is measured from this new point. ialt stops placement once all
            ' bars are placed.
            If fL > fDElavst And ialt > 0 Then
                fVinkel = fVinkelScan + (fVinkel - fVinkelScan) * fDElavst / fL
                fVinkelScan = fVinkel
                fZold = -Cos(fVinkel) * frz
                fYold = -Sin(fVinkel) * fry
                lAntalArmKrd += 1
                ialt -= 1

                ArmLagen(lAntalArmKrd, fYold, fZold, fFi, "SAVE")

                ' After the first bar the spacing doubles from half to full.
                If flinstart Then fDElavst *= 2 : flinstart = False
            End If

            fVinkel -= fVinkel_Dif
        Next
    End Sub
    ''' <summary>
    ''' Splits fNj bars into layers using per-layer maxima from the arrangement store; a layer
    ''' without a maximum takes all the rest. For example, 10 bars with maxima 4, 4 and none give 4,
    ''' 4, 2 and lNL 3.
    ''' </summary>
    Sub CalcAntalArmLager2ax(ByRef lKant As Integer, ByRef fNj As Single, ByRef lNL As Integer, ByRef fJil() As Single)
        Dim lJarn As Integer, fIL As Single
        Dim fasaft As Single

        fasaft = fNj
        lNL = 0

        ' Do...Loop While runs once even for fNj 0, so lNL is at least 1.
        Do
            lNL += 1
            ' The layer's maximum from Anordning av armering (0 = all the rest), top for lKant 1.
            lJarn = 0
            If lKant = 1 Then clsRebarArrange.Top.TryGetValue(lNL - 1, lJarn) Else clsRebarArrange.Bot.TryGetValue(lNL - 1, lJarn)
            If lJarn = 0 Then
                fJil(lNL) = fasaft
                fasaft = 0
            Else
                ' fasaft may drop below zero here, which ends the loop after a short last layer; 6
                ' bars with maxima 4, 4 give 4 and 2.
                fJil(lNL) = Min(Round(fasaft), lJarn)
                fasaft -= lJarn
            End If
        Loop While fasaft > 0
    End Sub

    ''' <summary>
    ''' fDef is twice the depth of the last layer, and fAef is π·fRadie over one less than the first
    ''' layer's count, times fDef. fAs is the total bar area per bar of the first layer. For
    ''' example, radius 0.36, 4 bars in layer 1 and a last-layer depth of 0.08 give fDef 0.16 and
    ''' fAef ≈ 0.0603; 8 bars of 0.000201 give fAs ≈ 0.000402.
    ''' </summary>
    Sub CalcDefAefAs2ax(ByRef fZtp() As Single, ByRef fAsArea As Single, ByRef fNj As Single, ByRef lNL As Integer, ByRef fJil() As Single, ByRef fRadie As Single, ByRef fDef As Single, ByRef fAef As Single, ByRef fAs As Single)
        fDef = fZtp(lNL) * 2
        fAef = PI * fRadie / (fJil(1) - 1) * fDef
        fAs = fAsArea * fNj / fJil(1)
    End Sub
End Class
