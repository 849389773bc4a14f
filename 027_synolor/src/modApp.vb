''' <summary>
''' Starts the application and defines the app object, its about text, and the calculation and
''' report steps for a continuous beam. main sets the element type on the shared cyraDex object and
''' shows the main form modally, so main returns only when that form closes. clsCalc runs the
''' section checks on cyraDex.Construction in two modes and, for floor beams, CalcSvikt. Report then
''' prints statics, normal forces and deflection depending on m_ReportType.
''' </summary>
Public Module basCyraDex
    ''' <summary>
    ''' Created with the module; every class here reaches the beam, the document and the settings
    ''' through this one instance.
    ''' </summary>
    Public cyraDex As New clscaeApp
    Public frm As frmMain
    Public Const visaPelare As Boolean = False
    <STAThread>
    Sub main()
        Application.EnableVisualStyles()
        ' Set before frmMain is constructed.
        cyraDex.Construction.ElementTyp = enumElement.eTraElement
        frm = New frmMain
        frm.ShowDialog()
    End Sub
End Module
Public Class clscaeApp
    Inherits clscaeApp_bas

    Sub New()
        Construction = New clsBeam(enumSectionType.eTra)
        RecentFiles = New clsRecentFiles
        Tal = New clsFlyttal
    End Sub
    ''' <summary>
    ''' Shadows hides the same-named base members only when accessed through clscaeApp; code typed
    ''' as clscaeApp_bas still sees the base members.
    ''' </summary>
    Public Shadows Construction As clsBeam 'Kontinuerlig balk
    Public Shadows RecentFiles As clsRecentFiles
    Public Shadows Tal As clsFlyttal

    ''' <summary>
    ''' Returns one paragraph per index r from 0 to 13, with bRubrik marking headings. Any other r
    ''' returns False and leaves both ByRef arguments untouched, which gives a caller a stop
    ''' condition.
    ''' </summary>
    Public Function GetAboutText(r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean
        Dim bRet As Boolean = True
        'Denna sak ska finnas i varje modul. .Construction måste överdefineras.
        Select Case r
            Case 0
                bRubrik = False
                szRad = "Programmet kontrollerar om lasteffekten E är mindre än bärförmågan R för takbalk eller bjälklag."
            Case 1
                bRubrik = True : szRad = "Teknisk beskrivning"
            Case 2
                bRubrik = True : szRad = "Kontroll i brottgränstillstånd"
            Case 3
                bRubrik = False
                szRad = "Lasteffekt E (Böjning, tryck, böjning + tryck, skjuvning), och bärförmåga R beräknas. Kvoten E/R redovisas. Knäckning tas hänsyn till vid tryck. Vippning tas ej hänsyn till vid böjning (Inskärning i balk tas ej hänsyn till vid skjuvning). Vid beräkning av S används rutiner i synolorEc110 kontinuerlig balk statik."
            Case 4
                bRubrik = True : szRad = "Lasteffekt E"
            Case 5
                bRubrik = False : szRad = "Moment, tvärkraft och normalkraft beräknas i 11 snitt i aktuell konstruktion. Även maximala snittkrafter bestäms."
            Case 6
                bRubrik = True : szRad = "Takbalk"
            Case 7
                bRubrik = False
                szRad = "Programmet hanterar takbalk, bestående av en kontinuerlig (rak) balk, med eller utan konsol." & vbCrLf &
                    "Egenvikt och snölast ger permanent resp. variabel jämt utbredd last. " & vbCrLf &
                    "Lutar takbalken ger snölasten även en variabel normalkraft. Vindlast ger ett variabelt vindsug, som kan dimensionera upplag."
            Case 8
                bRubrik = True : szRad = "Bjälklag"
            Case 9
                bRubrik = False : szRad = "Programmet kan hantera bjälklag som består av kontinuerliga balkar. Nyttig last ger en variabel (fri och bunden andel) jämt utbredd last, MExd och VEd beräknas."
            Case 10
                bRubrik = True : szRad = "Bärförmåga R"
            Case 11
                bRubrik = False : szRad = "Bärförmågan beräknas enligt Ec5."
            Case 12
                bRubrik = True : szRad = "Kontroll i brukgränstillstånd"
            Case 13
                bRubrik = False
                szRad = "Kontroll av utböjning görs i detta tillstånd." & vbCrLf &
                    "a: Utböjningen beräknas och redovisas för dimensionerande laster i brukgränstillstånd." & vbCrLf &
                    "b: Utböjning för den dimensionerande kortvariga punktlasten 1.0 kN beräknas för bjälklag. Bjälken antas uppbära hela punktlasten. Samverkan mellan bjälkar och golvbräder (golvskiva) tas hänsyn till genom att användaren matar in en faktor ksamv. Tillåten nedböjning är 1.5 mm, se EKS 7."
            Case Else
                bRet = False
        End Select
        Return bRet
    End Function

End Class

Public Class clsCalc
    Inherits clsCalc_base
    Sub New()
    End Sub

    Public Overrides Sub Calc()
        Analys()
    End Sub

    Public Sub Analys()
        ' Modes 1 and 2 run in this order, each over the load combinations given by SLS_base_1 and
        ' the ULS_from_base_1 to ULS_too_base_1 range.
        cyraDex.Construction.Section.Calc(1, m_Alpha, clsLoadCombFile.SLS_base_1, clsLoadCombFile.ULS_from_base_1, clsLoadCombFile.ULS_too_base_1) 'ULS
        cyraDex.Construction.Section.Calc(2, m_Alpha, clsLoadCombFile.SLS_base_1, clsLoadCombFile.ULS_from_base_1, clsLoadCombFile.ULS_too_base_1) 'SLS
        ' Only floor beams get CalcSvikt, fed with the span lengths and the spacing count of the
        ' floor load.
        If cyraDex.Construction.Load.BeamLoadTypes = enumBeamLoadTypes.FloorBeam Then
            cyraDex.Construction.Section.CalcSvikt(cyraDex.Construction.NodeList.FaltLengder, cyraDex.Construction.Load.Floor.Delning.num)
        End If
    End Sub
    Public Sub Report()
        ' Report types other than these three print nothing. eRapport and eTraRapport both compute
        ' mode 4 before ReportDef; eRapport also prints statics and starts a new page first.
        Select Case m_ReportType
            Case enumReportType.eRapport
                cyraDex.Construction.StatikUtskrift(False)
                cyraDex.Doc.MakeNewPage()
                cyraDex.Construction.Section.Calc(4, m_Alpha, clsLoadCombFile.SLS_base_1, clsLoadCombFile.ULS_from_base_1, clsLoadCombFile.ULS_too_base_1) 'Normalkrafter
                ReportDef()
            Case enumReportType.eStatikRapport
                cyraDex.Construction.StatikUtskrift(False)
            Case enumReportType.eTraRapport 'C2.6 Måste finnas, annars blir utskriften bara en sida, delvis p.g.a. def. av rouhöjd  
                cyraDex.Construction.Section.Calc(4, m_Alpha, clsLoadCombFile.SLS_base_1, clsLoadCombFile.ULS_from_base_1, clsLoadCombFile.ULS_too_base_1) 'Normalkrafter
                ReportDef()
        End Select
    End Sub

    Public Sub ReportDef()
        Dim buf(2) As Single
        Dim Rubrik As String() = New String() {"Nedböjning, ",
                  "Nedböjning                      --.-  mm = L/---         ",
                  "Svikt för 1.0 kN Punktlast      --.-  mm  <1.5           "}
        cyraDex.Doc.AddRows(2) : cyraDex.Doc.AddText(Rubrik(0) & clsLoadCombFile.SLS_Text & "@")
        ' Deflection in mm and the L ratio are placed at tab columns 33 and 46 on the template
        ' text.
        cyraDex.Doc.AddRows(1) : cyraDex.Doc.AddWrite({"A", "T33", "F5.1", "T46", "F4.0"}, Rubrik(1), clsDeflection.mm, clsDeflection.RelValue)
        ' The point-load row appears only when visaEfP1KN is set; u is multiplied by 1000 to give
        ' mm.
        If cyraDex.Construction.visaEfP1KN Then
            cyraDex.Doc.AddWrite({"A", "T33", "F5.1"}, Rubrik(2), cyraDex.Construction.Section.u * 1000)
        End If
    End Sub
End Class
