' Picks the drawing origin as fractions of the window size, and clears the object list first when
' a cross-section diagram or the first printed page begins.
Imports System.Collections.Generic

Public Class clsGraphics
	Inherits clsGraphics_bas

	' Contains the graphics class

	' Private variables
	Private xstart As Single = 10
	Private zstart As Single
	Private m_diagram As enumGraphics


	Public Overrides Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject), Optional ByVal clipboard As Boolean = False)
		' Create graphics

		If Not (Valid(xwindow, zwindow)) Then Return

		xstart = CSng(xwindow * 0.03)

		Select Case m_diagram
			Case enumGraphics.eTraSection
				drawObjects.Clear()
				xstart = CSng(xwindow * 0.05)
				zstart = CSng(zwindow * 0.45)
			'Skriver ut vid sidskifte
			Case enumGraphics.ePrinter
				' Only page 1 clears the list and moves the origin; later pages keep their objects
				' and zstart, with xstart at 3% of the width.
				Select Case pageNumber
					Case 1
						drawObjects.Clear()
						xstart = CSng(xwindow * 0.05)
						zstart = CSng(zwindow * 0.85)
				End Select
		End Select
	End Sub
End Class
