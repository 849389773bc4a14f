''' <summary>
''' Builds the default set of load combinations for a frame. FrameLoad first lets FrameLoads compute
''' loads from the partial factors, Xi, SafetyClass.Gammad, Roof and Floor. It then resets
''' ForceList, runs the truss step, empties the shared clsLoadCombFile.list, and appends twelve
''' combinations: three serviceability, eight ultimate (one of them wind lift) and one accident.
''' Each combination pairs a standard load type with a factor built from the base class constants,
''' the snow and wind psi values of Roof, and, in the ultimate cases, SafetyClass.Gammad.
''' </summary>
Public Class clsLoad

    Inherits clsLoad_Frame_Base

    Public FrameLoads As New clsFrameLoads
    ''' <summary>
    ''' This field is reused for each combination built in FrameLoad. It is reassigned after each
    ''' combination is added to the list, so afterwards it holds only the last one, the accident
    ''' case.
    ''' </summary>
    Private comb As clsLoadComb


    Sub FrameLoad()
        'Create standard load cases for frames
        'Account for Xi factor in Load Combination factors
        'Combine loads according to EN 1990 §6.5.3 and EN 1990 §A1.3(1)

        'Plade vertikallast, dragen last, tak- och golvlast


        FrameLoads.Calc(Xi, Gamma_G, Gamma_Q1, SafetyClass.Gammad, Roof, Floor)

        ' ForceList.Init runs between the load calculation and the truss step; keep this order if
        ' either call moves.
        ForceList.Init()

        'Perform a truss calculation beforehand
        FrameLoads.Truss()

        'Create default code combinations for frame
        clsLoadCombFile.list.Clear()

        ' Because the list was cleared above, repeated calls replace the combinations instead of
        ' adding duplicates. This first serviceability case omits deadweight and floor load, and
        ' takes snow at psi1 and the crane at 0.8.
        comb = New clsLoadComb(clsLoadComb.enumType.SLS, "Bruks, Nyttig last", 9)

        'Installations load psi2=1.0 EN1990 table A1.1
        comb.Add(clsLoadType.enumStandard.eInstallations, 1.0F, True)
        comb.Add(clsLoadType.enumStandard.eOverheadCrane, OverheadCrane_psi0, True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadLeft, Roof.Snow.psi1(False), True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadRight, Roof.Snow.psi1(False), True)
        ' eCombineLoad at factor 1.0 closes every combination except the wind-lift case.
        comb.Add(clsLoadType.enumStandard.eCombineLoad, 1.0F, True)
        clsLoadCombFile.list.Add(comb)

        ' This case repeats the loads of the previous one, adds deadweight, and uses the SLS_def
        ' type.
        comb = New clsLoadComb(clsLoadComb.enumType.SLS_def, "Bruks, Frekvent last, ekv 6.15", 9)

        comb.Add(clsLoadType.enumStandard.eDeadweight, 1.0F, True)
        comb.Add(clsLoadType.enumStandard.eInstallations, 1.0F, True)
        comb.Add(clsLoadType.enumStandard.eOverheadCrane, OverheadCrane_psi0, True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadLeft, Roof.Snow.psi1(False), True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadRight, Roof.Snow.psi1(False), True)
        comb.Add(clsLoadType.enumStandard.eCombineLoad, 1.0F, True)
        clsLoadCombFile.list.Add(comb)

        comb = New clsLoadComb(clsLoadComb.enumType.SLS, "Bruks, Karakteristik last, ekv 6.14", 9)

        comb.Add(clsLoadType.enumStandard.eDeadweight, 1.0F, True)
        comb.Add(clsLoadType.enumStandard.eInstallations, 1.0F, True)
        comb.Add(clsLoadType.enumStandard.eOverheadCrane, OverheadCrane_psi0, True)
        ' Characteristic case: both snow sides get the full factor 1.0 instead of psi1.
        comb.Add(clsLoadType.enumStandard.eSnowLoadLeft, 1.0F, True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadRight, 1.0F, True)
        comb.Add(clsLoadType.enumStandard.eCombineLoad, 1.0F, True)
        clsLoadCombFile.list.Add(comb)

        '
        ' Ultimate legende
        '
        comb = New clsLoadComb(clsLoadComb.enumType.ULS, "Brott, Egenvikt huvudlast, ekv 6.10a", 9)
        ' Deadweight-leading case: permanent loads take Gamma_G times Gammad, e.g. 1.35 × 1.0 =
        ' 1.35 when Gammad is 1.0, and each variable load takes Gamma_Q1 times its psi0.
        comb.Add(clsLoadType.enumStandard.eDeadweight, Gamma_G * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eInstallations, Gamma_G * SafetyClass.Gammad, True)
        ' Crane factor: 1.5 × 0.8 = 1.2, then times Gammad; the floor load gets 1.5 × 0.7 = 1.05
        ' in the same way.
        comb.Add(clsLoadType.enumStandard.eOverheadCrane, Gamma_Q1 * OverheadCrane_psi0 * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eFloorLoad, Gamma_Q1 * FloorLoad_psi0 * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadLeft, Gamma_Q1 * Roof.Snow.psi0(False) * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadRight, Gamma_Q1 * Roof.Snow.psi0(False) * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eWindLoadLeft, Gamma_Q1 * Roof.Wind.psi0() * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eWindLoadRight, Gamma_Q1 * Roof.Wind.psi0() * SafetyClass.Gammad, True)
        'Tillagd kombination
        comb.Add(clsLoadType.enumStandard.eCombineLoad, 1.0F, True)
        clsLoadCombFile.list.Add(comb)

        comb = New clsLoadComb(clsLoadComb.enumType.ULS, "Brott, Nyttig last huvudlast, ekv 6.10b", 9)
        ' Variable-leading cases reduce the permanent loads by Xi: 1.35 × 0.89 = 1.2015, then
        ' times Gammad.
        comb.Add(clsLoadType.enumStandard.eDeadweight, Gamma_G * Xi * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eInstallations, Gamma_G * Xi * SafetyClass.Gammad, True)
        ' Here crane and floor load lead at the full Gamma_Q1 of 1.5 with no psi0, while snow and
        ' wind keep their psi0 reduction.
        comb.Add(clsLoadType.enumStandard.eOverheadCrane, Gamma_Q1 * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eFloorLoad, Gamma_Q1 * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadLeft, Gamma_Q1 * Roof.Snow.psi0(False) * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadRight, Gamma_Q1 * Roof.Snow.psi0(False) * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eWindLoadLeft, Gamma_Q1 * Roof.Wind.psi0() * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eWindLoadRight, Gamma_Q1 * Roof.Wind.psi0() * SafetyClass.Gammad, True)
        'Tillagd kombination
        comb.Add(clsLoadType.enumStandard.eCombineLoad, 1.0F, True)
        clsLoadCombFile.list.Add(comb)
        '
        ' Snolast huvudlast.
        '
        comb = New clsLoadComb(clsLoadComb.enumType.ULS_std, "Brott, Snölast huvudlast, ekv 6.10b", 9)
        comb.Add(clsLoadType.enumStandard.eDeadweight, Gamma_G * Xi * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eInstallations, Gamma_G * Xi * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eOverheadCrane, Gamma_Q1 * OverheadCrane_psi0 * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eFloorLoad, Gamma_Q1 * FloorLoad_psi0 * SafetyClass.Gammad, True)
        ' In this ULS_std case, both snow sides lead at 1.5 × Gammad, and crane, floor and both
        ' wind sides drop to psi0.
        comb.Add(clsLoadType.enumStandard.eSnowLoadLeft, Gamma_Q1 * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadRight, Gamma_Q1 * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eWindLoadLeft, Gamma_Q1 * Roof.Wind.psi0() * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eWindLoadRight, Gamma_Q1 * Roof.Wind.psi0() * SafetyClass.Gammad, True)
        'Tillagd kombination
        comb.Add(clsLoadType.enumStandard.eCombineLoad, 1.0F, True)
        clsLoadCombFile.list.Add(comb)
        '
        ' SnoVS huvudlast.
        '
        comb = New clsLoadComb(clsLoadComb.enumType.ULS, "Brott, Snölast vänster huvudlast, ekv 6.10b", 9)
        comb.Add(clsLoadType.enumStandard.eDeadweight, Gamma_G * Xi * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eInstallations, Gamma_G * Xi * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eOverheadCrane, Gamma_Q1 * OverheadCrane_psi0 * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eFloorLoad, Gamma_Q1 * FloorLoad_psi0 * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadLeft, Gamma_Q1 * SafetyClass.Gammad, True)
        ' Snow on the right is halved, 1.5 × Gammad × 0.5 = 0.75 × Gammad, and only the left wind
        ' is included.
        comb.Add(clsLoadType.enumStandard.eSnowLoadRight, Gamma_Q1 * SafetyClass.Gammad * 0.5, True)
        comb.Add(clsLoadType.enumStandard.eWindLoadLeft, Gamma_Q1 * Roof.Wind.psi0() * SafetyClass.Gammad, True)
        'Tillagd kombination
        comb.Add(clsLoadType.enumStandard.eCombineLoad, 1.0F, True)
        clsLoadCombFile.list.Add(comb)
        '
        ' SnoHO huvudlast.
        '
        comb = New clsLoadComb(clsLoadComb.enumType.ULS, "Brott, Snölast höger huvudlast, ekv 6.10b", 9)
        comb.Add(clsLoadType.enumStandard.eDeadweight, Gamma_G * Xi * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eInstallations, Gamma_G * Xi * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eOverheadCrane, Gamma_Q1 * OverheadCrane_psi0 * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eFloorLoad, Gamma_Q1 * FloorLoad_psi0 * SafetyClass.Gammad, True)
        ' This mirrors the previous case: left snow is halved, right snow is full, and only the
        ' right wind is included.
        comb.Add(clsLoadType.enumStandard.eSnowLoadLeft, Gamma_Q1 * SafetyClass.Gammad * 0.5, True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadRight, Gamma_Q1 * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eWindLoadRight, Gamma_Q1 * Roof.Wind.psi0() * SafetyClass.Gammad, True)
        'Tillagd kombination
        comb.Add(clsLoadType.enumStandard.eCombineLoad, 1.0F, True)
        clsLoadCombFile.list.Add(comb)

        '
        ' Vindlast huvudlast.
        '
        comb = New clsLoadComb(clsLoadComb.enumType.ULS, "Brott, Vindlast huvudlast vänster, ekv 6.10b", 9)
        comb.Add(clsLoadType.enumStandard.eDeadweight, Gamma_G * Xi * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eInstallations, Gamma_G * Xi * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eOverheadCrane, Gamma_Q1 * OverheadCrane_psi0 * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eFloorLoad, Gamma_Q1 * FloorLoad_psi0 * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadLeft, Gamma_Q1 * Roof.Snow.psi0(False) * SafetyClass.Gammad, True)
        ' Left wind leads at 1.5 × Gammad; right snow takes psi0 and the extra 0.5, while left
        ' snow takes psi0 only.
        comb.Add(clsLoadType.enumStandard.eSnowLoadRight, Gamma_Q1 * Roof.Snow.psi0(False) * SafetyClass.Gammad * 0.5, True)
        comb.Add(clsLoadType.enumStandard.eWindLoadLeft, Gamma_Q1 * SafetyClass.Gammad, True)
        'Tillagd kombination
        comb.Add(clsLoadType.enumStandard.eCombineLoad, 1.0F, True)
        clsLoadCombFile.list.Add(comb)

        comb = New clsLoadComb(clsLoadComb.enumType.ULS, "Brott, Vindlast huvudlast höger, ekv 6.10b", 9)
        comb.Add(clsLoadType.enumStandard.eDeadweight, Gamma_G * Xi * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eInstallations, Gamma_G * Xi * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eOverheadCrane, Gamma_Q1 * OverheadCrane_psi0 * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eFloorLoad, Gamma_Q1 * FloorLoad_psi0 * SafetyClass.Gammad, True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadLeft, Gamma_Q1 * Roof.Snow.psi0(False) * SafetyClass.Gammad * 0.5, True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadRight, Gamma_Q1 * Roof.Snow.psi0(False) * SafetyClass.Gammad, True)
        ' This mirrors the left wind case: right wind leads at 1.5 × Gammad, and left snow is the
        ' halved side.
        comb.Add(clsLoadType.enumStandard.eWindLoadRight, Gamma_Q1 * SafetyClass.Gammad, True)
        'Tillagd kombination
        comb.Add(clsLoadType.enumStandard.eCombineLoad, 1.0F, True)
        clsLoadCombFile.list.Add(comb)

        '
        ' Vindlast Lyft.
        '
        comb = New clsLoadComb(clsLoadComb.enumType.ULS_Lift, "Brott, Vindlast lyft", 9)
        ' Deadweight enters unfactored at 1.0, and the lift wind is the only other load, at 1.5 ×
        ' Gammad.
        comb.Add(clsLoadType.enumStandard.eDeadweight, 1.0F, True)
        comb.Add(clsLoadType.enumStandard.eWindLoadLift, Gamma_Q1 * SafetyClass.Gammad, True)
        clsLoadCombFile.list.Add(comb)
        '
        ' Olyckslastfall.
        '
        comb = New clsLoadComb(clsLoadComb.enumType.Accident, "Olycklastfall", 9)
        ' The accident case uses no partial factors and no Gammad. Loads are at 1.0 or reduced by
        ' psi values, e.g. floor 0.3 and crane 0.8, and only the left wind is included, at psi2.
        comb.Add(clsLoadType.enumStandard.eDeadweight, 1.0F, True)
        comb.Add(clsLoadType.enumStandard.eInstallations, 1.0F, True)
        comb.Add(clsLoadType.enumStandard.eOverheadCrane, OverheadCrane_psi0, True)
        comb.Add(clsLoadType.enumStandard.eFloorLoad, FloorLoad_psi2, True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadLeft, Roof.Snow.psi1(False), True)
        comb.Add(clsLoadType.enumStandard.eSnowLoadRight, Roof.Snow.psi1(False), True)
        comb.Add(clsLoadType.enumStandard.eWindLoadLeft, Roof.Wind.psi2(), True)
        'Tillagd kombination
        comb.Add(clsLoadType.enumStandard.eCombineLoad, 1.0F, True)
        clsLoadCombFile.list.Add(comb)

    End Sub

End Class
