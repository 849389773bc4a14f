''' <summary>
''' Application object that adds a clsEc225 calculation and a recent-files list to the base
''' clscaeApp_bas, and supplies the program's about text. A caller can step r upward from 0 and call
''' GetAboutText for each value. Each call fills one paragraph into szRad, sets bRubrik to tell a
''' heading from body text, and returns True. Once r passes 12 the call returns False. The
''' paragraphs describe the analysis: moment and force equilibrium, summation over many sub-areas of
''' the section, reinforcement placement, the concrete stress-strain curve, and crack spacing and
''' width.
''' </summary>
Public Class clscaeApp
    Inherits clscaeApp_bas


#Region "PUblic procedures"
    Public Construction As New clsEc225

    Public RecentFiles As New clsRecentFiles

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Body text and headings alternate: even r gives body text and odd r gives a heading. For
    ''' example, r = 3 gives a heading and r = 12 the last paragraph. r = 13 returns False and
    ''' leaves szRad and bRubrik unchanged.
    ''' </summary>
    Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean
        GetAboutText = True
        Select Case r
            Case 0
                bRubrik = False
                szRad = "Rutin för analysera olika typer av tvärsnitt belastade med moment och normalkraft. Resultat är utnyttjandegrad, spänningar och sprickvidder."
                '/***************************************************************************/
            Case 1
                bRubrik = True
                szRad = "Teknisk beskrivning"
                '/***************************************************************************/
            Case 2
                bRubrik = False
                szRad = "Programmet ställer upp två jämviktsekvationer; dels en för momentjämvikt som bestämmer neutrallagrets läge, dels en för kraftjämvikt som bestämmer erforderlig mängd dragarmering. Betongparametrarna ALPHA och BETA bestäms genom att dela upp tvärsnittet i ett stort antal delytor, där varje delytas bidrag summeras. Vid summeringen beräknas töjning för varje delyta, vilket med hjälp av arbetskurvan ger aktuell betongspänning."
                '/***************************************************************************/
            Case 3
                bRubrik = True
                szRad = "Armeringens inläggning"
                '/***************************************************************************/
            Case 4
                bRubrik = False
                szRad = "Programmet följer de anvisningar som finns i Ec2 kap. 9.2 beträffande armeringens placering och gjutluckor. Programmet avrundar täckskiktet till närmaste större täckskikt enligt följande tabell 10, 15, 20, 25, 30, 40, 50, 60 mm, etc. Antal armeringslager får inte överstiga 10 stycken"
                '/***************************************************************************/
            Case 5
                bRubrik = True
                szRad = "Arbetskurva betong"
                '/***************************************************************************/
            Case 6
                bRubrik = False
                szRad = "Som arbetskurva för betongen används den som är redovisad i Ec2 FIG 3.2."
                '/***************************************************************************/
            Case 7
                bRubrik = True
                szRad = "Sprickanalys"
                '/***************************************************************************/
            Case 8
                bRubrik = False
                szRad = "Beräkningsmetoden följer de anvisningar som finns i Ec2 7.3.4"
                '/***************************************************************************/
            Case 9
                bRubrik = True
                szRad = "Beräkning av maximalt sprickavstånd"
                '/***************************************************************************/
            Case 10
                bRubrik = False
                szRad = "Utföres enligt Ec2 7.3.4 (7.11)."
                '/***************************************************************************/
            Case 11
                bRubrik = True
                szRad = "Beräkning av sprickbredd"
                '/***************************************************************************/
            Case 12
                bRubrik = False
                szRad = "Utföres enligt Ec2 7.3.4 (7.8)."
                '/***************************************************************************/
            Case Else
                ' Any r outside 0 to 12, including a negative one, ends up here.
                GetAboutText = False
        End Select
    End Function

#End Region

End Class
