' Holds Def, Aef, Asaef and the yes/no flag omGeDefAef with their ranges and defaults, and copies
' all four to and from the input-parameter store at index 0, 0. GetIndataParam reads them,
' SetIndataParam writes them back, and Modifierad_SetIndataParam writes only after a change.
#Region "klassen clsDefAef"
Public Class clsDefAef
    Public Def As New clsFlyttal
    Public Aef As New clsFlyttal ' Aeff.f/Ac0
    Public Asaef As New clsFlyttal ' As/Ac0
    Public omGeDefAef As New clsCheckJN



    Private Sub Class_Initialize_Renamed()

        'Minsta max. värde  Max Defa/d0
        Def.MinTal = 0.0#
        Def.MaxTal = 1.99
        Def.num = 0.18
        Def.FormatTal = "#0"

        'Verkanstalet  Aeff.f/Ac0
        Aef.MaxTal = 0.999999
        Aef.MinTal = 0.0#
        Aef.FormatTal = "###0"
        Aef.base = 6
        Aef.roundbase = 6
        Aef.num = 0.0144 ' Aef


        Asaef.MaxTal = 0.999999
        Asaef.MinTal = 0.0#
        Asaef.FormatTal = "###0"
        Asaef.base = 6
        Asaef.roundbase = 6
        Asaef.num = 0.0009817478

        omGeDefAef.Value = False
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Sub GetIndataParam()
        omGeDefAef.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eParam_GeDefAef, 0, 0)

        Aef.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Aef, 0, 0)

        Def.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Def, 0, 0)

        Asaef.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_AsAef, 0, 0)

        Modifierad()

    End Sub

    ''' <summary>
    ''' Writes to the store only when at least one field reports a change. It returns that result,
    ''' so the caller knows whether a write took place.
    ''' </summary>
    Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then SetIndataParam()
    End Function

    Sub SetIndataParam()
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eParam_GeDefAef, omGeDefAef.ValueJN, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Aef, Aef.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Def, Def.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_AsAef, Asaef.num, 0, 0)
    End Sub

    ''' <summary>
    ''' Uses Or rather than OrElse, so every field's Modifierad is called even after one of them has
    ''' returned True.
    ''' </summary>
    Function Modifierad() As Boolean
        Return (omGeDefAef.Modifierad() Or Aef.Modifierad() Or Def.Modifierad() Or Asaef.Modifierad())
    End Function

End Class

#End Region
