' Application object that owns the current construction data and the recent-files list, both
' created in the constructor. It also supplies the About dialog text row by row. GetAboutText
' fills one text row and a heading flag for each index from 0 to 8, and returns False for any
' other index.
Option Strict Off
Option Explicit On
Public Class clscaeApp
	Inherits clscaeApp_bas

	Public Construction As clsEc712
	Public RecentFiles As clsRecentFiles

	Sub New()
		Construction = New clsEc712
		RecentFiles = New clsRecentFiles
	End Sub

#Region "Help- Om-Text"
	''' <summary>
	''' A caller can ask for rows from 0 upward until the result is False. bRubrik marks heading
	''' rows, which carry a short title, while the other rows carry body text joined with vbCrLf.
	''' </summary>
	Public Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean

		GetAboutText = True

		Select Case r
			Case 0
				bRubrik = False
				szRad = "Program för statisk analys av grundplattor. Programmet beräknar grundtryck, glidning och sättning."
			Case 1
				bRubrik = True
				szRad = "Teknisk beskrivning"
			Case 2
				bRubrik = False
				szRad = "För varje jordskikt som användaren matar in sker en beräkning enligt följande:" & vbCrLf
				szRad = szRad & "- Aktuell yta beräknas med 2:1 metoden" & vbCrLf
				szRad = szRad & "- Grundtryck av fyllning och betongplatta beräknas." & vbCrLf
				szRad = szRad & "- Grundtryck av lasten beräknas." & vbCrLf
				szRad = szRad & "- Grundtryck av ovanförliggande jordlager beräknas." & vbCrLf
				szRad = szRad & "- Allmänna bärighetsformeln används."
			Case 3
				bRubrik = True
				szRad = "Indata"
			Case 4
				bRubrik = False
				szRad = "Laster angriper i uk platta." & vbCrLf
				szRad = szRad & "Grundvattennivån anges positiv nedåt från uk platta." & vbCrLf
				szRad = szRad & "Höjd på jordfyllning anges från uk platta." & vbCrLf
				szRad = szRad & "Längden på pelaren anges ifrån ök platta."
			Case 5
				bRubrik = True
				szRad = "Beteckningar"
			Case 6
				bRubrik = False
				szRad = "Ym = partialkoefficient för materialegenskap" & vbCrLf
				szRad = szRad & "Yrd = partialkoefficient som beaktar främst osäkerheten i beräkningsmodellen" & vbCrLf
				szRad = szRad & "fi = inre friktionsvinkel" & vbCrLf
				szRad = szRad & "c = skjuvhållfasthet" & vbCrLf
				szRad = szRad & "E = elasticitetsmodul"
			Case 7
				bRubrik = True
				szRad = "Tunghet"
			Case 8
				bRubrik = False
				szRad = "över gvy = torr tunghet" & vbCrLf
				szRad = szRad & "under gvy = tunghet i vattenmättat tillstånd, ej att förväxla med effektiv tunghet"
			' Past row 8, szRad and bRubrik are left unchanged; only the return value signals the
			' end.
			Case Else
				GetAboutText = False
		End Select
	End Function
#End Region

End Class
