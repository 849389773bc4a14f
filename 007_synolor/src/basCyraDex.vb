' Entry point: creates and initialises the shared cyraDex object first, then shows the main form
' modally.
Imports System.Windows.Forms
Public Module basCyraDex
    Public cyraDex As clscaeApp
    Public frm As frmMain
    Public Sub main()
        Application.EnableVisualStyles()
        cyraDex = New clscaeApp
        cyraDex.Construction.Initiera()
        frm = New frmMain
        frm.ShowDialog()
    End Sub
End Module
