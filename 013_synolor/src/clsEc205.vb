Imports BaseClasses

Public Class clsEc205
Public BetongMaterial As New clsConcreteMaterial
Public SnittKrafter As New clsSnittKrafter
Public Tvarsnitt As New clsSection
Public Parametrar As New clsParam
Public Armeringsmangd As New clsArmeringsMangd
Public SectionAnalyzeConcrete As New clsSectionConcreteSLS
Public AsTop = New clsRebar
Public AsBottom = New clsRebar
Public Graphics As New clsGraphics
Public OkMiljo As New clsSS137010
Public UkMiljo As New clsSS137010
''' <summary>
''' Set by calc and read by Report, which uses it to choose between the StdI and StdII result sets.
''' </summary>
Private eStatusCode As enumSLSStatusCode
''' <summary>
''' Section forces in kNm and kN, copied in calc from SMdBrott and SNdBrott and printed unscaled by
''' Report.
''' </summary>
Private MEdSLS As Single
Private NEdSLS As Single

Public Sub Initialize()
OkMiljo.Kant = enumKant.eok
UkMiljo.Kant = enumKant.euk
End Sub
''' <summary>
''' VB Or does not short-circuit, so all four Modifierad calls run. After that the code always
''' recalculates and writes the inputs back, whether or not anything changed. The final
''' self-assignment leaves the flag as it was.
''' </summary>
Public Function Modifierad() As Boolean
Modifierad = BetongMaterial.Modifierad() Or SnittKrafter.Modifierad() Or Parametrar.Modifierad() Or Tvarsnitt.Modifierad()

calc() : SetIndataParam() : Modifierad = Modifierad
End Function
''' <summary>
''' Passes the call to every input object, including both exposure environments, in a fixed order;
''' GetIndataParam below uses the same order.
''' </summary>
Public Sub SetIndataParam()
BetongMaterial.SetIndataParam()
SnittKrafter.SetIndataParam()
Tvarsnitt.SetIndataParam()
Armeringsmangd.SetIndataParam()
Parametrar.SetIndataParam()
OkMiljo.SetIndataParam()
UkMiljo.SetIndataParam()
End Sub
Public Sub GetIndataParam()
BetongMaterial.GetIndataParam()
SnittKrafter.GetIndataParam()
Tvarsnitt.GetIndataParam()
Armeringsmangd.GetIndataParam()
Parametrar.GetIndataParam()
OkMiljo.GetIndataParam()
UkMiljo.GetIndataParam()
End Sub
Public Function calc() As Boolean
With BetongMaterial
' Each bar layer is initialised from its side, the section height and its effective depth before
' the next block sets d and area.
AsTop.init(enumSectionSide.eTop, Tvarsnitt.h.num, Armeringsmangd.DOk.num)
AsTop.Desc = .ArmeringOk.Lista.text
AsBottom.init(enumSectionSide.eBottom, Tvarsnitt.h.num, Armeringsmangd.DUk.num)
AsBottom.Desc = .ArmeringUk.Lista.text
End With
With Armeringsmangd
AsTop.d = .DOk.num : AsTop.area = .MangdOk.num
AsBottom.d = .DUk.num : AsBottom.area = .MangdUk.num
End With
With SnittKrafter
' Kept in kN units here; calc and UtRes05 divide by 1000 when calling the analyzer, so 250 kNm is
' passed as 0.25.
MEdSLS = .SMdBrott.num
NEdSLS = .SNdBrott.num ' [kN]
End With
' 20200924 det spelar ingen roll om detta görs på hogsta nivå eller med .s och med end .
' 1-par ggr med detta och den felsöktes bort efter en kvarts eller mer.
With SectionAnalyzeConcrete
.AsTop = AsTop
.AsBottom = AsBottom
.Section = Tvarsnitt
.Section.GenSection()
.Concrete = BetongMaterial.Betong
.Zeta = Parametrar.ZetaUk.num
' CrackControl takes Zeta from the edge in tension, so both edges get the entered value.
.Zetatop = .Zeta : .Zetabottom = .Zeta
.fiEff = Parametrar.FIeff.num
' ecs and ep are entered in per mille, as the report's ‰ unit shows, so 0.4 becomes the strain
' 0.0004. Es is entered in GPa, so 200 becomes 200000.
.ecs = Parametrar.ecs.num / 1000
.Es = Parametrar.Es.num * 1000
.Ep = Parametrar.ep.num / 1000
' 20200720: senast uppdaterad och krävda parametrar
eStatusCode = .CrackControl(NEdSLS / 1000, MEdSLS / 1000, Tvarsnitt.h.num, SnittKrafter.en.num)
' Diagnostic output only; it does not affect the stored results.
Debug.Print("fiEff=" & CStr(.fiEff) _
 & vbTab & "alpha=" & .alpha _
 & "ztpid=" & .StdII.ztpid)
End With
End Function

