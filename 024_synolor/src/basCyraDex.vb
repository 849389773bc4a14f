' Starts the application. main builds the shared clscaeApp object and has its clsEc230 calculation
' object load its starting values and compute. It then shows frmMain modally, and the program ends
' when that dialog closes. The public fields cyraDex and frm are the global handles that other
' code uses to reach the application.
Option Strict On
Option Explicit On
Imports Microsoft.VisualBasic
Public Module basCyraDex
    Public cyraDex As clscaeApp
    Public frm As frmMain
    ''' <summary>
    ''' STAThread gives Windows Forms the single-threaded apartment it needs. Visual styles are
    ''' enabled before any form exists, so controls created later pick them up.
    ''' </summary>
    <System.STAThread()> Public Sub main()
        System.Windows.Forms.Application.EnableVisualStyles()
        ' cyraDex has to be set before any report runs, because clsEc230 writes its report output
        ' through cyraDex.Doc.
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()

        frm = New frmMain
        frm.ShowDialog()

    End Sub
End Module
Public Class clscaeApp
    Inherits clscaeApp_bas
    Public Construction As New clsEc230
    Public RecentFiles As New clsRecentFiles
    ''' <summary>
    ''' Returns one about-box row per index r, and bRubrik marks the heading rows. Indices 0 to 9
    ''' fill both ByRef arguments and return True. Any other index returns False and leaves both
    ''' arguments untouched, so a caller can read rows from 0 until False. Rows 7 and 9 each hold
    ''' two lines joined by vbCrLf.
    ''' </summary>
    Public Function GetAboutText(ByVal r As Integer, ByRef szRad As String, ByRef bRubrik As Boolean) As Boolean
        GetAboutText = True
        Select Case r
            Case 0
                bRubrik = False
                szRad = "Program för analys/dimensionering av plattor m h t genomstansning."
            Case 1
                bRubrik = True
                szRad = "Teknisk beskrivning"
            Case 2
                bRubrik = True
                szRad = "Reduktion av lasteffekten VEd"
            Case 3
                bRubrik = False
                szRad = "Vid dimensioneringen minskas VEd med q*bx*by"
            Case 4
                bRubrik = True
                szRad = "Håltagning"
            Case 5
                bRubrik = False
                szRad = "Användaren kan mata in en reduktion av u1."
            Case 6
                bRubrik = True
                szRad = "Kantpelare"
            Case 7
                bRubrik = False
                szRad = "Kantavståndet avser avståndet mellan ytterkant pelare och plattans kant" & vbCrLf & "Armeringen vinkelrätt plattkanten fördelas på sträckan bx+6d"
            Case 8
                bRubrik = True
                szRad = "Kantpelare"
            Case 9
                bRubrik = False
                szRad = "Kantavståndet avser avståndet mellan ytterkant pelare och plattans kant" & vbCrLf & "Armeringen fördelas på sträckan bx+3d"
            Case Else
                GetAboutText = False
        End Select
    End Function

End Class
