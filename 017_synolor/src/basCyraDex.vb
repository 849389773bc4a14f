' Entry point: builds the shared application object, initializes its construction, then shows the
' main form modally until it closes.
Option Strict Off
Option Explicit On
Public Module basCyraDex

    Public cyraDex As clscaeApp
    Public frm As frmMain

    <STAThread()>
    Sub main()

        Application.EnableVisualStyles()
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        frm = New frmMain
        frm.ShowDialog()

    End Sub

End Module
