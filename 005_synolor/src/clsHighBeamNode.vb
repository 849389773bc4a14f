''' <summary>
''' En nod i den höga balkens fackverksmodell, i m (visas i mm): a1 = lupplag (upplagslängd eller
''' lastplattans längd), a2 och a3 strävornas bredd (beräknas när Calca är Ja), u höjden av
''' dragbandets eller tryckrandens zon i noden, och NodeForce, en last i kN direkt i noden.
''' </summary>
Public Class clsHighBeamNode
    Public lupplag As New clsFlyttal(0, 99.999, "####0", 0.3)
    Public a2 As New clsFlyttal(0, 99.999, "####0", 0.3)
    Public a3 As New clsFlyttal(0, 99.999, "####0", 0.3)
    Public u As New clsFlyttal(0, 99.999, "####0", 0.1)
    Public NodeForce As New clsFlyttal(0, 99999.9, "#####0.0")
    Public Calca As New clsCheckJN(True)

    Public Function Modifierad() As Boolean
        Return lupplag.Modifierad Or a2.Modifierad Or a3.Modifierad Or u.Modifierad Or NodeForce.Modifierad Or Calca.Modifierad
    End Function

    ''' <summary>Rad 0 är CCC-noden och rad 1 CCT-noden i indatafilen.</summary>
    Public Sub SetIndataParam(ByVal iRad As Integer)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eHogBalk_Nod_rad_a1, lupplag.num, iRad, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eHogBalk_Nod_rad_a2, a2.num, iRad, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eHogBalk_Nod_rad_a3, a3.num, iRad, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eHogBalk_Nod_rad_u, u.num, iRad, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eHogBalk_Nod_rad_Last, NodeForce.num, iRad, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eHogBalk_Nod_rad_Berakna, Calca.ValueJN, iRad, 0)
    End Sub
    Public Sub GetIndataParam(ByVal iRad As Integer)
        lupplag.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eHogBalk_Nod_rad_a1, iRad, 0)
        a2.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eHogBalk_Nod_rad_a2, iRad, 0)
        a3.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eHogBalk_Nod_rad_a3, iRad, 0)
        u.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eHogBalk_Nod_rad_u, iRad, 0)
        NodeForce.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eHogBalk_Nod_rad_Last, iRad, 0)
        Calca.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eHogBalk_Nod_rad_Berakna, iRad, 0)
        Modifierad()
    End Sub
End Class
