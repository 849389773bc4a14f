''' <summary>
''' Supplies the application object, which extends clscaeApp_bas, holds one instance each of
''' clsEc120, clsRecentFiles and clsFlyttal, and serves the About text one row at a time. A caller
''' asks GetAboutText for rows 0, 1, 2 and so on, getting each row's Swedish text and whether it is
''' a heading, and stops at the first row that returns False.
''' </summary>
Public Class clscaeApp
   Inherits clscaeApp_bas
   ''' <summary>
   ''' These three fields are created along with the object, so they start non-Nothing, but as
   ''' public fields any caller can replace them.
   ''' </summary>
   Public Construction As New clsEc120
   Public RecentFiles As New clsRecentFiles
   Public Tal As New clsFlyttal

   ''' <summary>
   ''' r selects a row from 0 to 14. Odd rows 1 to 13 are headings and even rows 0 to 14 are body
   ''' text, so bRubrik alternates False, True, False and so on.
   ''' </summary>
   Public Function GetAboutText(r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean
      ' Starts as True so each matched row reports success, and only the Case Else branch sets it
      ' to False.
      Dim functionReturnValue As Boolean = True
      Select Case r
         Case 0
            bRubrik = False
            szRad = "Program för statisk analys av kontinuerliga balkar med mycket enkel indatahantering, och mycket kortfattad resultatutskrift."
            Exit Select
         Case 1
            bRubrik = True
            szRad = "Teknisk beskrivning"
            Exit Select
         Case 2
            bRubrik = False
            szRad = "Programmet använder rutiner för analys av plana ramar enligt förskjutningsmetod. Detta innebär att man enkelt kan simulera inspänningar i pelare och fjädrande upplag som tex tvärbalkar. Vid användande av denna typ av metod ställer man upp ett ekvationssytem där vänsterledet innehåller de geometriska sambanden medan högerledet innehåller lastpåverkan på konstruktionen."
            Exit Select
         Case 3
            bRubrik = True
            szRad = "Begränsningar"
            Exit Select
         Case 4
            bRubrik = False
            ' This one row holds four lines joined with vbCrLf, so the display must handle
            ' embedded line breaks. The limits appear only as text here.
            szRad = "Max antal stänger=120 st." & vbCrLf & "Max antal knutar=100 st." & vbCrLf & "Max antal krafter=50 st." & vbCrLf & "Max antal högerled=150 st."
            Exit Select
         Case 5
            bRubrik = True
            szRad = "Lastgenerering"
            Exit Select
         Case 6
            bRubrik = False
            szRad = "Vid lastgenereringen måste dels beaktas hur lasterna är placerade på bärverket dels hur många typer av laster det finns och om de är rörliga. Utifrån detta genereras en lasttabell som beskriver hur högerledet skall byggas upp och hur många högerled man får."
            Exit Select
         Case 7
            bRubrik = True
            szRad = "Ram"
            Exit Select
         Case 8
            bRubrik = False
            szRad = "Vid uppställning och lösning av ekvationssystemet användes generella rutiner för ramberäkningar. Eftersom högerledet växer med antalet stänger och antalet fria laster kan det inträffa att programmet ej klarar att lösa ekvationen."
            Exit Select
         Case 9
            bRubrik = True
            szRad = "Beräkning av dimensionernade storheter"
            Exit Select
         Case 10
            bRubrik = False
            szRad = "För varje lastkombination beräknas dimensionerande stödmoment, tvärkrafter och stödmomenten för max / min fältmoment."
            Exit Select
         Case 11
            bRubrik = True
            szRad = "Beräkning av fältmoment"
            Exit Select
         Case 12
            bRubrik = False
            szRad = "Fältmomenten beräknas för sammanställda stödmoment och med beaktande av laster mellan knutar."
            Exit Select
         Case 13
            bRubrik = True
            szRad = "Beräkning av nedböjning"
            Exit Select
         Case 14
            bRubrik = False
            szRad = "Nedböjningar och rotationer beräknas med areamomentmetoden."
            Exit Select
         ' Any r below 0 or above 14 returns False and leaves szRad and bRubrik exactly as the
         ' caller passed them.
         Case Else
            functionReturnValue = False
      End Select
      Return functionReturnValue
   End Function
End Class
