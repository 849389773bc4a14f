Option Strict Off
Option Explicit On 
Imports VB = Microsoft.VisualBasic
Public Module basCyraDex
    '*---------------------------------*
    '*  cae, Computer Aided Engineering*
    '*---------------------------------*
    '*----------------------------------------------------------*
    '* main och globala deklarationer för cae / cae-objektet   *
    '*----------------------------------------------------------*


    '** Globala konstanter **
    Public Const MSATT As Integer = 20  '** STANDARD/ATTRIBUT **
    ''' <summary>
    ''' clsEc710 declares the same three row limits as Short; change both places together.
    ''' </summary>
    Public Const MJORD As Integer = 20  '** JORDÅT LOKALA **
    Public Const MLAST As Integer = 20  '** LASTER GLOBALA **
    Public Const MLKB As Integer = 20  '** KOMMANDOPER LOKALA LASTER **
    Public Const MaxAntalLastRader As Integer = 800
    Public Const MaxAntalLastKombRader As Integer = 50
    Public Const MaxAntalListaRader As Integer = 3200

    '** Globala variabler **
    Public cyraDex As clscaeApp       'Skapa en instans av cae-objektet
    Public frm As frmMain

    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment for its dialogs and the clipboard.
    ''' </summary>
    <STAThread()>
    Public Sub main()
        System.Windows.Forms.Application.EnableVisualStyles()
        cyraDex = New clscaeApp
        ' Loads the default load factors and runs a first calculation, so results exist before the
        ' form is built.
        cyraDex.Construction.Initialize()
        frm = New frmMain
        ' Blocks until the main form closes; the program ends when main returns.
        frm.ShowDialog()
    End Sub '*main

End Module '*basCyraDex
