' Holds seven clsFlyttal values, each with a range, display format and default. Calc derives
' teta_x from PelarLangd and AntalPelare. deltaMy turns e0, reduced by teta_x times a distance,
' into an added moment. Four of the values round-trip through cyraDex.InputParam and are printed
' by report, while Modifierad reports whether any of the seven has changed.
Option Strict Off
Option Explicit On

Public Class clsSnedstallning_ec1
    Public Hojd, PelarLangd, AntalPelare As New clsFlyttal

    Public e0, e_lager, teta_x, teta_y As New clsFlyttal

    ''' <summary>
    ''' Sets the defaults: e0 0.05, e_lager 0.03, teta_x and teta_y 0.004, Hojd 1 within 0–5,
    ''' PelarLangd 10 within 0–20 and AntalPelare 1 within 0–30.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        With e0
            .MinTal = 0
            .MaxTal = 1
            .FormatTal = "#0"
            .num = 0.05F
        End With
        With e_lager
            .MinTal = 0
            .MaxTal = 1
            .FormatTal = "#0"
            .num = 0.03F
        End With
        With teta_x
            .MinTal = 0
            .MaxTal = 1
            .FormatTal = "0.0000"
            .num = 0.004F
        End With
        With teta_y
            .MinTal = 0
            .MaxTal = 1
            .FormatTal = "0.0000"
            .num = 0.004F
        End With

        With Hojd
            .MinTal = 0#
            .MaxTal = 5
            .FormatTal = "0"
            .num = 1
        End With
        With PelarLangd
            .MinTal = 0#
            .MaxTal = 20#
            .FormatTal = "0.0"
            .num = 10#
        End With
        With AntalPelare
            .MinTal = 0#
            .MaxTal = 30
            .FormatTal = "0"
            .num = 1
        End With
    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub
    ''' <summary>
    ''' Only teta_x is recomputed here; teta_y keeps whatever value it already has.
    ''' </summary>
    Public Sub Calc()
        Dim n As Single
        Dim zeta As Single
        Dim beta As Single
        ' A column count below 1 is treated as 1, so beta stays between about 0.707 and 1.
        n = Math.Max(AntalPelare.num, 1)
        ' zeta is 2/sqrt(PelarLangd) clamped to [2/3, 1]. A length of 10 gives 0.632, raised to
        ' 0.667, and one column gives beta 1, so teta_x is 0.00333. A length of 4 with two columns
        ' gives zeta 1 and beta 0.866, so teta_x is 0.00433. A length of 0 divides by zero, giving
        ' infinity, which the clamp reduces to 1.
        zeta = Math.Min(Math.Max(2.0# / Math.Sqrt(PelarLangd.num), 2 / 3), 1)
        beta = Math.Sqrt(0.5 * (1 + 1 / n))
        teta_x.num = 0.005 * zeta * beta
    End Sub
    ''' <summary>
    ''' Returns (e0 - teta_x*dz)*Pz while teta_x*dz has not exceeded e0, and 0 after that. With e0
    ''' 0.05 and teta_x 0.004, dz 5 gives 0.03*Pz and dz 20 gives 0.
    ''' </summary>
    Public Function deltaMy(ByVal dz As Single, ByVal Pz As Single) As Single
        If teta_x.num * dz > e0.num Then
            deltaMy = 0
        Else
            deltaMy = (e0.num - teta_x.num * dz) * Pz
        End If
    End Function
    ''' <summary>
    ''' Stores e0, e_lager, teta_x and teta_y under fixed input keys. Hojd, PelarLangd and
    ''' AntalPelare are not stored.
    ''' </summary>
    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_Snedstallning_a, e0.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_Snedstallning_a_lager, e_lager.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_Snedstallning_teta_x, teta_x.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLastKomb_Snedstallning_teta_y, teta_y.num, 0, 0)
    End Sub
    ''' <summary>
    ''' Reads the same four keys back, overwriting the current values, including any teta_x computed
    ''' by Calc.
    ''' </summary>
    Public Sub GetIndataParam()
        e0.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_Snedstallning_a, 0, 0)
        e_lager.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_Snedstallning_a_lager, 0, 0)
        teta_x.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_Snedstallning_teta_x, 0, 0)
        teta_y.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLastKomb_Snedstallning_teta_y, 0, 0)
    End Sub
    Public Function Modifierad() As Boolean
        Return Hojd.Modifierad Or PelarLangd.Modifierad Or AntalPelare.Modifierad Or _
      e0.Modifierad Or e_lager.Modifierad Or teta_x.Modifierad Or teta_y.Modifierad
    End Function
    ''' <summary>
    ''' e0 and e_lager are printed through txtmm with " mm" appended, while the two angles use txt.
    ''' </summary>
    Public Sub report()
        With cyraDex.Doc
            .AddRows(2)
            .AddText("Snedställning..@")
            .AddRows(1)

            .AddWrite(New String() {"A", "T45", "A"}, New Object() {"e0........................................", e0.txtmm & " mm"})
            .AddWrite(New String() {"A", "T45", "A"}, New Object() {"e_lager...................................", e_lager.txtmm & " mm"})
            .AddWrite(New String() {"A", "T45", "A"}, New Object() {"teta_x....................................", teta_x.txt})
            .AddWrite(New String() {"A", "T45", "A"}, New Object() {"teta_y....................................", teta_y.txt})
        End With
    End Sub
End Class
