''' <summary>
''' Application object built on clscaeApp_bas that owns a Construction object and a RecentFiles
''' object and serves the About text one numbered row at a time.
''' </summary>
Public Class clscaeApp
    Inherits clscaeApp_bas

    ''' <summary>
    ''' Created together with the app, so the Initiera call in main runs on this instance.
    ''' </summary>
    Public Construction As New clsEc241
    Public RecentFiles As New clsRecentFiles
    ''' <summary>
    ''' The caller asks for rows r = 0, 1, 2 and so on, and stops at the first False; each call sets
    ''' szRad to the row and bRubrik to True for headings. After row 0, rows alternate heading and
    ''' body up to 12, and an r outside 0..12 returns False with both outputs left as passed in.
    ''' </summary>
    Public Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean

        Dim ret As Boolean = True

        ' Pålfundament med liten utsträckning
        ' -----------------------------------

        Select Case r

            ' Row 0 is the title and is not flagged as a heading.
            Case 0
                bRubrik = False
                szRad = "Pålfundament med liten utsträckning"
            Case 1
                bRubrik = True
                szRad = "Teknisk beskrivning"

            Case 2
                bRubrik = False
                ' A single row can hold several paragraphs joined by vbCrLf.
                szRad = "Förutsättning är att fundamentets bredd är liten i förhållande tjockleken, så att konstruktionen kan beräknas som en konsol med sneda trycksträvor i 45 graders vinkel." & vbCrLf & "Endast kvadratiska pelare kan beräknas. Vid rektangulära pelare väljs lämpligen det största måttet vid beräkningen. Vid runda pelare får konstruktören själv räkna om dessa till kvadratiska."

            Case 3
                bRubrik = True
                szRad = "Täckskikt"

            Case 4
                bRubrik = False
                szRad = "Angivet täckskikt avser det täckskikt som skall vara mellan ök påle och armeringen."


            Case 5
                bRubrik = True
                szRad = "Brottgränstillstånd"

            Case 6
                bRubrik = False
                szRad = "Konstruktören ser till att beräknad förankringslängd uppfylls vid inläggningen av armeringen."


            Case 7
                bRubrik = True
                szRad = "Spjälkning vid pelaren"

            Case 8
                bRubrik = False
                szRad = "Vid beräkning av spjälkning konstaterar bara programmet om det råder risk för spjälkning eller inte. Om det finns risk att spjälkning uppstår får konstruktören själv beakta detta."

            Case 9
                bRubrik = True
                szRad = "Avstånd för pålar"

            Case 10
                bRubrik = False
                szRad = "Felslagningsmarginal om 100 mm är inkluderad i beräkningen. Ingjutningsdjup och ingjutningsavstånd får konstruktören själv se till vara tillräckligt."

            Case 11
                bRubrik = True
                szRad = "Bruksgränstillstånd"
            Case 12
                bRubrik = False
                szRad = "I bruksgränstillstånd beräknas fundamentet utefter långtidslastandelen av brukslasten. Vid beräkning i bruksgränstillstånd är fundamentets egentyng medräknad i lasten. Vid beräkning av sprickbildning har koefficienten, v, som beaktar den dragna betongens medverkan mellan sprickorna antagits till 1. Detta medför en liten överdimensionering, men är alltid på den säkra sidan."
            ' Ends the list without setting either output.
            Case Else
                ret = False
        End Select

        GetAboutText = ret

    End Function

End Class