Public Sub Report()
cyraDex.Doc.AddRub("Stadium I och II")
Dim aHd() As String = {"Materialindata................................................@",
 "Spricksäkerhetsfaktor, Zeta.......................... --.--",
 "Effektivt kryptal, FIeff ............................ --.-- ",
 "Betongens slutkrympning, ecs ........................ --.-- ",
 "Elasticitetsmodul armering, Es....................... ---.- ",
"Töjning i förespänd armering, ep ...................  --.--"}
Dim aSnittKra() As String = {"Krafter + armering............................................@",
"Moment, MEd (Positivt dragen underkant)............ ------.-",
"Normalkraft, NEd (Positiv draget tvärsnitt)........ ------.-",
"Normalkraftens excentricitet, e (Pos från ÖK uppåt) ----",
"Effektiv höjd överkantsarmering, d prim............ ----",
"Armeringsarea överkantsarmering, As prim........... -----",
"Effektiv höjd underkantsarmering, d................ ----",
"Armeringsarea underkantsarmering, As............... ----"}
BetongMaterial.ReportConcreteSLS()
With SectionAnalyzeConcrete
cyraDex.Doc.AddRows(2) : cyraDex.Doc.AddText(aHd(0))
cyraDex.Doc.AddRows(1)
cyraDex.Doc.AddWrite({"A", "T55", "F6.2", "A"}, New Object() {aHd(1), Parametrar.ZetaUk.num})
cyraDex.Doc.AddWrite({"A", "T55", "F6.2", "A"}, New Object() {aHd(2), Parametrar.FIeff.num})
cyraDex.Doc.AddWrite({"A", "T55", "F6.2", "A"}, New Object() {aHd(3), Parametrar.ecs.num, " ‰"})
cyraDex.Doc.AddWrite({"A", "T55", "F6.2", "A"}, New Object() {aHd(4), Parametrar.Es.num, " GPa"})
cyraDex.Doc.AddWrite({"A", "T55", "F6.2", "A"}, New Object() {aHd(5), Parametrar.ep.num, " ‰"})
cyraDex.Doc.AddRows(2) : cyraDex.Doc.AddText(aSnittKra(0))
cyraDex.Doc.AddRows(1)
cyraDex.Doc.AddWrite({"A", "T52", "F8.1", "A"}, New Object() {aSnittKra(1), MEdSLS, " kNm"})
cyraDex.Doc.AddWrite({"A", "T52", "F8.1", "A"}, New Object() {aSnittKra(2), NEdSLS, " kN"})
' The eccentricity and effective depths are stored in metres and multiplied by 1000 to print
' millimetres.
cyraDex.Doc.AddWrite({"A", "T52", "F5.0", "A"}, New Object() {aSnittKra(3), SnittKrafter.en.num * 1000, " mm"})
' A layer is printed only when its area is above 1 mm², so a side without bars is left out of the
' report.
If AsTop.areamm2 > 1 Then
    cyraDex.Doc.AddWrite({"A", "T52", "F5.0", "A"}, New Object() {aSnittKra(4), AsTop.d * 1000.0, " mm"})
    cyraDex.Doc.AddWrite({"A", "T52", "F5.0", "A"}, New Object() {aSnittKra(5), AsTop.areamm2, " mm2"})
End If
If AsBottom.areamm2 > 1 Then
    cyraDex.Doc.AddWrite({"A", "T52", "F5.0", "A"}, New Object() {aSnittKra(6), AsBottom.d * 1000.0, " mm"})
    cyraDex.Doc.AddWrite({"A", "T52", "F5.0", "A"}, New Object() {aSnittKra(7), AsBottom.areamm2, " mm2"})
End If
Tvarsnitt.Report()
Select Case eStatusCode
    Case enumSLSStatusCode.I
        UtRes05(eStatusCode, .StdI.ztpid, .StdI.Areaid, .StdI.Iyid, .StdI.Z, .StdI.Sigmacc, .StdI.Sigmact, .StdI.Sigmasc, .StdI.Sigmast)
    Case Else
        UtRes05(eStatusCode, .StdII.ztpid, .StdII.Areaid, .StdII.Iyid, .StdII.Z, .StdII.Sigmacc, .StdII.Sigmact, .StdII.Sigmasc, .StdII.Sigmast)
End Select
End With
End Sub

