''' <summary>
''' Program entry point. It creates the application object and initialises its construction, then
''' opens the main form with Swedish applied as the language. If a command-line argument is given,
''' that result file is read first. Any exception during startup is shown in a critical message box
''' with its source and message.
''' </summary>
Public Module basCyraDex
    '*******************************************************************
    '*    CAE - SAMMANBYGGNADEN                                        *
    '*    HUVUDPROGRAM                                                 *
    '*******************************************************************
    Public cyraDex As clscaeApp
    Public frm As frmMain

    ' Global minmaxvärde över snittkrafter
    Public max_kraft As Single = 999999.0!
    Public min_kraft As Single = -max_kraft
    Public bOptionLinjer As Boolean = False

    Public bOptionKlassning As Boolean = False
    Sub main()
        'Testar command argument
        Dim sz As String = Nothing

        Try
            cyraDex = New clscaeApp
            cyraDex.Construction.Initiera()

            ' Only the first command-line argument is used; the loop exits as soon as it has taken
            ' it.
            For Each s As String In My.Application.CommandLineArgs
                sz = s
                Exit For
            Next
            If sz = Nothing Then
                Application.EnableVisualStyles()
                frm = New frmMain
                cyraDex.Construction.Language.ChangeLanguage(frm, "sv")
                cyraDex.Construction.SetLanguage()
                frm.ShowDialog()
            Else
                ' The result file is read before the form is created and shown.
                cyraDex.Construction.GetResultFile(sz)
                frm = New frmMain
                cyraDex.Construction.Language.ChangeLanguage(frm, "sv")
                cyraDex.Construction.SetLanguage()
                frm.ShowDialog()
            End If
        Catch ex As System.Exception
            Dim sz1 As String = ex.Source & vbCrLf & ex.Message
            MsgBox(sz1, MsgBoxStyle.Critical)
        End Try
    End Sub

End Module
