''' <summary>
''' Starts the program: sets visual styles, creates the shared app object, runs its
''' Construction.Initiera, then shows frmMain modally.
''' </summary>
Public Module basCyraDex

    Public cyraDex As clscaeApp
    Public frm As frmMain

    Sub main()

        System.Windows.Forms.Application.EnableVisualStyles()

        cyraDex = New clscaeApp
        Call cyraDex.Construction.Initiera()

        frm = New frmMain
        frm.ShowDialog()

    End Sub
End Module
