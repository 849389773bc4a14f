Public Module basCyraDex
    Public cyraDex As clscaeApp
    Public frm As frmMain

    <STAThread>
    Sub main()
        System.Windows.Forms.Application.EnableVisualStyles()

        cyraDex = New clscaeApp
        ' Pushes the default values out to the parameters, so that a save holds them.
        cyraDex.Construction.Modifierad()
        frm = New frmMain
        frm.ShowDialog()
    End Sub
End Module
