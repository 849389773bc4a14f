''' <summary>
''' Holds the application's cross-section check object and its recent-file list, both created in the
''' constructor, and supplies the about text one line at a time. A caller asks GetAboutText for
''' successive row numbers until it returns False. Even rows are body text and odd rows are
''' headings, so after the opening line the text reads as heading and body pairs.
''' </summary>
Public Class clscaeApp
    Inherits clscaeApp_bas

    Public Construction As clsEc301

    Public RecentFiles As clsRecentFiles

    ''' <summary>
    ''' Construction is created here, but its ec3 exists only after Construction.Initialize runs.
    ''' </summary>
    Public Sub New()
        Construction = New clsEc301
        ' Created together with Construction, so after New neither field is Nothing unless a
        ' caller replaces it, since both are public.
        RecentFiles = New clsRecentFiles
    End Sub

    ''' <summary>
    ''' Returns False for any r outside 0..12, so callers can step r from 0 until False. bRubrik
    ''' marks a line as a heading rather than body text.
    ''' </summary>
    Public Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean
        ' Starts as True so that every listed row reports success and only Case Else clears it.
        Dim bRet As Boolean = True
        Select Case r
            Case 0
                bRubrik = False
                szRad = "Program för analys av tvärsnitt enligt Ec3."
            Case 1
                bRubrik = True
                szRad = "Tvärsnittskontroll"
            Case 2
                bRubrik = False
                szRad = "Programmet beräknar utnyttjandegraden enligt Ec3 och redovisar den ekvation som ger den högsta utnyttjandegraden."
            Case 3
                bRubrik = True
                szRad = "Profildata"
            Case 4
                bRubrik = False
                szRad = "Data för profilerna är hämtade från Stålbyggnadsinstitutet hemsida www.sbi.se."
            Case 5
                bRubrik = True
                szRad = "Snittkrafter"
            Case 6
                bRubrik = False
                szRad = "Vid tvärsnittskontroll skall momentet vara 2:a ordningens moment och inkludera inverkan av godtagen krokighet."
            Case 7
                bRubrik = True
                szRad = "Bucklingsförhindrad"
            Case 8
                bRubrik = False
                szRad = "Detta innebär att programmet sätter tvärsnittklassen till 1."
            Case 9
                bRubrik = True
                szRad = "Stagningsavstånd"
            Case 10
                bRubrik = False
                szRad = "Avstånd mellan punkter där tryckt fläns är stagad."
            Case 11
                bRubrik = True
                szRad = "Knäcklängd"
            Case 12
                bRubrik = False
                szRad = "L är ekvivalent knäcklängd och det betyder att man tänker sig omräkning till Eulers 2:a knäckfall."
            ' For a row outside the range, szRad and bRubrik keep whatever the caller passed in,
            ' so the caller must not use them once False comes back.
            Case Else
                bRet = False
        End Select
        Return bRet
    End Function
End Class
