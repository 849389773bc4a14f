' Runs a punching-shear check of a slab around a column according to Eurocode 2 section 6.4, and
' writes input and result tables to the application document. calc drives the work. It initialises
' the top (Asx) and bottom (Asy) reinforcement and the stirrup from BetongMaterial, then hands
' them to Punching together with the concrete and averages the effective depths. Next it has
' Punching either analyse or design, which fills the private result fields by reference, and
' finally it counts the stirrup legs. report only prints those fields, so calc must have run after
' the last input change; Initialize does this once at start-up and Modifierad does it on every
' call.
Option Strict Off
Option Explicit On 
Public Class clsEc230
    ''' <summary>
    ''' raax through vRdmax are written only through the ByRef arguments of Analys_Gen or Dim_Gen in
    ''' calc, and report prints them from there.
    ''' </summary>
    Private raax As Single      'Se Ec2 definitioner 6.4.4
    Private raay As Single      'Se Ec2 definitioner 6.4.4
    Private d As Single          'Se Ec2 definitioner 6.4.4
    Private raa As Single       'Se Ec2 definitioner
    Private u0 As Single          'Se Ec2 definitioner 6.4.5(1) - 6.14
    Private u1 As Single          'Se Ec2 definitioner 6.4.5(1) - 6.4.1
    Private beta As Single      'Se Ec2 definitioner
    Private Asw_sr As Single    'Se Ec2 definitioner
    Private uoutef As Single    'Se Ec2 definitioner
    Private vEd As Single       'Lastintensitet i perimeteret u1
    Private vRdc As Single      'Bärförmåga
    Private vEdmax As Single    'Bärförmåga vid pelare
    Private vRdmax As Single    'Bärförmåga vid pelare
    Private asbyg As Single     'Byglarea
    Private PI As Single
    Private yasx As Single
    Private xasy As Single
    Private diamuoutef As Single
    Private antalskar As Integer
    Private antalskarx As Integer
    Private antalskary As Integer
    Private RADRET As Integer
    Public BetongMaterial As clsConcreteMaterial
    Public Punching As clsConcreteULSPunching
    Public Graphics As clsGraphics
    Public OkMiljo As clsSS137010
    Public UkMiljo As clsSS137010
    Public Asx As clsRebar
    Public Asy As clsRebar
    Public Stirrup As clsStirrup

    ''' <summary>
    ''' Load inputs are copied from Punching in calc, in the units entered (kN, kNm and kN/m² per
    ''' the report labels). They are divided by 1000 only as solver arguments and are printed
    ''' unscaled.
    ''' </summary>
    Private fMEdx As Single
    Private fMEdy As Single
    Private fVEd As Single
    Private fq As Single
    Private idelx As Integer
    Private idely As Integer

    'Hjälpvariabler
    Private szdmax As String

    ''' <summary>
    ''' Creates every sub-object up front so that the public members are set before Initialize or
    ''' calc reach into them.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        BetongMaterial = New clsConcreteMaterial
        Punching = New clsConcreteULSPunching
        Graphics = New clsGraphics
        OkMiljo = New clsSS137010
        UkMiljo = New clsSS137010
        Asx = New clsRebar
        Asy = New clsRebar
        Stirrup = New clsStirrup
    End Sub
    ''' <summary>
    ''' The top/bottom sides and the plate section type are set before Test2 writes the sample
    ''' inputs. calc then runs, so results exist before any report is made.
    ''' </summary>
    Public Sub Initialize()
        OkMiljo.Kant = enumKant.eok
        UkMiljo.Kant = enumKant.euk
        clsSecType.Type = enumTvarSnittsTyper.eplatta
        Test2()
        calc()
    End Sub

    ''' <summary>
    ''' The modified flags are read before calc and SetIndataParam run, and both of those run on
    ''' every call whether or not anything changed.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Dim b As Boolean = BetongMaterial.Modifierad Or Punching.Modifierad
        Call calc()
        Call SetIndataParam()
        Modifierad = b
    End Function

    Public Sub SetIndataParam()
        BetongMaterial.SetIndataParam()
        Punching.SetIndataParam()
        OkMiljo.SetIndataParam()         'Sätt ok-miljö i parameterdatabasen.
        UkMiljo.SetIndataParam()         'Sätt uk-miljö i parameterdatabasen.
    End Sub

    ''' <summary>
    ''' Reverse of SetIndataParam, in the same order. Values read this way only take effect at the
    ''' next calc.
    ''' </summary>
    Public Sub GetIndataParam()
        BetongMaterial.GetIndataParam()
        Punching.GetIndataParam()
        OkMiljo.GetIndataParam()         'Hämta ok-miljö från parameterdatabasen.
        UkMiljo.GetIndataParam()         'Hämta uk-miljö från parameterdatabasen.
    End Sub
    Public Function calc() As Boolean
        Dim Fi As Single

        With BetongMaterial
            ' Asx uses the top bars and top cover, and Asy uses the bottom ones. Both also take
            ' the plate thickness, stirrup diameter and Dmax, and each then exposes its own d,
            ' which is read below.
            Asx.Init(enumSectionSide.eTop, Punching.Plattjocklek.num, .ArmeringOk.diam.num, .CmOk.num, .ArmeringByg.diam.num, .Dmax.num)
            Asx.eSectionTension = enumSectionTensionSide.eTop      'd = h - c - fi/2
            Asx.Desc = .ArmeringOk.Lista.text
            Asy.Init(enumSectionSide.eBottom, Punching.Plattjocklek.num, .ArmeringUk.diam.num, .CmUk.num, .ArmeringByg.diam.num, .Dmax.num)
            Asy.eSectionTension = enumSectionTensionSide.eBottom   'd = h - c - fi/2
            Asy.Desc = .ArmeringUk.Lista.text
            Stirrup.Init(.ArmeringByg.diam.num)
            Stirrup.Desc = .ArmeringByg.Lista.text
        End With

        ' Area of one stirrup leg: a 0.01 m stirrup gives about 7.854e-5 m².
        Fi = CSng(Math.PI * Stirrup.fi ^ 2 / 4) 'bygelarea
        With Punching
            .Concrete = BetongMaterial.Betong
            .Asx = Asx
            .Asy = Asy
            .Stirrup = Stirrup

            fMEdx = .MEdx.num
            fMEdy = .MEdy.num
            fVEd = .VEd.num
            fq = .QEd.num
            szdmax = .Dmax.Value
        End With
        ' The mean of the two effective depths, used throughout: 0.26 and 0.25 m give 0.255 m.
        d = (Asx.d + Asy.d) / 2
        Fi = CSng(Math.PI * Stirrup.fi ^ 2 / 4) 'bygelarea

        Punching.InitCalc(d)

        ' Loads are passed divided by 1000 (kN to MN), so stresses come back in MPa and lengths in
        ' metres, which is what the report's ×1000 conversions expect. Analys True selects
        ' Analys_Gen and anything else selects Dim_Gen; both fill the same result fields.
        If Punching.Analys.Value = True Then
            Punching.Analys_Gen(fVEd / 1000, fMEdx / 1000, fMEdy / 1000, fq / 1000, raax, raay, d, raa, u0, u1, beta, Asw_sr, uoutef, vEd, vRdc, vEdmax, vRdmax)
        Else
            Punching.Dim_Gen(fVEd / 1000, fMEdx / 1000, fMEdy / 1000, fq / 1000, raax, raay, d, raa, u0, u1, beta, Asw_sr, uoutef, vEd, vRdc, vEdmax, vRdmax)
        End If
        ' The count is rounded up. An Asw_sr of 8.0e-4 with the leg area above gives 10.19, so 11
        ' legs.
        antalskar = CInt(Math.Ceiling(Asw_sr / Fi))
    End Function

    ''' <summary>
    ''' Prints inputs and then results, using the values taken at the last calc rather than the
    ''' current input objects.
    ''' </summary>
    Public Sub report()
        Call UtIndata30(fMEdx, fMEdy, fVEd, fq, Punching.idelx, Punching.idely, Punching.yasx, Punching.xasy, RADRET)
        Call UtResultat30(Punching.Analys.Value = False, vEd, vRdc, vEdmax, vRdmax, d, raax, raay, raa, u0, u1, beta, Asw_sr, uoutef, Punching.rout, Punching.rout_min, antalskar) 'Teckna resultat
    End Sub

    ''' <summary>
    ''' The parameters share names with class fields (fMEdx, idelx, yasx, RADRET and others) and
    ''' shadow them, so here those names mean the arguments passed by report. Lengths kept in metres
    ''' print as whole millimetres through ×1000 and Math.Round, so a 0.3 m plate prints as 300.
    ''' </summary>
    Public Sub UtIndata30(ByRef fMEdx As Single, ByRef fMEdy As Single, ByRef fVEd As Single, ByRef fq As Single, ByRef idelx As Integer, ByRef idely As Integer, ByRef yasx As Single, ByRef xasy As Single, ByRef RADRET As Integer)
        Dim Rad(0) As String
        Rad(0) = "Genomstansning enligt Ec2 kap 6.4............................."

        Dim T1(10) As String
        T1(0) = "Geometri .....................................................@"
        T1(1) = "Plattjocklek.........................................  ----    "
        T1(2) = "Rektangulär pelare med dimension i x-led.............  ----    "
        T1(3) = "Rektangulär pelare med dimension i y-led.............  ----    "
        T1(4) = "Cirkulär pelare med diametern........................  ----    "
        T1(5) = "Reduktion av u1 vid håltagning se Ec2 6.4.2(3).......  ----    "
        T1(6) = "Innerpelare..........................................          "
        T1(7) = "Kantpelare placerad vid x-kanten med kantavståndet ..  ---- mm "
        T1(8) = "Kantpelare placerad vid y-kanten med kantavståndet ..  ---- mm "
        T1(9) = "Hörnpelare med kantavstånd i x-led...................  ---- mm "
        T1(10) = "               kantavstånd i y-led...................  ---- mm"

        Dim T2(11) As String
        T2(0) = "Laster + armering.............................................@"
        T2(1) = "Pelarlast, VEd ..................................  ------.- kN "
        T2(2) = "Utbredd jämnt fördelad last......................  ------.- kN/m²"
        T2(3) = "Pelarmoment kring y-axeln, MEdx .................  ------.- kNm"
        T2(4) = "Pelarmoment kring x-axeln, MEdy .................  ------.- kNm"
        T2(5) = "Armeringsmängd i x-riktning överkant delning.....  ----     mm "
        T2(6) = "Armeringsmängd i x-riktning överkant ............  ----     st "
        T2(7) = "Armeringsmängd i y-riktning överkant delning.....  ----     mm "
        T2(8) = "Armeringsmängd i y-riktning överkant ............  ----     st "
        T2(9) = "Huvudarmeringsriktning (Störst effektiv höjd).X/Y             "
        T2(10) = "Armeringen fördelas på sträckan..................  ----     mm"
        T2(11) = "Bygellutning.....................................       "


        cyraDex.Doc.AddRub(Rad(0))
        Call BetongMaterial.SetKantId(0, "x-riktn")
        Call BetongMaterial.SetKantId(1, "y-riktn")
        Call BetongMaterial.UtMaterial(Asx, Asy, Stirrup)
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(T1(0))
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddWrite(New String() {"A", "T56", "I4"}, New Object() {T1(1), Math.Round(Punching.Plattjocklek.num * 1000)})
        ' Typ "R" prints both column sides. Any other type is printed as circular, with bx shown
        ' as the diameter.
        If Punching.Pelare.Typ.Value = "R" Then  'Rektangulär pelare
            cyraDex.Doc.AddWrite(New String() {"A", "T56", "I4"}, New Object() {T1(2), Math.Round(Punching.Pelare.bx.num * 1000)})
            cyraDex.Doc.AddWrite(New String() {"A", "T56", "I4"}, New Object() {T1(3), Math.Round(Punching.Pelare.by.num * 1000)})
        Else
            cyraDex.Doc.AddWrite(New String() {"A", "T56", "I4"}, New Object() {T1(4), Math.Round(Punching.Pelare.bx.num * 1000)})
        End If
        cyraDex.Doc.AddWrite(New String() {"A", "T56", "I4"}, New Object() {T1(5), Math.Round(Punching.CmattRed.num * 1000)})
        ' Plassering selects interior ("I"), edge ("K") or corner ("H"), and any other value
        ' prints no position row. An edge column with Kant "X" reports KantAvstY; any other Kant
        ' reports KantAvstX.
        If Punching.Pelare.Plassering.Value = "I" Then
            cyraDex.Doc.AddText(T1(6))
        ElseIf Punching.Pelare.Plassering.Value = "K" Then
            If Punching.Pelare.Kant.Value = "X" Then
                cyraDex.Doc.AddWrite(New String() {"A", "T56", "I4"}, New Object() {T1(7), Math.Round(Punching.KantAvstY.num * 1000)})
            Else
                cyraDex.Doc.AddWrite(New String() {"A", "T56", "I4"}, New Object() {T1(8), Math.Round(Punching.KantAvstX.num * 1000)})
            End If
        ElseIf Punching.Pelare.Plassering.Value = "H" Then
            cyraDex.Doc.AddWrite(New String() {"A", "T56", "I4"}, New Object() {T1(9), Math.Round(Punching.KantAvstX.num * 1000)})
            cyraDex.Doc.AddWrite(New String() {"A", "T56", "I4"}, New Object() {T1(10), Math.Round(Punching.KantAvstY.num * 1000)})
        End If

        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(T2(0))
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddWrite(New String() {"A", "T52", "F8.1"}, New Object() {T2(1), fVEd})
        cyraDex.Doc.AddWrite(New String() {"A", "T52", "F8.1"}, New Object() {T2(2), fq})
        cyraDex.Doc.AddWrite(New String() {"A", "T52", "F8.1"}, New Object() {T2(3), fMEdx})
        cyraDex.Doc.AddWrite(New String() {"A", "T52", "F8.1"}, New Object() {T2(4), fMEdy})
        ' For an interior column, or an edge column on the matching edge, idelx goes under the
        ' spacing label in mm; otherwise the same value goes under the count label. The
        ' distribution-length row follows in both cases.
        If Punching.Pelare.Plassering.Value = "I" Or (Punching.Pelare.Plassering.Value = "K" And Punching.Pelare.Kant.Value = "X") Then
            cyraDex.Doc.AddWrite(New String() {"A", "T52", "I8"}, New Object() {T2(5), idelx})
            cyraDex.Doc.AddWrite(New String() {"A", "T52", "I8"}, New Object() {T2(10), Math.Round(yasx * 1000)})
        Else
            cyraDex.Doc.AddWrite(New String() {"A", "T52", "I8"}, New Object() {T2(6), idelx})
            cyraDex.Doc.AddWrite(New String() {"A", "T52", "I8"}, New Object() {T2(10), Math.Round(yasx * 1000)})
        End If

        If Punching.Pelare.Plassering.Value = "I" Or (Punching.Pelare.Plassering.Value = "K" And Punching.Pelare.Kant.Value = "Y") Then
            cyraDex.Doc.AddWrite(New String() {"A", "T52", "I8"}, New Object() {T2(7), idely})
            cyraDex.Doc.AddWrite(New String() {"A", "T52", "I8"}, New Object() {T2(10), Math.Round(xasy * 1000)})
        Else
            cyraDex.Doc.AddWrite(New String() {"A", "T52", "I8"}, New Object() {T2(8), idely})
            cyraDex.Doc.AddWrite(New String() {"A", "T52", "I8"}, New Object() {T2(10), Math.Round(xasy * 1000)})
        End If
        cyraDex.Doc.AddWrite(New String() {"A", "T58", "A"}, New Object() {T2(9), szdmax})
        cyraDex.Doc.AddWrite(New String() {"A", "T56", "F4.1"}, New Object() {T2(11), Punching.Alpha.num})
    End Sub

    ''' <summary>
    ''' As in UtIndata30, the parameters shadow fields of the same names. Forces are rebuilt as
    ''' v·u·d/β in MN and multiplied by 1000 to give kN: vRdc 0.6, u1 2.4 m, d 0.25 m and β 1.15
    ''' give 0.313 MN, printed as 313.
    ''' </summary>
    Public Sub UtResultat30(ByRef bDim As Boolean, ByRef vEd As Single, ByRef vRdc As Single, ByRef vEdmax As Single, ByRef vRdmax As Single, ByRef d As Single, ByRef raax As Single, ByRef raay As Single, ByRef raa As Single, ByRef u0 As Single, ByRef u1 As Single, ByRef beta As Single, ByRef Asw_sr As Single, ByRef uoutef As Single, ByRef rout As Single, ByRef rout_min As Single, ByRef antalskar As Integer)
        Dim T1(6) As String
        T1(0) = "Bärförmåga utan skjuvarmering.........@"
        T1(1) = "Lasteffekt, perimeter u1......................vEd  --.--- MPa"
        T1(2) = "Bärförmåga, u1...............................vRdc  --.--- MPa"
        T1(3) = "Bärförmåga, u1...............................VRdc  ------ kN"
        T1(4) = "Lasteffekt, perimeter u0..................vEd,max  --.--- MPa"
        T1(5) = "Bärförmåga, u0............................vRd,max  --.--- MPa"
        T1(6) = "Bärförmåga, u0...........................VRdc,max  ------ kN"

        Dim T2(6) As String
        T2(0) = "Bärförmåga med skjuvarmering Ec2 6.4.3........................@"
        T2(1) = "Bärförmåga..................................vRdcs  --.--- MPa"
        T2(2) = "Erforderlig armeringsmängd byglar.............Asw  ------ mm²"
        T2(3) = "Perimeter där byglar ej behövs............uout,ef  ------ mm"
        T2(4) = "Radie, där byglar ej behövs..................rout  ------ mm"
        T2(5) = "Radie, där det krävs byglar..............rout,min  ------ mm"
        T2(6) = "Erforderlig mängd byglar.........................  ------ skär"

        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(T1(0))
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddWrite(New String() {"A", "T52", "F6.3"}, New Object() {T1(1), vEd})
        cyraDex.Doc.AddWrite(New String() {"A", "T52", "F6.3"}, New Object() {T1(2), vRdc})
        cyraDex.Doc.AddWrite(New String() {"A", "T52", "F6.0"}, New Object() {T1(3), (vRdc * u1 * d / beta) * 1000.0})
        cyraDex.Doc.AddWrite(New String() {"A", "T52", "F6.3"}, New Object() {T1(4), vEdmax})
        cyraDex.Doc.AddWrite(New String() {"A", "T52", "F6.3"}, New Object() {T1(5), vRdmax})
        ' Like the u1 capacity, this one is divided by beta.
        cyraDex.Doc.AddWrite(New String() {"A", "T52", "F6.0"}, New Object() {T1(6), (vRdmax * u0 * d / beta) * 1000.0})

        cyraDex.Doc.AddRows(1)
        ' Each label string is followed by its number: first d and the reinforcement ratios, then
        ' the perimeters and β.
        cyraDex.Doc.AddWrite(New String() {"A", "F6.3", "A", "F7.5", "A", "F7.5", "A", "F7.5"}, New Object() {"d  (m)=", d, " ρx=", raax, " ρy=", raay, " ρ=", raa})
        cyraDex.Doc.AddWrite(New String() {"A", "F6.2", "A", "F7.2", "A", "F7.2"}, New Object() {"u0 (m)=", u0, " u1 (m)=", u1, " β=", beta})

        ' This block prints only when bDim is False, which report passes when Punching.Analys is
        ' True, and only when Asw_sr is positive. Asw_sr in m² times 1e6 gives mm², and the
        ' lengths times 1000 give mm.
        If bDim = False And Asw_sr > 0 Then
            cyraDex.Doc.AddRows(1)
            cyraDex.Doc.AddText(T2(0))
            cyraDex.Doc.AddRows(1)
            cyraDex.Doc.AddWrite(New String() {"A", "T52", "F6.3"}, New Object() {T2(1), vEd})
            cyraDex.Doc.AddWrite(New String() {"A", "T52", "F6.0"}, New Object() {T2(2), Asw_sr * 1000000.0})
            cyraDex.Doc.AddWrite(New String() {"A", "T52", "F6.0"}, New Object() {T2(3), uoutef * 1000.0})
            cyraDex.Doc.AddWrite(New String() {"A", "T52", "F6.0"}, New Object() {T2(4), rout * 1000})
            cyraDex.Doc.AddWrite(New String() {"A", "T52", "F6.0"}, New Object() {T2(5), rout_min * 1000})
            cyraDex.Doc.AddWrite(New String() {"A", "T52", "I6"}, New Object() {T2(6), antalskar})
        End If
    End Sub
    ''' <summary>
    ''' Alternative set of sample inputs. Unlike Test2, it leaves QEd and the stirrup diameter as
    ''' they were.
    ''' </summary>
    Private Sub Test1()
        Punching.Pelare.bx.num = 0.4
        Punching.Pelare.by.num = 0.4
        Punching.VEd.num = 748
        Punching.Plattjocklek.num = 0.3
        Punching.Delningx.num = 180
        Punching.Delningy.num = 170
        BetongMaterial.CmOk.num = 0.025
        BetongMaterial.Betong.fck = 25
        Punching.SetIndataParam()
    End Sub
    ''' <summary>
    ''' Sample inputs that Initialize loads: a 0.3 m square column, VEd 800, a 0.3 m plate, fck 25,
    ''' 25 mm top cover and 10 mm stirrups, with lengths in metres. Only Punching is written back to
    ''' the parameter store here.
    ''' </summary>
    Private Sub Test2()
        Punching.Pelare.bx.num = 0.3
        Punching.Pelare.by.num = 0.3
        Punching.VEd.num = 800
        Punching.Plattjocklek.num = 0.3
        Punching.QEd.num = 0
        Punching.Delningx.num = 180
        Punching.Delningy.num = 170
        BetongMaterial.CmOk.num = 0.025
        BetongMaterial.Betong.fck = 25
        BetongMaterial.ArmeringByg.diam.num = 0.01
        Punching.SetIndataParam()
    End Sub
End Class
