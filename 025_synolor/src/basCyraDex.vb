''' <summary>
''' Holds the global application object and shared size limits, and starts the program by enabling
''' visual styles, initialising the construction model, then showing the main form modally.
''' </summary>
Public Module basCyraDex

    Public cyraDex As New clscaeApp

    Public Const MSTANG As Integer = 100

    Public Const NSNIT As Integer = 20
    Public Const MKNUT As Integer = 20
    Public Const MaxAntalKrafter As Int16 = 50

    Public frm As frmMain

    Public Sub main()

        Application.EnableVisualStyles()

        cyraDex.Construction.Initialize()

        frm = New frmMain
        frm.ShowDialog()

    End Sub
End Module
