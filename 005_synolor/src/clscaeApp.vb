' Supplies the application object, which holds a construction, a recent-files list and a number
' helper as public fields, and serves an about text one row at a time. GetAboutText is indexed by
' row: even rows from 0 are body paragraphs and odd rows are headings, together describing
' deep-beam design and its reinforcement formulas in Swedish. A row outside 0 to 16 returns False,
' which marks the end of the text.
Option Explicit On
Imports System.Math

''' <summary>
''' The three fields are created with New when the object is built, so they hold instances from the
''' start, and any code can read or replace them because they are Public.
''' </summary>
Public Class clscaeApp
    Inherits clscaeApp_bas
    Public Construction As New clsEc212
    Public RecentFiles As New clsRecentFiles
    Public Tal As New clsFlyttal

    ''' <summary>
    ''' Results come back through the ByRef arguments; for example r = 3 sets bRubrik True and szRad
    ''' to the heading for suspension reinforcement and returns True, while r = 17 returns False.
    ''' </summary>
    Public Overloads Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean
        ' Set first so every matched case reports success without repeating it; only Case Else
        ' overrides it.
        GetAboutText = True
        Select Case r
            ' Row 0 is a body paragraph, so the text opens without a heading.
            Case 0
                bRubrik = False
                szRad = "Programmet dimensionerar höga balkar. Beräkningen omfattar ett balkfack " & _
                    "som kan påverkas av jämntfördelade krafter, punktkrafter och inspänningsmoment. " & _
                    "Resultatet omfattar erfoderlig horisontal- och vertikalarmering som redovisas med en skiss."
            Case 1
                bRubrik = True
                szRad = "Teknisk beskrivning"
            Case 2
                bRubrik = False
                szRad = "Programmet dimensionerar  erfoderlig momentarmering, övrig horisontalarmering, vertikalarmering " & _
                        "samt erfoderlig upplagslängder."
            Case 3
                bRubrik = True
                szRad = "Upphängningsarmering"
            Case 4
                bRubrik = False
                ' vbCrLf puts each formula and symbol definition on its own line, so whatever
                ' shows szRad must keep line breaks.
                szRad = "Upphängningsarmeringen dimensioneras enligt följande ekvation." & vbCrLf & _
                        "As,upp = Q,uk/fst," & vbCrLf & _
                        "där   As,upp   =  Erfoderlig mängd upphängningsarmering och" & vbCrLf & _
                    "Q,uk  =  summa kraft underkant platta."
            Case 5
                bRubrik = True
                szRad = "Böjarmering i fält"
            Case 6
                bRubrik = False
                szRad = "Böjarmering i fält dimensioneras enligt Asf=Mf/(Zf*fst). " & _
                        "Vid krafter i både överkant och underkant proportioneras " & _
                        "Zf i förhållande till M0 för respektive kraft."
            Case 7
                bRubrik = True
                szRad = "Böjarmering över stöd"
            Case 8
                bRubrik = False
                szRad = "Böjarmering över stöd beräknas med formeln Ass=Ms/(Zs*fst)"
            Case 9
                bRubrik = True
                szRad = "Övrig horisontell armering"
            Case 10
                bRubrik = False
                szRad = "Övrig horisontell armering dimensioneras enligt BBK kap 6.6.3.5"
            Case 11
                bRubrik = True
                szRad = "Vertikal armering"
            Case 12
                bRubrik = False
                szRad = "Vertikal armering dimensioneras enligt BBK kap 6.6.3.6"
            Case 13
                bRubrik = True
                szRad = "Ytterstöd"
            Case 14
                bRubrik = False
                szRad = "Ytterstöd längd dimensioneras enligt BH kap 6.6:51. " & _
                        "Längsarmeringen fördelas enligt följande samband:" & vbCrLf & _
                        "As,platta=As,böj*h/(4*t)," & vbCrLf & _
                        "där   As,böj   =  erfoderlig böjarmering i uk," & vbCrLf & _
                        "h  =  skivans höjd och" & vbCrLf & _
                        "h1 =  tjocklek anslutande platta i underkant"
            Case 15
                bRubrik = True
                szRad = "Innerstöd"
            Case 16
                bRubrik = False
                szRad = "Innerstödets längd dimensioneras enligt BH kap 6.6:52. Det finns möjlighet " & _
                        "till utnyttjande av armeringsutförande enligt BH kap 6.6:52 fig :26."
            ' Here szRad and bRubrik keep whatever the caller passed in, so the return value must
            ' be checked before they are used.
            Case Else
                GetAboutText = False
        End Select
    End Function

End Class
