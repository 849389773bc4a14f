' Application object that holds the single clsEc220 construction and the recent-file list, and
' supplies the about-box text rows.
Option Strict Off
Option Explicit On

Public Class clscaeApp
    Inherits clscaeApp_bas


    Public Construction As clsEc220

    Public RecentFiles As clsRecentFiles

    Public Sub New()
        MyBase.New()

        Construction = New clsEc220
        RecentFiles = New clsRecentFiles
    End Sub

    ''' <summary>
    ''' Maps row r to text: row 0 is plain description, row 1 is a heading. Any other r returns
    ''' False and leaves szRad and bRubrik untouched.
    ''' </summary>
    Public Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean
        GetAboutText = True
        Select Case r
            Case 0 ' Beskrivning
                bRubrik = False
                szRad = "Program för dimensionering av olika typer av tvärsnitt belastade med moment och normalkraft. Resultat är erforderlig drag-, tryckarmering och effektiv höjd."
            Case 1 ' Teknisk beskrivning 
                bRubrik = True
                szRad = "Teknisk beskrivning"
            Case Else
                GetAboutText = False
        End Select

        Return GetAboutText
    End Function
End Class