''' <summary>
''' Every argument is passed ByRef but is only read, so the caller's values are not changed.
''' </summary>
Public Sub UtRes05(ByRef eStatusCode As enumSLSStatusCode, ByRef ZTPID As Single, ByRef AID As Single, ByRef IID As Single, ByRef Z As Single, ByRef SCC As Single, ByRef SCT As Single, ByRef SSC As Single, ByRef SST As Single)
Dim aStd() As String = {"Stadium I och II..............................................@",
 "Beräkningsresultat stadium I..................................@",
 "Beräkningsresultat stadium II.................................@",
 "Tyngdpunktens läge ..................................",
 "Neutrallagrets läge .................................",
 "Ideelt tröghetsmoment ...............................",
 "Ideelt area .........................................",
 "Betongspänning tryckt kant ..........................",
 "Betongspänning dragen kant ..........................",
 "Stålspänning tryckt kant ............................",
 "Stålspänning dragen kant ............................",
 "Stadium III "}

Dim I2 As Integer

cyraDex.Doc.AddRows(2)
If eStatusCode = enumSLSStatusCode.I Then
    cyraDex.Doc.AddText(aStd(1))
Else
    cyraDex.Doc.AddText(aStd(2))
End If

    cyraDex.Doc.AddRows(1)
If eStatusCode = enumSLSStatusCode.I Then
    cyraDex.Doc.AddWrite({"A", "T54", "F7.3", "A"}, New Object() {aStd(3), ZTPID, " m"})
Else
    cyraDex.Doc.AddWrite({"A", "T54", "F7.3", "A"}, New Object() {aStd(4), Z, " m"})
End If
' tyngdpunktens läge utskrift

' idealt tröghetsmoment utskrift iPower(I2)
I2 = 2
' Finds an even exponent: I2 starts at 0 and drops by 2 until IID exceeds 10^I2. For example, IID
' = 0.0035 fails at 0 and at −2 and passes at −4, so the next line prints 35.000*10^-4 m4.
Do : I2 = I2 - 2 : Loop Until IID > 10 ^ I2

    cyraDex.Doc.AddWrite({"A", "T54", "F7.3", "A", "I2", "A"}, New Object() {aStd(5), IID * 10 ^ -I2, "*10^", I2, " m4"})

' arean utskrift
    cyraDex.Doc.AddWrite({"A", "T54", "F7.4", "A"}, New Object() {aStd(6), AID, " m2"})
' spänningar utskrift
    cyraDex.Doc.AddWrite({"A", "T54", "F7.2", "A"}, New Object() {aStd(7), SCC, " MPa"})
' Concrete tensile stress is printed only for the uncracked stadium I.
If eStatusCode = enumSLSStatusCode.I Then
    cyraDex.Doc.AddWrite({"A", "T54", "F7.2", "A"}, New Object() {aStd(8), SCT, " MPa"})
End If
    ' SSC belongs to the bars at the compressed edge and SST to those at the tensioned edge, which are the top bars when the top is in tension.
    Dim AsC As Object = AsTop, AsT As Object = AsBottom
    ' TensionSide receives the same scaled force, moment, height and eccentricity as CrackControl,
    ' so the side it reports matches the computed stresses.
    If SectionAnalyzeConcrete.TensionSide(NEdSLS / 1000, MEdSLS / 1000, Tvarsnitt.h.num, SnittKrafter.en.num) = enumSectionTensionSide.eTop Then AsC = AsBottom : AsT = AsTop
    ' As in Report, a steel stress row is left out when that layer has 1 mm² or less.
    If AsC.areamm2 > 1 Then cyraDex.Doc.AddWrite({"A", "T54", "F7.1", "A"}, New Object() {aStd(9), SSC, " MPa"})
    If AsT.areamm2 > 1 Then cyraDex.Doc.AddWrite({"A", "T54", "F7.1", "A"}, New Object() {aStd(10), SST, " MPa"})
End Sub


End Class

Public Class clsGraphics
Inherits clsGraphics_Bas
Private xstart As Single = 10
Private zstart As Single
Private m_diagram As enumGraphics

Public WriteOnly Property Diagram() As enumGraphics
    Set(ByVal Value As enumGraphics)
        m_diagram = Value
    End Set
End Property
''' <summary>
''' Builds the draw list for the screen or printer view selected by the Diagram property.
''' </summary>
Public Overrides Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)
' Nothing is drawn unless the window size passes Valid.
If Valid(xwindow, zwindow) Then
    xstart = xwindow * 0.03
    Select Case m_diagram
        Case enumGraphics.ePaintMain
            drawObjects.Clear()
            With cyraDex.Construction
                .Tvarsnitt.SetScale(0.8 * xwindow, 0.8 * zwindow)
                ' The section is centred horizontally at half the window width. It is shifted
                ' vertically by zmitt so that its middle lands at half the window height.
                xstart = 0.5 * xwindow : zstart = 0.5 * zwindow - .Tvarsnitt.zmitt
                .Tvarsnitt.Graphics(xstart, zstart, drawObjects)
            End With

        Case enumGraphics.eSection
            drawObjects.Clear()
            With cyraDex.Construction
                .Tvarsnitt.SetScale(0.8 * xwindow, 0.8 * zwindow)
                xstart = 0.5 * xwindow : zstart = 0.5 * zwindow - .Tvarsnitt.zmitt
                .Tvarsnitt.Graphics(xstart, zstart, drawObjects)
            End With

        ' For printing, only page 1 draws the cross-section, and the list is not cleared first.
        ' The items are therefore added to whatever the caller already put in drawObjects, and
        ' other page numbers draw nothing.
        Case enumGraphics.ePrinter
            Select Case pageNumber
                Case 1  ' tvärsnitt
                    With cyraDex.Construction
                        .Tvarsnitt.SetScale(0.8 * xwindow, 0.8 * zwindow)
                        xstart = 0.5 * xwindow : zstart = 0.5 * zwindow - .Tvarsnitt.zmitt
                        .Tvarsnitt.Graphics(xstart, zstart, drawObjects)
                    End With
            End Select
    End Select

End If
End Sub

End Class
