''' <summary>
''' Entry point: creates the global application object, initializes and flags its construction, then
''' shows the main window modally until closed.
''' </summary>
Public Module basCyraDex
    Public cyraDex As clscaeApp
    Public frm As frmMain

    <STAThread>
    Sub main()
        System.Windows.Forms.Application.EnableVisualStyles()

        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        cyraDex.Construction.Modifierad()
        frm = New frmMain
        frm.ShowDialog()
    End Sub
End Module
