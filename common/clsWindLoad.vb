''' <summary>
''' Wind load after SS-EN 1991-1-4 with the Swedish choices of EKS: reference wind speed vb,0 of
''' the site, terrain category, reference height, peak velocity pressure qp and the external
''' pressure coefficients of vertical walls. Speeds in m/s, pressures in kN/m², lengths in m.
''' </summary>
Public Class clsWindLoad
    ''' <summary>Reference wind speeds vb,0 of the EKS wind map, m/s.</summary>
    Public Vref As New clsAlternativLista(New String() {"21", "22", "23", "24", "25", "26"}, 2)
    ''' <summary>Terrain categories of table 4.1, in the order of z0 and zmin below.</summary>
    Public TerrangTyp As New clsAlternativLista(New String() {"0", "I", "II", "III", "IV"}, 2)
    ''' <summary>Reference height z above the surrounding ground (h of table 7.1).</summary>
    Public HRef As New clsFlyttal(0, 200, "0.0", 10)
    Public Finns As New clsCheckJN

    ''' <summary>Roughness length z0 and minimum height zmin per terrain category (table 4.1).</summary>
    Private Shared ReadOnly z0() As Double = {0.003, 0.01, 0.05, 0.3, 1.0}
    Private Shared ReadOnly zmin() As Double = {1, 1, 2, 5, 10}

    ''' <summary>
    ''' Peak velocity pressure at HRef (4.5 eq 4.8): qp = (1 + 7·Iv)·½·ρ·vm², vm = cr·c0·vb (eq 4.3),
    ''' cr = kr·ln(z/z0) (eq 4.4), kr = 0.19(z0/0.05)^0.07 (eq 4.5), Iv = kI/(c0·ln(z/z0)) (eq 4.7),
    ''' z not below zmin; EKS: c0 = 1, cdir = cseason = 1, so vb = vb,0, kI = 1, ρ = 1.25 kg/m³.
    ''' </summary>
    Public Function qp() As Single
        Dim i As Integer = TerrangTyp.Index
        Dim z As Double = Math.Max(HRef.num, zmin(i))
        Dim kr As Double = 0.19 * (z0(i) / 0.05) ^ 0.07
        Dim lnz As Double = Math.Log(z / z0(i))
        Dim vm As Double = kr * lnz * Vref.num
        Dim Iv As Double = 1 / lnz
        Return CSng((1 + 7 * Iv) * 0.5 * 1.25 * vm ^ 2 / 1000)
    End Function

    ''' <summary>cpe,10 of vertical walls, zones A, B and C (table 7.1): the same for every h/d.</summary>
    Public Function CpeZonA() As Single
        Return -1.2!
    End Function
    Public Function CpeZonB() As Single
        Return -0.8!
    End Function
    Public Function CpeZonC() As Single
        Return -0.5!
    End Function

    ''' <summary>
    ''' cpe,10 of the windward wall D (table 7.1): 0.7 at h/d ≤ 0.25, 0.8 from h/d = 1, linear
    ''' between; h = HRef, d the depth in the wind direction. The width b decides only where zones
    ''' A to C lie (e = min(b, 2h)), not the values.
    ''' </summary>
    Public Function CpeZonD(ByVal b As Single, ByVal d As Single) As Single
        Return Interpolera(HRef.num / d, 0.7!, 0.8!, 0.8!)
    End Function
    ''' <summary>cpe,10 of the leeward wall E (table 7.1): -0.3 at h/d ≤ 0.25, -0.5 at 1, -0.7 at h/d ≥ 5.</summary>
    Public Function CpeZonE(ByVal b As Single, ByVal d As Single) As Single
        Return Interpolera(HRef.num / d, -0.3!, -0.5!, -0.7!)
    End Function
    ''' <summary>Linear in h/d between the columns 0.25, 1 and 5 of table 7.1, constant outside.</summary>
    Private Shared Function Interpolera(ByVal hd As Single, ByVal c025 As Single, ByVal c1 As Single, ByVal c5 As Single) As Single
        If hd <= 0.25 Then Return c025
        If hd <= 1 Then Return c025 + (c1 - c025) * (hd - 0.25!) / 0.75!
        If hd < 5 Then Return c1 + (c5 - c1) * (hd - 1) / 4
        Return c5
    End Function

    ''' <summary>psi factors for wind, EKS table B-1.</summary>
    Public Function psi0() As Single
        Return 0.3!
    End Function
    Public Function psi2() As Single
        Return 0
    End Function

    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Vind_Vref, Vref.num)
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eLast_Vind_TerrangTyp, TerrangTyp.Index)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Vind_Href, HRef.num)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eLast_Vind_Finns, Finns.ValueJN)
    End Sub
    Public Sub GetIndataParam()
        Vref.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Vind_Vref)
        ' An input file without the terrain category keeps the one chosen.
        If cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eLast_Vind_TerrangTyp) Then
            TerrangTyp.Index = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eLast_Vind_TerrangTyp)
        End If
        HRef.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eLast_Vind_Href)
        Finns.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eLast_Vind_Finns)
    End Sub
    ''' <summary>Read-and-reset of every input's flag (Or, not OrElse, so each is reset).</summary>
    Public Function Modifierad() As Boolean
        Return Vref.Modifierad Or TerrangTyp.Modifierad Or HRef.Modifierad Or Finns.Modifierad
    End Function
End Class
