''' <summary>
''' Holds bearing input (PTFE area, type, count, cc, a standard-friction switch and a height) with
''' its limits and defaults, derives friction coefficients from it, and exchanges its values with
''' cyraDex.InputParam. Unless FriktionStd is set, both friction functions return 0 for the type
''' Fast, and bLagerFriktion reports exactly that case as False.
''' </summary>
Public Class clsLager

    Public areaPTFE As New clsFlyttal
    Public Typ As New clsAlternativLista
    Public Antal As New clsFlyttal
    Public cc As New clsFlyttal
    Public FriktionStd As New clsCheckJN
    Public PlusHojd As New clsFlyttal

    Private Sub Class_Initialize_Renamed()

        With areaPTFE
            .MinTal = 0.0#
            .MaxTal = 2.0
            .FormatTal = "#0.00"
            .num = 0.3318307
        End With

        With Antal
            .MinTal = 1.0#
            .MaxTal = 10.0#
            .FormatTal = "#"
            .num = 2
        End With


        ' Index values are positions in AddItem order, as the trailing numbers show. The friction
        ' methods compare them against enumLagerTyp values.
        With Typ
            .MaxAntal = 3
            .AddItem = "Fast"           '0
            .AddItem = "Ensidigt"       '1
            .AddItem = "Allsidigt"      '2
            .Index = enumLagerTyp.eLagerTyp_Ensidigt
        End With

        With PlusHojd
            .MinTal = 0.0#
            .MaxTal = 99.99
            .FormatTal = "###.00"
            .num = CSng(17.2)
        End With

        With cc
            .MinTal = 0.0#
            .MaxTal = 99.99
            .FormatTal = "###.0"
            .num = CSng(2.8)
        End With

        FriktionStd.Value = False

    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    ''' <summary>
    ''' Returns 0.05 with FriktionStd and 0 for Fast. Otherwise it takes the stress ty, computes
    ''' 1.2/(ty+10) rounded to two decimals plus 0.005, and clamps the result to 0.03..0.08. With
    ''' the defaults, Pz 6636.6 gives ty 10 and a coefficient of 0.065; Pz 0 gives 0.125, clamped to
    ''' 0.08.
    ''' </summary>
    Function Friktion(ByVal Pz As Single) As Single

        If FriktionStd.Value Then
            Return CSng(0.05)
        Else
            If Typ.Index = enumLagerTyp.eLagerTyp_Fast Then
                Return CSng(0.0)
            Else

                Dim ty As Single

                ty = Pz / 1000 / areaPTFE.num / Antal.num ' N/mm^2
                ' Math.Round rounds halves to even by default.
                Return CSng(Math.Min(Math.Max(Math.Round(1.2 / (ty + 10.0!), 2) + 0.005, 0.03), 0.08))

            End If
        End If

    End Function


    ''' <summary>
    ''' Returns 0.2 times |Py| for types other than Fast (Py -50 gives 10). With FriktionStd it
    ''' returns 0, while Friktion returns 0.05.
    ''' </summary>
    Function Friktion_Px(ByVal Py As Single) As Single

        If FriktionStd.Value Then
            Return CSng(0.0#)
        Else
            If Typ.Index = enumLagerTyp.eLagerTyp_Fast Then
                Return CSng(0.0)
            Else

                Return CSng(Math.Abs(Py) * 0.2)

            End If
        End If

    End Function

    ''' <summary>
    ''' False only when FriktionStd is off and the type is Fast, which is the one case where
    ''' Friktion returns 0.
    ''' </summary>
    Function bLagerFriktion() As Boolean
        If FriktionStd.Value Then
            Return True
        Else
            If Typ.Index = enumLagerTyp.eLagerTyp_Fast Then
                Return False
            Else
                Return True
            End If
        End If
    End Function

    ''' <summary>
    ''' Writes each value under its own enumInPar key. GetIndataParam reads the same keys and types,
    ''' with the type stored as its index and FriktionStd as its ValueJN text.
    ''' </summary>
    Sub SetIndataParam()

        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_PlusHojdlager, PlusHojd.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_Lagercc, Me.cc.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_areaPTFE, Me.areaPTFE.num, 0, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eLastKomb_LagerTyp, Me.Typ.Index, 0, 0)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eLastKomb_Antallager, Me.Antal.num, 0, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eLastKomb_Lager_Friktion_Std, Me.FriktionStd.ValueJN, 0, 0)

    End Sub
    Sub GetIndataParam()

        PlusHojd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_PlusHojdlager, 0, 0)
        Me.cc.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_Lagercc, 0, 0)
        Me.areaPTFE.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_areaPTFE, 0, 0)
        Me.Typ.Index = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLastKomb_LagerTyp, 0, 0)
        Me.Antal.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLastKomb_Antallager, 0, 0)
        Me.FriktionStd.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eLastKomb_Lager_Friktion_Std, 0, 0)

    End Sub

    Function Modifierad() As Boolean
        ' Uses Or, not OrElse, so every member's Modifierad runs even after one returns True.
        Modifierad = Me.areaPTFE.Modifierad() Or
                        Me.Typ.Modifierad() Or
                        Me.Antal.Modifierad() Or
                        Me.cc.Modifierad() Or
                        Me.FriktionStd.Modifierad() Or
                        Me.PlusHojd.Modifierad()
    End Function

End Class
