Public Class clscaeApp
	Inherits clscaeApp_bas

	' Contains the class with public fields, methods and properties

	Public Construction As New clsEc501
	Public RecentFiles As New clsRecentFiles

	''' <summary>
	''' Rows 0 to 8 exist; any other r returns False and leaves szRad and bRubrik unchanged. bRubrik
	''' marks heading rows, so each heading is followed by its body text at the next index.
	''' </summary>
	Public Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean
		' Following code is specific to the application to fill the about dialog
		' with the ability to print as well as showing it on screen.

		' Texts visible on screen and printer
		GetAboutText = True

		' The same text is used for both screen and print.
		Select Case r

			Case 0
				bRubrik = False
				szRad = "Program för analys av tvärsnitt enligt Ec5."
			Case 1
				bRubrik = True
				szRad = "Tvärsnittskontroll"
			Case 2
				bRubrik = False
				szRad = "Programmet beräknar utnyttjandegraden enligt Ec5 och redovisar den ekvation som ger den högsta utnyttjandegraden."
			Case 3
				bRubrik = True
				szRad = "Snittkrafter"

			Case 4
				bRubrik = False
				szRad = "Vid tvärsnittskontroll skall momentet vara 2:a ordningens moment och inkludera inverkan av godtagen krokighet."
			Case 5
				bRubrik = True
				szRad = "Stagningsavstånd"
			Case 6
				bRubrik = False
				szRad = "Avstånd mellan punkter där tryckt fläns är stagad."
			Case 7
				bRubrik = True
				szRad = "Knäcklängd"
			Case 8
				bRubrik = False
				szRad = "L är ekvivalent knäcklängd och det betyder att man tänker sig omräkning till Eulers 2:a knäckfall."
			Case Else
				GetAboutText = False

		End Select
		Return GetAboutText
	End Function

End Class
