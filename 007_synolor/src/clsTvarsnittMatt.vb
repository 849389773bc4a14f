' Models a section described by dimensions and a shape picked from Lista, whose zero-based index
' maps to enumTvarSnittsTyper as Index + 1. The om functions tell which dimensions apply to the
' current shape and zero those that do not; genxykord turns the dimensions into a closed 13-point
' outline that Graphics scales and adds to a draw list. GetIndataParam and SetIndataParam move all
' values to and from cyraDex.InputParam rows keyed by m_Id, and Data2For saves the dimensions with
' two moduli through clsMaterial.DataAccess. Nexc follows half of any height change through
' m_hold.
Imports System.Collections.Generic
Public Class clsTvarsnittMatt
    Public Emodul As New clsFlyttal
    Public h As New clsFlyttal
    Public bw As New clsFlyttal
    Public bfok As New clsFlyttal
    Public tfok As New clsFlyttal
    Public tsok As New clsFlyttal
    Public bfuk As New clsFlyttal
    Public tfuk As New clsFlyttal
    Public tsuk As New clsFlyttal
    Public Nexc As New clsFlyttal
    ''' <summary>
    ''' Shape choices, rebuilt by SetLanguage; their order decides which enumTvarSnittsTyper value
    ''' each entry stands for.
    ''' </summary>
    Public Lista As clsAlternativLista
    ''' <summary>
    ''' Limits, formats and defaults come first; SetLanguage must run before Modifierad, which reads
    ''' Lista.Modifierad.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        Emodul.MinTal = 0#
        Emodul.MaxTal = 9999.9
        Emodul.FormatTal = "###0.0"
        Emodul.num = 20.0!
        h.FormatHelTal = 4.0!
        h.MinTal = 0#
        h.MaxTal = 9.999
        h.num = 0.4!
        bw.FormatHelTal = 4.0!
        bw.MinTal = 0#
        bw.MaxTal = 99.999
        bw.num = 0.4!
        bfok.FormatHelTal = 4.0!
        bfok.MinTal = 0#
        bfok.MaxTal = 99.999
        tfok.FormatHelTal = 4.0!
        tfok.MinTal = 0#
        tfok.MaxTal = 9.999
        tsok.FormatHelTal = 4.0!
        tsok.MinTal = 0#
        tsok.MaxTal = 9.999
        bfuk.FormatHelTal = 4.0!
        bfuk.MinTal = 0#
        bfuk.MaxTal = 99.999
        tfuk.FormatHelTal = 4.0!
        tfuk.MinTal = 0#
        tfuk.MaxTal = 9.999
        tsuk.FormatHelTal = 4.0!
        tsuk.MinTal = 0#
        tsuk.MaxTal = 9.999
        Nexc.FormatHelTal = 5.0!
        Nexc.MinTal = -99.9
        Nexc.MaxTal = 99.9
        ' With m_hold at zero, the JusteraNexc call below moves Nexc by -(0.4 - 0) / 2 = -0.2,
        ' half of the default height.
        m_hold = 0!
        SetLanguage()
        JusteraNexc()
        m_Id = 0
        Modifierad()
    End Sub
    Sub New()
        Class_Initialize_Renamed()
    End Sub
    Sub SetLanguage()
        Lista = New clsAlternativLista
        ' Seven shapes normally, ten when bridge design is on, matching the AddItem calls below.
        If clsEcNad.BridgeDesign Then Lista.MaxAntal = 10 Else Lista.MaxAntal = 7
        ' Entry k, counting from 0, becomes Typ k + 1, so both language branches must list the
        ' shapes in the same order.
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
    Private m_Id As Int16
    Public Property Id As Int16
        Get
            Return m_Id
        End Get
        Set(value As Int16)
            m_Id = value
        End Set
    End Property
    Public Property Typ As enumTvarSnittsTyper
        Get
            Return Lista.Index + 1 'Index startar med 0
        End Get
        Set(value As enumTvarSnittsTyper)
            ' A Typ of 1 selects list index 0.
            Lista.Index = value - 1
        End Set
    End Property
    Public ReadOnly Property Balk As Boolean 'eller platta. Används för etiketter bw/b och h/d
        Get
            Return Not (Typ = enumTvarSnittsTyper.eplatta)
        End Get
    End Property
    ''' <summary>
    ''' Derives dimensions the user does not set: a slab strip gets bw = 1, and an eight-sided
    ''' section with h = 0.6 gets bw = 0.6, bfok = bfuk = tsok = tsuk = 0.2 and tfok = tfuk = 0.
    ''' </summary>
    Private Sub GenTvarsnitt()
        If Typ = enumTvarSnittsTyper.eplatta Then
            bw.num = 1
        ElseIf Typ = enumTvarSnittsTyper.e8_kantigt Then
            bw.num = h.num
            bfok.num = h.num / 3
            tfok.num = 0
            bfuk.num = h.num / 3
            tfuk.num = 0
            tsok.num = h.num / 3
            tsuk.num = h.num / 3
        End If
    End Sub
    ''' <summary>
    ''' Height applies to every shape.
    ''' </summary>
    Public Function omh() As Boolean
        omh = True
    End Function
    ''' <summary>
    ''' These om functions change data as well as answer: a slab strip forces bw to 1, and shapes
    ''' lacking a flange or slope get that dimension set to 0.
    ''' </summary>
    Public Function ombw() As Boolean
        If Typ = enumTvarSnittsTyper.eRegtangulart _
        Or Typ = enumTvarSnittsTyper.eT_tvarsnitt _
        Or Typ = enumTvarSnittsTyper.eKant_balk _
        Or Typ = enumTvarSnittsTyper.esoff_balk _
        Or Typ = enumTvarSnittsTyper.eI_tvarsnitt _
        Or Typ = enumTvarSnittsTyper.eTragBalk _
        Or Typ = enumTvarSnittsTyper.ePlattbalk _
        Or Typ = enumTvarSnittsTyper.eI_tvarsnitt_delta Then
            ombw = True
        ElseIf Typ = enumTvarSnittsTyper.eplatta Then
            ombw = False
            bw.num = 1
        Else
            ' The eight-sided shape ends here, leaving bw as GenTvarsnitt set it.
            ombw = False
        End If
    End Function
    Public Function ombfok() As Boolean
        If Typ = enumTvarSnittsTyper.eT_tvarsnitt _
        Or Typ = enumTvarSnittsTyper.eKant_balk _
        Or Typ = enumTvarSnittsTyper.eI_tvarsnitt _
        Or Typ = enumTvarSnittsTyper.eTragBalk _
        Or Typ = enumTvarSnittsTyper.ePlattbalk _
        Or Typ = enumTvarSnittsTyper.eI_tvarsnitt_delta Then
            ombfok = True
        Else
            ombfok = False
            bfok.num = 0
        End If
    End Function
    Public Function omtfok() As Boolean
        If Typ = enumTvarSnittsTyper.eT_tvarsnitt _
        Or Typ = enumTvarSnittsTyper.eKant_balk _
        Or Typ = enumTvarSnittsTyper.eI_tvarsnitt _
        Or Typ = enumTvarSnittsTyper.eTragBalk _
        Or Typ = enumTvarSnittsTyper.ePlattbalk _
        Or Typ = enumTvarSnittsTyper.eI_tvarsnitt_delta Then
            omtfok = True
        Else
            omtfok = False
            tfok.num = 0
        End If
    End Function
    ''' <summary>
    ''' Unlike the top flange, tsok is zeroed for eT_tvarsnitt and eKant_balk.
    ''' </summary>
    Public Function omtsok() As Boolean
        If Typ = enumTvarSnittsTyper.eI_tvarsnitt _
        Or Typ = enumTvarSnittsTyper.eTragBalk _
        Or Typ = enumTvarSnittsTyper.ePlattbalk _
        Or Typ = enumTvarSnittsTyper.eI_tvarsnitt_delta Then
            omtsok = True
        Else
            omtsok = False
            tsok.num = 0
        End If
    End Function
    ''' <summary>
    ''' esoff_balk has a bottom flange but no top one, the reverse of eT_tvarsnitt and eKant_balk.
    ''' </summary>
    Public Function ombfuk() As Boolean
        If Typ = enumTvarSnittsTyper.esoff_balk _
        Or Typ = enumTvarSnittsTyper.eI_tvarsnitt _
        Or Typ = enumTvarSnittsTyper.eTragBalk _
        Or Typ = enumTvarSnittsTyper.eI_tvarsnitt_delta Then
            ombfuk = True
        Else
            ombfuk = False
            bfuk.num = 0
        End If
    End Function
    Public Function omtfuk() As Boolean
        If Typ = enumTvarSnittsTyper.esoff_balk _
        Or Typ = enumTvarSnittsTyper.eI_tvarsnitt _
        Or Typ = enumTvarSnittsTyper.eTragBalk _
        Or Typ = enumTvarSnittsTyper.eI_tvarsnitt_delta Then
            omtfuk = True
        Else
            omtfuk = False
            tfuk.num = 0
        End If
    End Function
    ''' <summary>
    ''' ePlattbalk keeps tsok in omtsok but loses tsuk here.
    ''' </summary>
    Public Function omtsuk() As Boolean
        If Typ = enumTvarSnittsTyper.eI_tvarsnitt _
        Or Typ = enumTvarSnittsTyper.eTragBalk _
        Or Typ = enumTvarSnittsTyper.eI_tvarsnitt_delta Then
            omtsuk = True
        Else
            omtsuk = False
            tsuk.num = 0
        End If
    End Function
    ''' <summary>
    ''' Height at the last JusteraNexc or GetIndataParam, so JusteraNexc can shift Nexc by half of
    ''' the change.
    ''' </summary>
    Private m_hold As Single
    Public Function Height2() As Single
        Height2 = h.num
    End Function
    Public Function tf2() As Single
        tf2 = tfuk.num
    End Function
    Public ReadOnly Property bftop() As Single
        Get
            Return bfok.num
        End Get
    End Property
    Public ReadOnly Property tfbottom() As Single
        Get
            Return tfuk.num
        End Get
    End Property
    Public ReadOnly Property tftop() As Single
        Get
            Return tfok.num
        End Get
    End Property
#Region "xy kord"
    ''' <summary>
    ''' Outline of the last genxykord call; only slots 0 to 12 are filled.
    ''' </summary>
    Private m_x(20) As Single
    Private m_y(20) As Single
    ''' <summary>
    ''' The outline runs up the left side (points 0 to 5), down the right side (6 to 11), and point
    ''' 12 closes it at point 0. Zero flanges or slopes make neighbouring points coincide, so one
    ''' path serves every shape: a rectangle with bw = 300, h = 500 and other dimensions 0 gives
    ''' points at x = -150, 0 or 150 and y = 0 or 500, all on its edges.
    ''' </summary>
    Sub genxykord(ByRef iAntalkoordinater As Int16, ByRef xymax As Single)
        Dim hmax As Single
        Dim i As Int16
        GenTvarsnitt()
        '*****y****
        m_y(5) = h.nummm
        m_y(4) = (h.nummm - tfok.nummm)
        ' For ePlattbalk point 3 sits at the flange underside, and tsok acts as a width (x(3) =
        ' -tsok / 2) instead of a height.
        If Typ = enumTvarSnittsTyper.ePlattbalk Then
            m_y(3) = m_y(4)
        Else : m_y(3) = (h.nummm - tfok.nummm - tsok.nummm)
        End If
        m_y(2) = (tfuk.nummm + tsuk.nummm)
        m_y(1) = (tfuk.nummm)
        m_y(0) = 0
        ' The right side reuses the left heights in reverse: y(6) = y(5), y(11) = y(0).
        For i = 6 To 11
            m_y(i) = m_y(11 - i)
        Next i
        m_y(12) = m_y(0)
        '*****x****
        If Typ = enumTvarSnittsTyper.eTragBalk Then
            ' Trough: web from -bw/2 to bw/2, top flange reaching left to bw/2 - bfok, bottom
            ' flange reaching right to bfuk - bw/2; with bw = 200 and bfok = 500, x(5) = -400.
            m_x(5) = -bfok.nummm + bw.nummm / 2
            m_x(4) = m_x(5)
            m_x(3) = -bw.nummm / 2
            m_x(2) = m_x(3)
            m_x(1) = m_x(3)
            m_x(0) = m_x(3)
            m_x(6) = bw.nummm / 2
            m_x(7) = m_x(6)
            m_x(8) = m_x(6)
            m_x(9) = m_x(6)
            m_x(10) = bfuk.nummm - bw.nummm / 2
            m_x(11) = m_x(10)
            m_x(12) = m_x(0)
        ElseIf Typ = enumTvarSnittsTyper.ePlattbalk Then
            ' Symmetric: top flange width bfok, the web meets it with width tsok and narrows to bw
            ' at point 2; the right side mirrors the left by sign.
            m_x(5) = -bfok.nummm / 2
            m_x(4) = m_x(5)
            m_x(3) = -tsok.nummm / 2
            m_x(2) = -bw.nummm / 2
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
            ' eKant_balk keeps its top flange flush with the left web face and lets it reach bfok
            ' - bw/2 on the right.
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
        ' Twelve is the last index, so the loops below visit 13 points including the closing copy.
        iAntalkoordinater = 12

        ' xymax becomes the largest x or y after the shift and is Graphics' scale reference.
        xymax = 0
        hmax = 0
        Dim xmin As Single = 0!
        ' xmin starts at 0, so the shift below moves the outline right until its leftmost point is
        ' at x = 0; in the rectangle example x then spans 0 to 300.
        For i = 0 To iAntalkoordinater
            If m_x(i) < xmin Then xmin = m_x(i)
        Next i
        For i = 0 To iAntalkoordinater
            m_x(i) = m_x(i) - xmin
        Next i
        For i = 0 To iAntalkoordinater
            If m_x(i) > xymax Then xymax = m_x(i)
            If m_y(i) > hmax Then hmax = m_y(i)
            If m_y(i) > xymax Then xymax = m_y(i)
        Next i
        ' Flips y so the section top gets 0 and the bottom hmax, which is h for these shapes.
        For i = 0 To iAntalkoordinater
            m_y(i) = hmax - m_y(i)
        Next i
        ' An all-zero outline yields no points.
        If xymax = 0 Then
            iAntalkoordinater = 0
        End If
    End Sub

    ''' <summary>
    ''' Valid after genxykord, for i from 0 to 12.
    ''' </summary>
    Sub xykord(i As Int16, ByRef x As Single, ByRef y As Single)
        x = m_x(i)
        y = m_y(i)
    End Sub
    Function Nexc_ToolTipText() As String
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            Nexc_ToolTipText = "Normal force's eccentricity from the top" & " of the section with a positive sign up."
        Else
            Nexc_ToolTipText = "Normalkraftens excentricitet anges ifrån överkant" & " tvärsnittet med positivt tecken uppåt."
        End If
    End Function
    ''' <summary>
    ''' Keeps Nexc at the same relative place when h changes: h going from 0.4 to 0.6 subtracts 0.1,
    ''' so -0.2 becomes -0.3. The tooltip gives Nexc from the top, positive upward.
    ''' </summary>
    Public Sub JusteraNexc()
        Nexc.num = Nexc.num + -(h.num - m_hold) / 2
        m_hold = h.num
    End Sub
#End Region
#Region "Indataparam"
    ''' <summary>
    ''' Emodul and the shape are checked separately and without a row index; if either is undefined,
    ''' the current values, constructor defaults for the missing part, are written back so the store
    ''' holds a full row.
    ''' </summary>
    Public Sub GetIndataParam()
        Dim bGetDefaulData As Boolean
        If cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eTvarsnitt_rad_emodul) Then
            Emodul.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_emodul, m_Id)
        Else
            bGetDefaulData = True
        End If
        If cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eTvarsnitt_rad_Typ) Then
            ' The stored type is 1-based, the list index 0-based.
            Lista.Index = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eTvarsnitt_rad_Typ, m_Id) - 1
            h.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, m_Id)
            bw.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_bw, m_Id)
            bfok.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_bfok, m_Id)
            tfok.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tfok, m_Id)
            tsok.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tsok, m_Id)
            bfuk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_bfuk, m_Id)
            tfuk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tfuk, m_Id)
            tsuk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_tsuk, m_Id)
            Nexc.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_rad_Nexc, m_Id)
        Else
            bGetDefaulData = True
        End If

        If bGetDefaulData Then SetIndataParam()
        ' Setting m_hold to the loaded height keeps the next JusteraNexc from shifting the loaded
        ' Nexc.
        m_hold = h.num
        Modifierad()
    End Sub
    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_emodul, Emodul.num, m_Id)
        ' Typ is written 1-based, matching the -1 in GetIndataParam.
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eTvarsnitt_rad_Typ, Typ, m_Id)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, h.num, m_Id)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_bw, bw.num, m_Id)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_bfok, bfok.num, m_Id)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_tfok, tfok.num, m_Id)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_tsok, tsok.num, m_Id)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_bfuk, bfuk.num, m_Id)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_tfuk, tfuk.num, m_Id)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_tsuk, tsuk.num, m_Id)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_rad_Nexc, Nexc.num, m_Id)
    End Sub
    Function Modifierad() As Boolean
        ' Or evaluates every operand, so each value's Modifierad runs even after one returns True.
        Modifierad = Emodul.Modifierad() Or h.Modifierad() Or bw.Modifierad() Or bfok.Modifierad() _
            Or tfok.Modifierad() Or tsok.Modifierad() Or bfuk.Modifierad() Or tfuk.Modifierad() _
            Or tsuk.Modifierad() Or Nexc.Modifierad() Or Lista.Modifierad
    End Function
    Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then SetIndataParam()
    End Function
