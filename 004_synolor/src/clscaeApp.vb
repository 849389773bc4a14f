''' <summary>
''' Application object that owns the construction being calculated and the recent-file list, and
''' supplies the about text one row per index, so a caller can loop on the index until it gets
''' False.
''' </summary>
Public Class clscaeApp
    Inherits clscaeApp_bas

    Public Construction As clsEc207
    Public RecentFiles As clsRecentFiles

    Public Sub New()
        Construction = New clsEc207

        RecentFiles = New clsRecentFiles
    End Sub

    ''' <summary>
    ''' Returns one row of the about text per index r, with bRubrik True for heading rows. Any index
    ''' outside 0 to 4 returns False, so a caller can loop from 0 until False.
    ''' </summary>
    Public Overloads Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean
        ' Starts True so every listed case returns True; only Case Else clears it, and that False
        ' is the caller's signal to stop.
        Dim ret As Boolean = True

        ' Paragraphs and headings alternate: rows 0, 2 and 4 are paragraphs, rows 1 and 3 are
        ' headings, so a loop from 0 gives a paragraph, then heading and paragraph twice, and
        ' stops at 5.
        Select Case r
            Case 0
                bRubrik = False
                ' Each row is one paragraph of Swedish text, with its pieces joined by & across
                ' the source lines.
                szRad = "Program för dimensionering av skjuvarmering i ett betongtvärsnitt belastat " &
                  "med tvärkraft, moment och normalkraft enligt Ec2 avsnitt 6.2. Resultat är " &
                  "betongens och byglarnas tvärkraftskapacitet, erforderlig bygelarea, största " &
                  "bygelavstånd och dragkraftskurvans förskjutning."
            Case 1
                bRubrik = True
                szRad = "Teknisk beskrivning"
            Case 2
                bRubrik = False
                szRad = "Tvärkraftskapaciteten utan skjuvarmering VRd,c beräknas enligt Ec2 6.2.2 " &
                  "ur dragarmeringens area, den effektiva höjden och normalkraften. Bidraget från " &
                  "variabel balkhöjd Vi=ki*MEd/d och reduktionen nära upplag beta beaktas. " &
                  "Överskrider tvärkraften VRd,c bestäms bygelarean enligt Ec2 6.2.3 med " &
                  "trycksträvans lutning teta och bygellutningen alpha, kontrollerat mot " &
                  "trycksträvans kapacitet VRd,max."
            Case 3
                bRubrik = True
                szRad = "Byglar och förskjutning"
            Case 4
                bRubrik = False
                szRad = "Bygelarean är minst minimiarmeringen enligt Ec2 9.2.2 och bygelavståndet " &
                  "högst 0,75d(1+cot alpha) och 1,5d. Dragkraftskurvans förskjutning " &
                  "al=0,9d(cot teta - cot alpha) begränsas till 1,2d."

            ' szRad and bRubrik are not assigned here and keep whatever the caller passed, so they
            ' mean nothing once False is returned.
            Case Else
                ret = False
        End Select

        Return ret
    End Function

End Class
