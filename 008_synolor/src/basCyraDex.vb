' Starts the program by building the shared application object, loading test data into its model
' and running Calc on it, then shows the main form modally until it closes.
Imports System.Math

Public Module basCyraDex

    Public cyraDex As clscaeApp
    Public frm As frmMain
    <STAThread>
    Public Sub main()

        Application.EnableVisualStyles()
        cyraDex = New clscaeApp

        cyraDex.Construction.Testdata()
        cyraDex.Construction.Calc(True)
        frm = New frmMain
        frm.ShowDialog()

    End Sub

    Public Const MaxAntalPalar As Integer = 300
    Public Const MaxAntalLaster As Integer = 800


    Public Const MPGRP As Integer = 20
    Public Const MPALE As Integer = 300
    Public Const MLAST As Integer = 800
    Public Const MLKB As Integer = 10

End Module
