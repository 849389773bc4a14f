''' <summary>
''' Creates the single construction object and the recent-files list, and supplies the about text
''' one row at a time. GetAboutText returns False for any row number it does not know, so a caller
''' can request rows from 0 upward until it gets False. Odd rows are headings and even rows are body
''' text.
''' </summary>
Public Class clscaeApp
    Inherits clscaeApp_bas

    Public Construction As clsEc201
    Public RecentFiles As clsRecentFiles

    ''' <summary>
    ''' main calls Initialize and Modifierad on this construction right after it is created.
    ''' </summary>
    Public Sub New()
        Construction = New clsEc201

        RecentFiles = New clsRecentFiles
    End Sub

    ''' <summary>
    ''' For example, r = 1 gives a heading with bRubrik True; r = 7 returns False and leaves szRad
    ''' and bRubrik unchanged.
    ''' </summary>
    Public Overloads Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean
        Dim ret As Boolean = True

        Select Case r
            Case 0
                bRubrik = False
                szRad = "Program för dimensionering av olika typer av tvärsnitt belastade " &
                  "med moment och normalkraft. Resultat är erforderlig drag-, tryckarmering " &
                  "och effektiv höjd."
            Case 1
                bRubrik = True
                szRad = "Teknisk beskrivning"
            Case 2
                bRubrik = False
                szRad = "Programmet ställer upp två jämviktsekvationer dels en för momentjämvikt" &
                  " som bestämmer neutrallagrets läge dels en för kraftjämvikt som bestämmer " &
                  "erforderlig mängd dragarmering. Betongparametrarna ALPHA och BETA bestäms " &
                  "genom att dela upp tvärsnittet i ett stort antal delytor där varje delytas " &
                  "bidrag summeras. Vid summeringen beräknas töjning för varje delyta vilket med " &
                  "hjälp av arbetskurvan ger aktuell betongspänning. Tryckarmering läggs in när " &
                  "det inte uppstår flytning i dragarmeringen."
            Case 3
                bRubrik = True
                szRad = "Armeringens inläggning"
            Case 4
                bRubrik = False
                szRad = "Programmet följer de anvisningar som finns i Ec2 kap. 9.2 beträffande " &
                  "armeringens placering och gjutluckor. Programmet avrundar täckskiktet till " &
                  "närmaste större täckskikt enligt följande tabell 10, 15, 20, 25, 30, 40, 50, " &
                  "60 mm, etc. Antal armeringslager får inte överstiga 10 stycken"
            Case 5
                bRubrik = True
                szRad = "Arbetskurva betong"

            Case 6
                bRubrik = False
                szRad = "Som arbetskurva för betongen används den som är redovisad i Ec2 FIG 3.2."

            Case Else
                ret = False
        End Select

        Return ret
    End Function

End Class
