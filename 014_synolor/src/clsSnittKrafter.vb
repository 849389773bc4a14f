''' <summary>
''' Holds a design moment and a normal force for each of three load states (ultimate, serviceability
''' and accidental), plus the eccentricity en of the normal force, and moves them through
''' cyraDex.InputParam. The six force values are clsFlyttal objects built with the same bounds and
''' format, and Modifierad combines the change reports of all seven values. The tooltip functions
''' state the sign conventions.
''' </summary>
Public Class clsSnittKrafter
    ''' <summary>
    ''' These bounds are passed as the first two constructor arguments of the six force fields; en
    ''' gets -9.9 and 9.9 instead.
    ''' </summary>
    Private Const max_kraft As Integer = 999999
    Private Const min_kraft As Integer = -999999

    Public SMdBrott As clsFlyttal
    Public SNdBrott As clsFlyttal

    Public SMdBruks As clsFlyttal
    Public SNdBruks As clsFlyttal

    Public SMdOlycks As clsFlyttal
    Public SNdOlycks As clsFlyttal

    Public en As clsFlyttal

    ''' <summary>
    ''' Only polls Modifierad once and discards the result.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()


        Modifierad()

    End Sub
    Public Sub New()
        MyBase.New()

        SMdBrott = New clsFlyttal(min_kraft, max_kraft, "#0.0", 100)
        SNdBrott = New clsFlyttal(min_kraft, max_kraft, "#0.0", 100)

        SMdBruks = New clsFlyttal(min_kraft, max_kraft, "#0.0", 100)
        SNdBruks = New clsFlyttal(min_kraft, max_kraft, "#0.0", 100)

        SMdOlycks = New clsFlyttal(min_kraft, max_kraft, "#0.0", 100)
        SNdOlycks = New clsFlyttal(min_kraft, max_kraft, "#0.0", 100)

        en = New clsFlyttal(-9.9, 9.9, "#0", 0)

        Call Class_Initialize_Renamed()

    End Sub
    '   Return = sant  => Modifierad
    Function Modifierad() As Boolean
        ' Uses Or rather than OrElse, so all seven fields are polled on every call, even after an
        ' earlier one has already reported a change.
        Modifierad = SMdBrott.Modifierad() _
                  Or SNdBrott.Modifierad() _
                  Or SMdBruks.Modifierad() _
                  Or SNdBruks.Modifierad() _
                  Or SMdOlycks.Modifierad() _
                  Or SNdOlycks.Modifierad() _
                  Or en.Modifierad()
    End Function

    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_bruks_rad_sMd, SMdBruks.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Bruks_rad_SNd, SNdBruks.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sMd, SMdBrott.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sNd, SNdBrott.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Olycks_rad_SMd, SMdOlycks.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Olycks_rad_SNd, SNdOlycks.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_rad_Nexc, en.num, 0, 0)

    End Sub

    ''' <summary>
    ''' Reads the same keys that SetIndataParam writes, then polls Modifierad and discards the
    ''' result, as the constructor does.
    ''' </summary>
    Public Sub GetIndataParam()
        SMdBruks.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_bruks_rad_sMd, 0, 0)
        SNdBruks.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Bruks_rad_SNd, 0, 0)
        SMdBrott.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sMd, 0, 0)
        SNdBrott.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sNd, 0, 0)
        SMdOlycks.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Olycks_rad_SMd, 0, 0)
        SNdOlycks.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Olycks_rad_SNd, 0, 0)
        en.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_rad_Nexc, 0, 0)
        Call Modifierad()


    End Sub


    ''' <summary>
    ''' The moment is positive when the bottom edge is in tension. This text and the normal-force
    ''' text are returned in Swedish whatever the current language.
    ''' </summary>
    Public Function SMd_ToolTipText() As String
        SMd_ToolTipText = "Momentet är positivt vid dragen underkant"
    End Function
    ''' <summary>
    ''' The normal force is positive when the section is in tension.
    ''' </summary>
    Public Function SNd_ToolTipText() As String
        SNd_ToolTipText = "Normalkraften är positiv för draget tvärsnitt"
    End Function
    ''' <summary>
    ''' The eccentricity is measured from the top of the section and is positive upward. The text
    ''' follows the current language.
    ''' </summary>
    Public Function en_ToolTipText() As String
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            en_ToolTipText = "Normal force's eccentricity from the top of the section with a positive sign up."
        Else
            en_ToolTipText = "Normalkraftens excentricitet anges ifrån överkant tvärsnittet med positivt tecken uppåt."

        End If


    End Function
End Class
