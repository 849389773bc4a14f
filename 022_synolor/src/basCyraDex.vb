Option Strict Off
Option Explicit On
Public Module basCyraDex

    Public Const MSATT As Integer = 20 ' deklarerar konstanten Msatt med värdet 20
    Public Const MJORD As Integer = 20 ' deklarerar konstanten Mjord med värdet 20
    Public Const MLAST As Integer = 20 ' deklarerar konstanten Mlast med värdet 20
    Public Const MLKB As Integer = 20 ' deklarerar konstanten Mlkb med värdet 20

    Public cyraDex As clscaeApp
    Public frm As frmMain

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment.
    ''' </summary>
    <STAThread()>
    Sub main()

        Application.EnableVisualStyles()
        cyraDex = New clscaeApp
        cyraDex.Construction.Initialize()
        frm = New frmMain
        ' ShowDialog blocks, so the program ends when the main form closes.
        frm.ShowDialog()

    End Sub

End Module
