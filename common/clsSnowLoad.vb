''' <summary>
''' Snow load on roofs after SS-EN 1991-1-3 with the Swedish choices of EKS: ground snow load sk
''' of the snow zone, shape coefficients µ and the psi factors. Values in kN/m², lengths in m,
''' angles in degrees.
''' </summary>
Public Class clsSnowLoad
    ''' <summary>Weight density of snow for drifts, 2 kN/m³ (5.3.6(1), 6.2(2)).</summary>
    Private Const gamma As Single = 2.0!

    ''' <summary>Roof angle α.</summary>
    Public Alpha As New clsFlyttal(0, 90, "0.0", 0)
    ''' <summary>Ground snow load sk of the snow zones, kN/m²; Sk.num is the chosen sk.</summary>
    Public Sk As New clsAlternativLista(New String() {"1,0", "1,5", "2,0", "2,5", "3,0", "3,5", "4,0", "4,5", "5,0", "5,5"}, 2)
    ''' <summary>Exposure coefficient Ce (5.2(7), table 5.1).</summary>
    Public Ce As New clsFlyttal(0.8, 1.2, "0.0", 1)
    Public Finns As New clsCheckJN
    Public GenLastTakTyp As New clsCheckJN

    ''' <summary>Drift length ls = 2h, 5 m ≤ ls ≤ 15 m (5.3.6(1) eq 5.9, 6.2(2) eq 6.2).</summary>
    Public Function ls(ByVal h As Single) As Single
        Return Math.Min(Math.Max(2 * h, 5.0!), 15.0!)
    End Function

    ''' <summary>Drift at a projection or obstruction of height h: µ2 = γh/sk, 0.8 ≤ µ2 ≤ 2.0 (6.2(2) eq 6.1).</summary>
    Public Function my_h(ByVal h As Single) As Single
        Return Math.Min(Math.Max(gamma * h / Sk.num, 0.8!), 2.0!)
    End Function

    ''' <summary>µ1 of the roof angle Alpha (table 5.2): 0.8 up to 30°, 0.8(60 - α)/30 to 60°, 0 above.</summary>
    Public Function my1() As Single
        Return my1Vinkel(Alpha.num)
    End Function
    Private Shared Function my1Vinkel(ByVal a As Single) As Single
        If a <= 30 Then Return 0.8!
        If a < 60 Then Return 0.8! * (60 - a) / 30
        Return 0
    End Function

    ''' <summary>
    ''' µ1 at the far end of a lower roof of width b2 (5.3.6(1) note): the drift falls linearly
    ''' from µ2 at the wall to 0.8 at ls, so a lower roof shorter than ls ends at the value at b2.
    ''' </summary>
    Public Function my1(ByVal my2 As Single, ByVal b2 As Single, ByVal ls As Single) As Single
        If b2 >= ls Then Return 0.8!
        Return my2 + (0.8! - my2) * b2 / ls
    End Function

    ''' <summary>Multi-span roofs, µ of the valley from the mean angle Alpha (5.3.4, table 5.2): 0.8 + 0.8α/30 up to 30°, 1.6 above.</summary>
    Public Function my3() As Single
        If Alpha.num <= 30 Then Return 0.8! + 0.8! * Alpha.num / 30
        Return 1.6!
    End Function

    ''' <summary>
    ''' Duopitch roofs, drifted side of the unbalanced case after EKS (the Swedish load arrangement
    ''' allowed by 5.3.3(4)): 0.8 up to 15°, 0.8 + 0.4(α - 15)/15 to 30°, 1.2(60 - α)/30 to 60°, 0 above.
    ''' </summary>
    Public Function my5() As Single
        Dim a As Single = Alpha.num
        If a <= 15 Then Return 0.8!
        If a <= 30 Then Return 0.8! + 0.4! * (a - 15) / 15
        If a < 60 Then Return 1.2! * (60 - a) / 30
        Return 0
    End Function

    ''' <summary>
    ''' Snow sliding from an upper roof of angle alpha and width b1 (5.3.6(1)): 0 up to 15°, above
    ''' that half the snow load µ1(α)·b1 of the upper slope spread as a triangle over ls, µs = µ1(α)·b1/ls.
    ''' </summary>
    Public Function mys(ByVal alpha As Single, ByVal b1 As Single, ByVal ls As Single) As Single
        If alpha <= 15 Then Return 0
        Return my1Vinkel(alpha) * b1 / ls
    End Function

    ''' <summary>Drift by wind at a lower roof (5.3.6(1) eq 5.8): µw = (b1 + b2)/2h ≤ γh/sk, 0.8 ≤ µw ≤ 4.</summary>
    Public Function myw(ByVal b1 As Single, ByVal b2 As Single, ByVal h As Single) As Single
        Dim my As Single = Math.Min((b1 + b2) / (2 * h), gamma * h / Sk.num)
        Return Math.Min(Math.Max(my, 0.8!), 4.0!)
    End Function

    ''' <summary>Snow load on the roof s = µ1·Ce·Ct·sk with Ct = 1 (5.2(3) eq 5.7).</summary>
    Public Function q() As Single
        Return my1() * Ce.num * Sk.num
    End Function

    ''' <summary>
    ''' psi factors of EKS table B-1 by the zone's sk: below 2, 2 to 3, 3 and over. The flag that
    ''' the frame program passes changes nothing: EKS gives one value per zone.
    ''' </summary>
    Public Function psi0(Optional ByVal b As Boolean = False) As Single
        If Sk.num < 2 Then Return 0.6!
        If Sk.num < 3 Then Return 0.7!
        Return 0.8!
    End Function
    Public Function psi1(Optional ByVal b As Boolean = False) As Single
        If Sk.num < 2 Then Return 0.3!
        If Sk.num < 3 Then Return 0.4!
        Return 0.6!
    End Function
    Public Function psi2() As Single
        If Sk.num < 2 Then Return 0.1!
        Return 0.2!
    End Function

    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTak_Exponeringsfaktor, Ce.num)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Tak_Snozon, Sk.num)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_Tak_Sno_Finns, Finns.ValueJN)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_Tak_Sno_GenLastTakTyp, GenLastTakTyp.ValueJN)
    End Sub
    Public Sub GetIndataParam()
        Ce.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTak_Exponeringsfaktor)
        Sk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Tak_Snozon)
        Finns.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_Tak_Sno_Finns)
        GenLastTakTyp.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_Tak_Sno_GenLastTakTyp)
    End Sub
    ''' <summary>Read-and-reset of every input's flag (Or, not OrElse, so each is reset).</summary>
    Public Function Modifierad() As Boolean
        Return Sk.Modifierad Or Alpha.Modifierad Or Ce.Modifierad Or Finns.Modifierad Or GenLastTakTyp.Modifierad
    End Function
End Class
