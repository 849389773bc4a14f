''' <summary>
''' The cap on the design yield strength fywd of the shear reinforcement [MPa] (bridge design).
''' The choice (om) and the value are Shared, so every stirrup, material and dialog of a program
''' reads the same cap; an instance stores them in the input data.
''' </summary>
Public Class clsfywdmax
    Public Shared om As New clsCheckJN
    Public Shared value As New clsFlyttal(100, 999, "0.0", 300)

    Public Sub GetIndataParam()
        om.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_fsvmax, 0, 0)
        value.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eBrobana_fywd, 0, 0)
        Modifierad()
    End Sub

    Public Sub SetIndataParam()
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eBrobana_fsvmax, om.cValueJN, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBrobana_fywd, value.num, 0, 0)
    End Sub

    ''' <summary>Read-and-reset of both flags (Or evaluates both).</summary>
    Public Function Modifierad() As Boolean
        Return om.Modifierad() Or value.Modifierad()
    End Function
End Class
