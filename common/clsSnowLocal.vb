''' <summary>
''' Local snow (snöficka) on the left roof slope: drift at an obstruction of height Hojd at Start m
''' from the slope's first node, spread over ls (SS-EN 1991-1-3 6.2), optionally mirrored at the
''' other end (Mothall), and an extra uniform local snow Utbredd in kN/m².
''' </summary>
Public Class clsSnowLocal
    Public Finns As New clsCheckJN
    Public Hojd As New clsFlyttal(0, 99.9, "#0.00", 1)
    Public Start As New clsFlyttal(0, 999.9, "##0.00", 0)
    Public Mothall As New clsCheckJN
    Public Utbredd As New clsFlyttal(0, 99.9, "#0.00", 0)

    Public Sub SetIndataParam()
        With cyraDex.InputParam
            .SetIndataParamText(enumInPar.eLast_Tak_Snoficka_Finns, Finns.ValueJN, 0, 0)
            .SetIndataParamSingle(enumInPar.eLast_Tak_Snoficka_Hojd, Hojd.num, 0, 0)
            .SetIndataParamSingle(enumInPar.eLast_Tak_Snoficka_Start, Start.num, 0, 0)
            .SetIndataParamText(enumInPar.eLast_Tak_Snoficka_Mothall, Mothall.ValueJN, 0, 0)
            .SetIndataParamSingle(enumInPar.eLast_Tak_Snoficka_Utbredd, Utbredd.num, 0, 0)
        End With
    End Sub
    Public Sub GetIndataParam()
        With cyraDex.InputParam
            Finns.ValueJN = .GetIndataParamText(enumInPar.eLast_Tak_Snoficka_Finns, 0, 0)
            If .GetOmIndataDefinierat(enumInPar.eLast_Tak_Snoficka_Hojd) Then Hojd.num = .GetIndataParamSingle(enumInPar.eLast_Tak_Snoficka_Hojd, 0, 0)
            Start.num = .GetIndataParamSingle(enumInPar.eLast_Tak_Snoficka_Start, 0, 0)
            Mothall.ValueJN = .GetIndataParamText(enumInPar.eLast_Tak_Snoficka_Mothall, 0, 0)
            Utbredd.num = .GetIndataParamSingle(enumInPar.eLast_Tak_Snoficka_Utbredd, 0, 0)
        End With
        Modifierad()
    End Sub
    ''' <summary>Read-and-reset of every field's flag (Or, so each is reset).</summary>
    Public Function Modifierad() As Boolean
        Return Finns.Modifierad Or Hojd.Modifierad Or Start.Modifierad Or Mothall.Modifierad Or Utbredd.Modifierad
    End Function
End Class
