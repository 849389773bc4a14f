''' <summary>
''' Entry point: creates the global cyraDex object that other classes use, initializes its
''' construction, then shows the main form modally.
''' </summary>
Public Module basCyraDex

    Public cyraDex As clscaeApp
    Public frm As frmMain


    <STAThread>
    Public Sub main()
        System.Windows.Forms.Application.EnableVisualStyles()

        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()

        cyraDex.Construction.Modifierad()

        frm = New frmMain
        frm.ShowDialog()

    End Sub
End Module
