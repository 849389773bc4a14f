''' <summary>
''' Moves the num fields of four clsFlyttal values, fcc, fct, Eck and ecu, to and from the shared
''' cyraDex input parameters. GetIndataParam loads them and then calls Modifierad, and
''' SetIndataParam writes them back under the same enum keys.
''' </summary>
Public Class clsConcreteNonStd
    Public fcc As clsFlyttal = New clsFlyttal(2.0#, 99.0#, "##.0", 22.0#)
    Public fct As clsFlyttal = New clsFlyttal(0.2F, 9.9F, "##.0", 2.0#)
    Public Eck As clsFlyttal = New clsFlyttal(2.0#, 99.9#, "##.0", 30.0#)
    Public ecu As clsFlyttal = New clsFlyttal(1.0#, 5.0#, "#.0", 3.5)


    Public Sub GetIndataParam()
        ' Each value is read with indices 0, 0, the same slots SetIndataParam writes.
        fcc.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eBetong_fcc, 0, 0)
        fct.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eBetong_fct, 0, 0)
        Eck.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eBetong_eck, 0, 0)
        ecu.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eBetong_ecu, 0, 0)

        ' Runs only after all four num values are loaded, and its Boolean result is not kept.
        Modifierad()
    End Sub
    Public Sub SetIndataParam()
        ' Writes the values in the same order GetIndataParam reads them, without calling
        ' Modifierad.
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBetong_fcc, fcc.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBetong_fct, fct.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBetong_eck, Eck.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBetong_ecu, ecu.num, 0, 0)

    End Sub
    ''' <summary>
    ''' Returns True when any one of the four members reports True.
    ''' </summary>
    Public Function Modifierad() As Boolean
        ' Or evaluates all four calls, so each member's Modifierad runs even after one returns
        ' True.
        Return fcc.Modifierad() Or fct.Modifierad() Or Eck.Modifierad() Or ecu.Modifierad()
    End Function

End Class
