''' <summary>
''' Holds the application-wide state for the pile-group program: the Construction model (clsEc702),
''' which the constructor initializes once, and the recent-files list. It also supplies the
''' about-box text one paragraph at a time. GetAboutText takes an index r, sets szRad to the text,
''' and sets bRubrik to True for a heading. It returns True for indexes 0 to 11. For any other
''' index, negative ones included, it returns False and leaves both ByRef arguments as they were. A
''' caller can therefore step r up from 0 until it gets False.
''' </summary>
Public Class clscaeApp
    Inherits clscaeApp_bas
    ''' <summary>
    ''' Created together with the instance, so the constructor can call Initialize on it before any
    ''' other code reads it.
    ''' </summary>
    Public Construction As New clsEc702
    Public RecentFiles As New clsRecentFiles
    Sub New()
        ' Runs once per clscaeApp, before anything outside can reach Construction.
        Construction.Initialize()
    End Sub

    ''' <summary>
    ''' Headings and body text do not strictly alternate: indexes 5 and 6 are both headings, so the
    ''' caller must use bRubrik for each row rather than the parity of r.
    ''' </summary>
    Public Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean
        GetAboutText = True
        Select Case r
            Case 0
                bRubrik = False
                szRad = "Program för statisk analys av pålgrupper. Resultatet omfattar pålgruppens förskjutningar och pålarnas krafter."
            Case 1
                bRubrik = True
                szRad = "Teknisk beskrivning"
            Case 2
                bRubrik = False
                ' The text mixes vbCrLf and Chr(13) & Chr(10). Both give the same CR LF pair, so
                ' the list items break exactly like the lines before them.
                szRad = "Vid uppställning och lösning av ekvationssystemet användes generella rutiner för pålgruppsberäkningar. " & _
                    "Pålgruppen måste vara stabil, fysiskt såväl som matematiskt. Det betyder att ingen yttre kraft får " & _
                    "kunna förorsaka en stor rörelse hos plinten. En pålgrupp med enbart vertikala pålar utan sidomostånd uppfyller " & _
                    "exempelvis inte detta stabilitetskriterium. " & vbCrLf & _
                    "Vid beräkning kan hänsyn tas till jordens sidomotstånd och pålarnas inspänning i plinten vilket innebär följande fördelar." & vbCrLf & _
                    "- att färre antal pålar krävs vid projektering." & Chr(13) & Chr(10) & _
                    "- att behovet av kompletteringspålning minskar." & Chr(13) & Chr(10) & _
                    "- att vertikala pålar, exempelvis grävpålar med stor diameter kan utnyttjas vid pålplintar belastade med horisontalkrafter." & Chr(13) & Chr(10) & _
                    "- att inspänningsgraden för överbyggnaden vid plintens  överkant ökar."
            Case 3
                bRubrik = True
                szRad = "Beräkningsmetod"
            Case 4
                bRubrik = False
                ' The numbered steps are joined with vbCrLf, so each step starts on its own line
                ' in the about box.
                szRad = "" & _
                    "Programmet använder en direkt styvhetsmetod. Beräkningsgången är i korthet följande :" & vbCrLf & _
                            "1. Beräkna styvheten för en påle vid pålskallen med avseende på translationer och rotationer." & vbCrLf & _
                            "2. Transformera styvheten till ett koordinatsystem som är parallellt med plintens system." & vbCrLf & _
                            "3. Upprepa för varje påle." & vbCrLf & _
                            "4. Påför de yttre lasterna. Beräkna rörelser och rotationer motsvarande plintens styvhet." & vbCrLf & _
                            "5. Beräkna motsvarande rörelser och rotationer hos respektive pålskalle." & vbCrLf & _
                            "6. Beräkna motsvarande krafter och moment i pålen vid pålskallen."
            Case 5
                bRubrik = True
                szRad = "Definitioner"
            Case 6
                bRubrik = True
                szRad = "Lastkombination:"
            Case 7
                bRubrik = False
                szRad = "Laster som kan uppträda samtidigt sätts ihop till lastkombinationer."
            Case 8
                bRubrik = True
                szRad = "Bäddmodul:"
            Case 9
                bRubrik = False
                szRad = "Bäddmodulen k definieras som det tryck mot jorden som ger rörelsen ett i det tryckta snittet vilket kan uttryckas p = ky där p = trycket mot jorden och y = tvärsnittets sidoförskjutning. Med bäddmodul avses dock i detta sammanhang produkten kd där d är pålens diameter."
            Case 10
                bRubrik = True
                szRad = "Lastdata:"
            Case 11
                bRubrik = False
                szRad = "Origo placeras i pålavskärningsplanet. Krafterna Px och Py är påförda horisontalkrafter, " & _
                    "kraften Pz är vertikal belastning. Böjmomentet kring horisontalaxlarna betecknas Mx samt My. Vridmomentet kring vertikalaxeln genom origo betecknas Mz."

            ' This is the end marker: no text is assigned, so szRad and bRubrik keep whatever the
            ' caller passed in.
            Case Else
                GetAboutText = False
        End Select

    End Function

End Class
