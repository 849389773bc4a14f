Public Class clsEc710


    ''' <summary>
    ''' Same limits as in basCyraDex, declared here as Short; keep the two sets equal.
    ''' </summary>
    Public Const MaxAntalLastRader As Short = 800
    Public Const MaxAntalLastKombRader As Short = 50
    Public Const MaxAntalListaRader As Short = 3200

    Public Lasteffekt As clsLasteffekt
    Public Rapport As clsRapport
    Public Graphics As clsGraphics

    Public Sub New()
        Lasteffekt = New clsLasteffekt
        Rapport = New clsRapport
        Graphics = New clsGraphics
    End Sub


    ''' <summary>
    ''' Default load input is set first, so the first Calc runs on complete input.
    ''' </summary>
    Public Sub Initialize()
        '* Initieringar som är gemensamma för en del rutiner (berörs av SET-kommandon)

        Call Lasteffekt.LastKomb.comb.DefaultInput()
        Call Calc()
    End Sub

    Public Function CheckModifierad(Optional ByVal bCalc As Boolean = False) As Boolean
        Dim bRC As Boolean

        ' Or evaluates both sides, so both modification checks always run.
        bRC = Lasteffekt.Stodmur.Modifierad() Or Lasteffekt.Stodmur.Modifierad_SetIndataParam()

        ' bCalc forces a recalculation even when nothing changed; the return value reports only
        ' the modification state.
        If bCalc Or bRC Then
            ' Input is written back before Calc so the calculation uses the current values.
            Call SetIndataParam()
            Call Calc()
        End If
        CheckModifierad = bRC
    End Function

    Public Sub EfterLasAvIndataFil() 'Används både i cae och ViewNandle (ska kanske flyttas till ett bas-objekt)
        Call GetIndataParam()
        Call CheckModifierad(True)
    End Sub

    Public Sub GetIndataParam()
        Lasteffekt.GetIndataParam()
    End Sub

    Public Sub SetIndataParam()
        Lasteffekt.SetIndataParam()
    End Sub

    Public Sub Calc()
        Lasteffekt.Stodmur.Update()
    End Sub

    Public Sub Report()
        Rapport.Report()
    End Sub

    Public Property ReportType() As enumReportType
        Get
            ReportType = Rapport.Typ
        End Get
        Set(ByVal Value As enumReportType)
            Rapport.Typ = Value
        End Set
    End Property

End Class