#End Region
    ''' <summary>
    ''' top is the fraction of window height above the outline; Size is the fraction of the smaller
    ''' window side that the largest section dimension fills.
    ''' </summary>
    Private m_top As Single = 0.1
    Private m_size As Single = 0.65
    Public Property top As Single
        Get
            Return m_top
        End Get
        Set(value As Single)
            m_top = value
        End Set
    End Property
    Public Property Size As Single
        Get
            Return m_size
        End Get
        Set(value As Single)
            m_size = value
        End Set
    End Property
    ''' <summary>
    ''' Drawing units per section unit from the last Graphics call.
    ''' </summary>
    Private m_scalexy As Single
    Public Property xyscale As Single
        Get
            Return m_scalexy
        End Get
        Set(value As Single)
            m_scalexy = value
        End Set
    End Property
    ''' <summary>
    ''' Adds three objects to drawObjects: the grey-filled outline, a horizontal dimension line
    ''' across the widest part and a vertical one for the height.
    ''' </summary>
    Sub Graphics(xwindow As Int32, zwindow As Int32, drawObjects As List(Of clsDrawObject))
        Dim iAntalkoordinater As Int16, xymax As Single, dObject As clsDrawObject
        Dim m_x(0 To 1000) As Single
        Dim m_y(0 To 1000) As Single
        Dim bmax As Single
        Dim x(,) As Single
        Dim j As Int32
        genxykord(iAntalkoordinater, xymax)
        ' bmax is the widest of bw, bfok and bfuk, used to centre the drawing horizontally.
        bmax = bw.nummm
        If bmax < bfok.nummm Then bmax = bfok.nummm
        If bmax < bfuk.nummm Then bmax = bfuk.nummm
        ' Only points 0 to 11 are copied; point 12 repeats point 0.
        ReDim x(0 To 1, 0 To iAntalkoordinater - 1)
        For j = 0 To iAntalkoordinater - 1
            xykord(j, x(0, j), x(1, j))
        Next j
        ' Example: xymax 500 and a window of 800 by 600 give min(0.65*800/500, 0.65*600/500) =
        ' min(1.04, 0.78) = 0.78.
        m_scalexy = System.Math.Min(Size * xwindow / xymax, Size * zwindow / xymax)
        dObject = Nothing
        dObject = New clsDrawObject
        ' With bmax 300 at scale 0.78, xstartpaper = (800 - 234) / 2 = 283.
        dObject.xstartpaper = (xwindow - bmax * m_scalexy) / 2
        dObject.zstartpaper = zwindow * top
        dObject.Geometri(1, m_scalexy, x, iAntalkoordinater, False)
        dObject.FillColour = enumFarg.eGrey
        drawObjects.Add(dObject)

        'Ritar matt heltrukna linjen
        dObject = Nothing
        dObject = New clsDrawObject
        dObject.xstartpaper = (xwindow - bmax * m_scalexy) / 2
        ' Placed below the section bottom by 5 % of the window height.
        dObject.zstartpaper = zwindow * (top + 0.05) + h.nummm * m_scalexy
        dObject.Mattlinje(m_scalexy, bmax, True)
        drawObjects.Add(dObject)

        'Ritar matt streckad linje
        dObject = Nothing
        dObject = New clsDrawObject
        ' Placed at 10 % of the window width, running from 0 to h starting at the outline's top.
        dObject.xstartpaper = xwindow * 0.1
        dObject.zstartpaper = zwindow * top
        dObject.MattLinjexy(m_scalexy, 0, h.nummm, 0, True)
        drawObjects.Add(dObject)
    End Sub
    ''' <summary>
    ''' Fills slots 1 to 8 in the order h, bw, bfok, tfok, tsok, bfuk, tfuk, tsuk; slot 0 is left as
    ''' is, so the array needs an upper bound of at least 8.
    ''' </summary>
    Sub GetMatt(ByRef tvrMatt() As Single)
        tvrMatt(1) = h.num
        tvrMatt(2) = bw.num
        tvrMatt(3) = bfok.num
        tvrMatt(4) = tfok.num
        tvrMatt(5) = tsok.num
        tvrMatt(6) = bfuk.num
        tvrMatt(7) = tfuk.num
        tvrMatt(8) = tsuk.num
    End Sub
    Public Sub Data2For()
        Dim MatPar(0 To 8) As Single
        GetMatt(MatPar)

        ' Material number is Id + 1 and the shape goes as Typ; the moduli are Emodul × 1e6 and ×
        ' 4e5, so the default 20 gives 2.0E+7 and 8.0E+6.
        clsMaterial.DataAccess(Id + 1, Nothing, Typ, Emodul.num * 1000000.0, Emodul.num * 400000.0, MatPar, "SAVE")
        Modifierad()
    End Sub

End Class
