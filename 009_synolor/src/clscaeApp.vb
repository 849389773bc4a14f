Imports VB = Microsoft.VisualBasic
''' <summary>
''' Application object that owns the construction model and the recent-file list; reached through
''' the global cyraDex.
''' </summary>
Public Class clscaeApp : Inherits clscaeApp_bas
    '*--------------------------------------------------------*
    '* cae, Computer Aided Engineering                        *
    '* cae-objekt innehåller all indataparametrar och data som*
    '* tillgängligförmål och maskinvaruberoende funktioner    *
    '*--------------------------------------------------------*
    '** Publik data **
    Public Construction As clsEc710

    Public RecentFiles As clsRecentFiles

    Public Sub New()
        Construction = New clsEc710
        RecentFiles = New clsRecentFiles
    End Sub

    ''' <summary>
    ''' Returns one About-text row per index r, starting at 0; bRubrik marks heading rows. Past the
    ''' last row it returns False and leaves szRad and bRubrik unchanged, so callers can loop until
    ''' False.
    ''' </summary>
    Public Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean
        Dim bRC As Boolean = True


        Select Case r
            Case 0
                bRubrik = False
                szRad = "Programmet beräknar snittkrafter och grundtryck för en vinkelstödmur enligt Eurocode."
            Case 1
                bRubrik = True
                szRad = "Armeringsdimensionering"
            Case 2
                bRubrik = False
                szRad = "Genom att använda sig av ConcreteDesigner kan armeringen dimensioneras, överföringen av snittkrafter sker vi Excel."
            Case 3
                bRubrik = True
                szRad = "Grundtryck"
            Case 4
                bRubrik = False
                szRad = "Bärförmågan beräkna med allmänna bärighetsekevationen."

            Case Else
                bRC = False
        End Select
        GetAboutText = bRC
    End Function

End Class
