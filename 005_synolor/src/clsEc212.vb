Imports System.Math

''' <summary>
''' Hög balk (caeEc212): ett balkfack (Skiva) med jämnt utbredda laster, punktlaster och
''' inspänningsmoment, betong och armering (BetongMaterial) och den höga balkens fackverksmodell
''' (HighBeamFileInfo.CurrentHighBeam: hävarm z, CCC-noden under lasten i noden och CCT-noden vid
''' upplagen). Calc ger det som clscaeApp.GetAboutText beskriver: upphängningsarmering, böjarmering
''' i fält och över stöd, övrig horisontell och vertikal armering samt upplagslängder.
''' Längder i m, krafter i kN, moment i kNm, spänningar i MPa, armering i m² (per m: m²/m).
''' </summary>
Public Class clsEc212
    Public Skiva As New clsSkiva
    Public BetongMaterial As New clsBetongMaterial
    Public Graphics As New clsGraphics
    Public HighBeamFileInfo As New clsHighBeamFileInfo

    ''' <summary>
    ''' Kontroll av en nod: kraften R, gränsspänningen SigmaRd = k·ν'·fcd, lastplattans eller
    ''' upplagets längd a1 och den längd a1erf som krävs, strävornas vinkel och bredd a2 (a3) och
    ''' spänningarna på ytorna a1, a2 och a3.
    ''' </summary>
    Public Class clsNodKontroll
        Public R, k, SigmaRd, a1, a1erf, Sigma1 As Single
        Public Teta, a2, Sigma2, Teta3, a3, Sigma3 As Single
        Public ReadOnly Property OK() As Boolean
            Get
                Return Sigma1 <= SigmaRd And Sigma2 <= SigmaRd And Sigma3 <= SigmaRd
            End Get
        End Property
    End Class

    Public fst, fcd, ny As Single
    Public Quk, AsUpp As Single
    Public Mf, Zf, Asf, AsPlatta As Single
    Public Zs, AssV, AssH As Single
    Public AsMin, AsHor, AsVert As Single
    Public StodV As New clsNodKontroll
    Public StodH As New clsNodKontroll
    Public LastNod As New clsNodKontroll

    ''' <summary>
    ''' Den höga balkens h, L och t är skivans hskiva, lengd och tskiva; CCC-noden står mitt i
    ''' facket.
    ''' </summary>
    Public Sub New()
        With HighBeamFileInfo.CurrentHighBeam.Geometry
            .h = Skiva.hskiva
            .b = Skiva.lengd
            .t = Skiva.tskiva
            .l1.num = .b.num / 2
        End With
    End Sub

    Public Sub Initialize()
        CheckModifierad(True)
    End Sub

    ''' <summary>
    ''' Skriver ändrade indata till InputParam och räknar om när något har ändrats (Or, så att
    ''' varje del läses och nollställs), eller alltid när bCalc är True.
    ''' </summary>
    Public Function CheckModifierad(Optional ByVal bCalc As Boolean = False) As Boolean
        CheckModifierad = Skiva.CheckModifierad() Or BetongMaterial.Modifierad_SetIndataParam() Or
            HighBeamFileInfo.CurrentHighBeam.Modifierad_SetIndataParam()
        If bCalc Or CheckModifierad Then Calc()
    End Function

    Public Sub SetIndataParam()
        BetongMaterial.SetIndataParam()
        Skiva.SetIndataParam()
        HighBeamFileInfo.CurrentHighBeam.SetIndataParam()
    End Sub

    ''' <summary>Läser indata ur InputParam (efter Öppna) och räknar om.</summary>
    Public Sub GetIndataParam()
        BetongMaterial.GetIndataParam()
        Skiva.GetIndataParam()
        HighBeamFileInfo.CurrentHighBeam.GetIndataParam()
        Calc()
    End Sub

    ''' <summary>
    ''' Inre hävarm för höga balkar (CEB-FIP Model Code 1978): fritt upplagt fack z = 0,2(l + 2h) för l/h ≥ 1
    ''' och 0,6l för l/h &lt; 1; fack som fortsätter över stöd (balk eller konsol) z = 0,2(l + 1,5h)
    ''' för l/h ≥ 1 och 0,5l för l/h &lt; 1; högst 0,8h, där facket upphör att vara högt.
    ''' </summary>
    Public Shared Function zInre(ByVal l As Single, ByVal h As Single, ByVal bKontinuerlig As Boolean) As Single
        If bKontinuerlig Then
            If l < h Then Return 0.5! * l
            Return Min(0.2! * (l + 1.5! * h), 0.8! * h)
        Else
            If l < h Then Return 0.6! * l
            Return Min(0.2! * (l + 2 * h), 0.8! * h)
        End If
    End Function

    Public Sub Calc()
        Dim hb As clsHighBeam = HighBeamFileInfo.CurrentHighBeam
        Dim L As Single = Skiva.lengd.num
        Dim h As Single = Skiva.hskiva.num
        Dim t As Single = Skiva.tskiva.num
        Dim bFriV As Boolean = Skiva.RandvillkorVanster() = enumSkivaRandVillkor.eFriAnde
        Dim bFriH As Boolean = Skiva.RandvillkorHoger() = enumSkivaRandVillkor.eFriAnde

        ' fcd i brottgränstillstånd (MTPBTG) och fst för underkantens armering (FSARM), efter att
        ' materialet har lämnats till basBetongMaterial.
        BetongMaterial.Save2For()
        Dim FBTG(9) As Single
        Dim lBtgKlass As Integer = BetongMaterial.Betong.fck
        MTPBTG(1, "N", lBtgKlass, FBTG)
        fcd = FBTG(4)
        ny = 1 - lBtgKlass / 250.0!
        Dim szArm As String = BetongMaterial.ArmeringUk.Lista.text
        Dim fFi As Single = BetongMaterial.ArmeringUk.diam.num
        fst = FSARM("D", 1, "N", szArm, fFi, 0)

        ' Lasterna som punktlaster P vid x (från vänster stöd) och punktmoment M; utbredda laster
        ' delas i nDel remsor, den jämnt utbredda över hela facket (så som den ritas). Lasten i
        ' CCC-noden står på överkanten vid L1.
        Const nDel As Integer = 100
        Dim xP As New List(Of Single), P As New List(Of Single), bOk As New List(Of Boolean)
        Dim xM As New List(Of Single), M As New List(Of Single)
        For Each Force As clsForce In clsForceFile_bas.List
            Dim a As Single = Force.Start.num
            Dim c As Single = Force.Utbredning.num
            Dim q1 As Single = Force.Vanster.num
            Dim q2 As Single = Force.Hoger.num
            Select Case Force.Typ
                Case clsForce_bas.enumForceType.Punktkraft
                    xP.Add(a) : P.Add(q1) : bOk.Add(Force.Placering.Value = "O")
                Case clsForce_bas.enumForceType.Punktmoment
                    xM.Add(a) : M.Add(q1)
                Case Else
                    If Force.Typ = clsForce_bas.enumForceType.Jamtutbredd Then
                        a = 0 : c = L : q2 = q1
                    End If
                    For i As Integer = 0 To nDel - 1
                        Dim s As Single = (i + 0.5!) / nDel
                        xP.Add(a + s * c) : P.Add((q1 + (q2 - q1) * s) * c / nDel) : bOk.Add(Force.Placering.Value = "O")
                    Next
            End Select
        Next
        xP.Add(hb.Geometry.l1.num) : P.Add(hb.CCC.NodeForce.num) : bOk.Add(True)

        ' Q,uk (lasterna som inte står på överkanten), stödreaktionerna för fritt upplagt fack
        ' och fältmomentet, det största av M0(x) - SmdV(1 - x/L) - SmdH·x/L (stödmomenten räknas
        ' positiva som inspänning, drag i överkant).
        Dim Ptot As Single = 0, R0V As Single = 0
        Quk = 0
        For i As Integer = 0 To P.Count - 1
            Ptot += P(i)
            R0V += P(i) * (L - xP(i)) / L
            If Not bOk(i) Then Quk += P(i)
        Next
        For j As Integer = 0 To M.Count - 1
            R0V -= M(j) / L
        Next
        Const nSnitt As Integer = 200
        Mf = 0
        For s As Integer = 0 To nSnitt
            Dim x As Single = L * s / nSnitt
            Dim Mx As Single = R0V * x - Skiva.SmdV.num * (1 - x / L) - Skiva.SmdH.num * x / L
            For i As Integer = 0 To P.Count - 1
                If xP(i) < x Then Mx -= P(i) * (x - xP(i))
            Next
            For j As Integer = 0 To M.Count - 1
                If xM(j) < x Then Mx += M(j)
            Next
            Mf = Max(Mf, Mx)
        Next

        ' Hävarmarna: den givna z, annars zInre för facket och för stöden.
        Zf = If(hb.Geometry.z.num > 0, hb.Geometry.z.num, zInre(L, h, Not (bFriV And bFriH)))
        Zs = If(hb.Geometry.z.num > 0, hb.Geometry.z.num, zInre(L, h, True))

        ' kN / (MPa·1000) ger m².
        AsUpp = Quk / (fst * 1000)
        Asf = Mf / (Zf * fst * 1000)
        AssV = Max(Skiva.SmdV.num, 0) / (Zs * fst * 1000)
        AssH = Max(Skiva.SmdH.num, 0) / (Zs * fst * 1000)
        ' As,platta = As,böj·h/(4t) när en platta ansluter i underkant; t är plattans tjocklek h1
        ' (tplatta), den tjocklek som texten i GetAboutText förklarar.
        AsPlatta = If(Skiva.tplatta.num > 0, Asf * h / (4 * Skiva.tplatta.num), 0)
        ' Nät i båda sidorna, i varje riktning minst 0,1 % av tjockleken och 150 mm²/m per sida
        ' (minimiarmeringen för höga balkar i SS-EN 1992-1-1 9.7); den vertikala armeringen bär
        ' också upphängningsarmeringen, fördelad över facket.
        AsMin = Max(0.001! * t, 0.00015!)
        AsHor = 2 * AsMin
        AsVert = Max(2 * AsMin, AsUpp / L)

        ' Upplagen: fackets stödreaktion (med stödmomentens inverkan) går genom strävan mot
        ' fjärdedelspunkten på överkanten (L/4, som för jämnt utbredd last); till upplaget kommer
        ' tvärkraften från andra sidan och lasten i CCT-noden. Ytterstöd (fri ände) är CCT-nod
        ' med k = 0,85, innerstöd (balk eller konsol) CCC-nod med k = 1,0.
        Dim RspanV As Single = R0V + (Skiva.SmdV.num - Skiva.SmdH.num) / L
        Dim RspanH As Single = Ptot - R0V - (Skiva.SmdV.num - Skiva.SmdH.num) / L
        Nod(StodV, hb.CCT, RspanV + Skiva.SvdV.num + hb.CCT.NodeForce.num, If(bFriV, 0.85!, 1.0!), t)
        StodV.Teta = Atan(Zf / (L / 4))
        StodV.Sigma2 = Strava(StodV.a1, hb.CCT, hb.CCT.a2.num, StodV.Teta, RspanV, t, StodV.a2)
        Nod(StodH, hb.CCT, RspanH + Skiva.SvdH.num + hb.CCT.NodeForce.num, If(bFriH, 0.85!, 1.0!), t)
        StodH.Teta = Atan(Zf / (L / 4))
        StodH.Sigma2 = Strava(StodH.a1, hb.CCT, hb.CCT.a2.num, StodH.Teta, RspanH, t, StodH.a2)

        ' CCC-noden: lasten F på lastplattan a1 delas på strävorna mot vänster (a2) och höger (a3)
        ' stöd i proportion till stödreaktionerna; plattan delas likadant.
        Dim F As Single = hb.CCC.NodeForce.num
        Dim L1 As Single = hb.Geometry.l1.num
        Nod(LastNod, hb.CCC, F, 1.0!, t)
        LastNod.Teta = Atan(Zf / L1)
        LastNod.Sigma2 = Strava(LastNod.a1 * (L - L1) / L, hb.CCC, hb.CCC.a2.num, LastNod.Teta, F * (L - L1) / L, t, LastNod.a2)
        LastNod.Teta3 = Atan(Zf / (L - L1))
        LastNod.Sigma3 = Strava(LastNod.a1 * L1 / L, hb.CCC, hb.CCC.a3.num, LastNod.Teta3, F * L1 / L, t, LastNod.a3)
    End Sub

    ''' <summary>
    ''' Kraften R mot ytan a1 = node.lupplag: spänningen, gränsspänningen k·ν'·fcd och längden
    ''' a1erf = R/(t·k·ν'·fcd) som krävs.
    ''' </summary>
    Private Sub Nod(ByVal kontroll As clsNodKontroll, ByVal node As clsHighBeamNode, ByVal R As Single, ByVal k As Single, ByVal t As Single)
        With kontroll
            .R = R
            .k = k
            .SigmaRd = k * ny * fcd
            .a1 = node.lupplag.num
            .a1erf = R / (t * .SigmaRd * 1000)
            .Sigma1 = R / (t * .a1 * 1000)
        End With
    End Sub

    ''' <summary>
    ''' Strävan i vinkeln teta mot horisontalen med vertikalkraften Fv: bredden a = a1·sinθ + u·cosθ
    ''' när noden beräknas (node.Calca), annars den givna, och spänningen Fv/sinθ/(t·a).
    ''' </summary>
    Private Function Strava(ByVal a1 As Single, ByVal node As clsHighBeamNode, ByVal aGiven As Single, ByVal teta As Single,
                            ByVal Fv As Single, ByVal t As Single, ByRef a As Single) As Single
        a = If(node.Calca.Value, a1 * CSng(Sin(teta)) + node.u.num * CSng(Cos(teta)), aGiven)
        Return Fv / CSng(Sin(teta)) / (t * a * 1000)
    End Function

#Region "Rapport"
    Private Sub Skriv(ByVal sz As String, ByVal fTal As Double, ByVal iDec As Integer, ByVal szEnhet As String)
        cyraDex.Doc.AddWrite(New String() {"A", "T45", "F10." & iDec, "1X", "A"}, New Object() {sz, fTal, szEnhet})
    End Sub
    Private Sub SkrivNod(ByVal szRub As String, ByVal kontroll As clsNodKontroll, ByVal bTva As Boolean)
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText(szRub)
        With kontroll
            Skriv("Kraft i noden ..........................", .R, 1, "kN")
            Skriv("Gränsspänning k·ν'·fcd, k = " & .k.ToString("0.00") & " ..........", .SigmaRd, 2, "MPa")
            Skriv("a1, given ..............................", .a1 * 1000, 0, "mm")
            Skriv("a1, erforderlig .........................", .a1erf * 1000, 0, "mm")
            Skriv("Spänning mot a1 ........................", .Sigma1, 2, "MPa")
            Skriv("Strävans vinkel ........................", .Teta * 180 / PI, 1, "grader")
            Skriv("a2 .....................................", .a2 * 1000, 0, "mm")
            Skriv("Spänning mot a2 ........................", .Sigma2, 2, "MPa")
            If bTva Then
                Skriv("Strävans vinkel, höger .................", .Teta3 * 180 / PI, 1, "grader")
                Skriv("a3 .....................................", .a3 * 1000, 0, "mm")
                Skriv("Spänning mot a3 ........................", .Sigma3, 2, "MPa")
            End If
            cyraDex.Doc.AddText(If(.OK, "Spänningarna är mindre än gränsspänningen", "Spänningarna överskrider gränsspänningen"))
        End With
    End Sub

    ''' <summary>Indata, material och resultat till cyraDex.Doc (förhandsgranskningen).</summary>
    Public Sub Report()
        Dim hb As clsHighBeam = HighBeamFileInfo.CurrentHighBeam
        With cyraDex.Doc
            .AddText("Hög balk@")
            .AddRows(1)
            .AddText("Geometri@")
            Skriv("Spännvidd L ............................", Skiva.lengd.num, 2, "m")
            Skriv("Längd vänster om facket ................", Skiva.LengdV.num, 2, "m")
            Skriv("Längd höger om facket ..................", Skiva.LengdH.num, 2, "m")
            Skriv("Skivans höjd h .........................", Skiva.hskiva.num, 2, "m")
            Skriv("Skivans tjocklek t .....................", Skiva.tskiva.num * 1000, 0, "mm")
            Skriv("Plattans tjocklek i underkant h1 .......", Skiva.tplatta.num * 1000, 0, "mm")
            .AddText("Randvillkor vänster / höger ............ " & Skiva.RandVillkorV.text & " / " & Skiva.RandvillkorH.text)
            .AddRows(1)
            .AddText("Laster@")
            Skriv("Stödmoment vänster .....................", Skiva.SmdV.num, 1, "kNm")
            Skriv("Stödmoment höger .......................", Skiva.SmdH.num, 1, "kNm")
            Skriv("Tvärkraft till vänster stöd ............", Skiva.SvdV.num, 1, "kN")
            Skriv("Tvärkraft till höger stöd ..............", Skiva.SvdH.num, 1, "kN")
            .AddText("Typ            Placering  Vänster   Höger   Start   Utbr.")
            For Each Force As clsForce In clsForceFile_bas.List
                .AddWrite(New String() {"A", "T16", "A", "T24", "F9.2", "F8.2", "F8.2", "F8.2"},
                          New Object() {Force.Typer.text, If(Force.Placering.Value = "O", "ök", "uk"),
                                        Force.Vanster.num, Force.Hoger.num, Force.Start.num, Force.Utbredning.num})
            Next
            Skriv("Last i CCC-noden på överkant ...........", hb.CCC.NodeForce.num, 1, "kN")
            Skriv("CCC-nodens avstånd från vänster stöd L1 ", hb.Geometry.l1.num, 2, "m")
            Skriv("Last i CCT-noden (upplagen) ............", hb.CCT.NodeForce.num, 1, "kN")
        End With

        ' Materialet: betong, armering i ök, uk och byglar, täckskikt.
        Dim FBTG(9) As Single
        Dim lBtgKlass As Integer = BetongMaterial.Betong.fck
        MTPBTG(1, "N", lBtgKlass, FBTG)
        Dim ARMBET(3) As String, FYK(3) As Single, FI(3) As Single
        With BetongMaterial
            ARMBET(1) = .ArmeringOk.Lista.text : FI(1) = .ArmeringOk.diam.num
            ARMBET(2) = .ArmeringUk.Lista.text : FI(2) = .ArmeringUk.diam.num
            ARMBET(3) = .ArmeringByg.Lista.text : FI(3) = .ArmeringByg.diam.num
            Dim fCmOk As Single = .CmOk.num, fCmUk As Single = .CmUk.num, fDmax As Single = .Dmax.num
            UTMTR(1, "N", "B", fCmOk, fCmUk, fDmax, FBTG, 3, ARMBET, FYK, FI, 0)
        End With

        With cyraDex.Doc
            .AddRows(2)
            .AddText("Resultat@")
            Skriv("fst ....................................", fst, 1, "MPa")
            .AddRows(1)
            .AddText("Upphängningsarmering, As,upp = Q,uk/fst")
            Skriv("Q,uk ...................................", Quk, 1, "kN")
            Skriv("As,upp .................................", AsUpp * 1000000.0, 0, "mm²")
            .AddRows(1)
            .AddText("Böjarmering i fält, Asf = Mf/(Zf·fst)")
            Skriv("Mf .....................................", Mf, 1, "kNm")
            Skriv("Zf .....................................", Zf, 2, "m")
            Skriv("Asf ....................................", Asf * 1000000.0, 0, "mm²")
            .AddRows(1)
            .AddText("Böjarmering över stöd, Ass = Ms/(Zs·fst)")
            Skriv("Zs .....................................", Zs, 2, "m")
            Skriv("Ass vänster ............................", AssV * 1000000.0, 0, "mm²")
            Skriv("Ass höger ..............................", AssH * 1000000.0, 0, "mm²")
            .AddRows(1)
            Skriv("Övrig horisontell armering, BBK 6.6.3.5 ", AsHor * 1000000.0, 0, "mm²/m")
            Skriv("Vertikal armering, BBK 6.6.3.6 .........", AsVert * 1000000.0, 0, "mm²/m")
            .AddRows(1)
            .AddText("Ytterstöd, BH 6.6:51")
            Skriv("As,platta = As,böj·h/(4t), t = h1 ......", AsPlatta * 1000000.0, 0, "mm²")
        End With
        SkrivNod(If(Skiva.RandvillkorVanster() = enumSkivaRandVillkor.eFriAnde, "Vänster upplag, ytterstöd (CCT-nod)", "Vänster upplag, innerstöd BH 6.6:52 (CCC-nod)"), StodV, False)
        SkrivNod(If(Skiva.RandvillkorHoger() = enumSkivaRandVillkor.eFriAnde, "Höger upplag, ytterstöd (CCT-nod)", "Höger upplag, innerstöd BH 6.6:52 (CCC-nod)"), StodH, False)
        If hb.CCC.NodeForce.num <> 0 Then SkrivNod("CCC-nod under lasten på överkant", LastNod, True)
    End Sub
#End Region

End Class
