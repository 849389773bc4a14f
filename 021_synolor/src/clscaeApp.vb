' Application object that builds a clsEc102 construction and a recent-files list in New.
' GetAboutText supplies the about and help text one row at a time by index.
Option Strict Off
Option Explicit On
Public Class clscaeApp
	Inherits clscaeApp_bas

	Public Construction As clsEc102
	Public RecentFiles As clsRecentFiles

	Sub New()
		Construction = New clsEc102
		RecentFiles = New clsRecentFiles
	End Sub

#Region "Help- Om-Text"
	''' <summary>
	''' Returns one help row per index r from 0 to 4 and False for any other r, so rows can be read
	''' until False. bRubrik marks the headings, rows 1 and 3.
	''' </summary>
	Public Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean

		' The default is True, so each listed case succeeds. Only Case Else changes the result.
		GetAboutText = True

		Select Case r
			Case 0
				bRubrik = False
				szRad = "Program för lastkombinering av lasteffekter vid grundläggning av brostöd. Programmet kombinerar lasteffekterna enligt lastkombinationerna för broar och ger dimensionerande lasteffekter i valt snitt."
			Case 1
				bRubrik = True
				szRad = "Teknisk beskrivning"
			Case 2
				bRubrik = False
				' Row 2 joins five lines with vbCrLf into a single string, so one row can span
				' several displayed lines.
				szRad = "- Laster ovanför snittets plushöjd förs ned till snittet med hävarmen från snittet till lastens plushöjd." & vbCrLf
				szRad = szRad & "- Lagerfriktionen beräknas ur lagertyp, antal lager och PTFE-area, eller sätts till 5 %." & vbCrLf
				szRad = szRad & "- Snedställning och oavsiktlig excentricitet enligt Eurocode 2 avsnitt 5.2." & vbCrLf
				szRad = szRad & "- Tilläggsmoment enligt andra ordningens teori enligt valt alternativ." & vbCrLf
				szRad = szRad & "- Grundtryck och snittkrafter i bottenplattan."
			Case 3
				bRubrik = True
				szRad = "Indata"
			Case 4
				bRubrik = False
				szRad = "Lasteffekterna anges per last med plushöjd, Px, Mx, Py, My, Pz och Mz, eller läses från en csv-fil eller en resultatfil. Lastkombinationsfaktorerna kan kopplas till en csv-fil."
			Case Else
				' szRad and bRubrik are left unassigned here, so the caller keeps whatever values
				' it passed in.
				GetAboutText = False
		End Select
	End Function
#End Region

End Class
