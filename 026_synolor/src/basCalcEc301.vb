''' <summary>
''' Runs the Eurocode 3 member check for one steel profile against every section force in the
''' construction list and writes one log row per force. The log is reset and the ec3 analysis is set
''' up with the profile's record number and steel grade once per call, before the loop. Each pass
''' picks the moment-distribution mode and length ST from the bracing inputs and calls Analys. It
''' then reads the moment, shear and buckling-length results with "LOAD" and stores them with "SAVE"
''' under log row l, counting from 1.
''' </summary>
Module basCalcEc301
    Public Sub CalcEc301(ByVal InputData As clsSteelInputData, stal As clsSteelProfile)

        ' Declared Static, so these keep their values between calls; each value Analys needs is
        ' reassigned during the call before Analys uses it.
        Static LS_PROG As String = Nothing
        Static MKRIT As clsEc3_Analys.enumRandv_Mcr
        Static FORKNR As Integer
        Static BUCKLINGFORHINDRAD As Integer
        Static THX As Single
        Static RHX As Single
        Static LY As Single
        Static LZ As Single
        Static ST As Single
        Static NED_RET As Single
        Static MY_RET As Single
        Static MZ_RET As Single
        Static VY_RET As Single
        Static VZ_RET As Single
        Static WPLNY As Single
        Static VRD_FU As Single
        Static VDEL_FU As Single
        Dim i As Integer
        Dim l As Integer
        l = 1

        cyraDex.Construction.log.Init()
        FORKNR = 1

        If InputData.BuckForh.Value Then
            BUCKLINGFORHINDRAD = 1
        Else
            BUCKLINGFORHINDRAD = 0
        End If

        ' Both factors start from psi on every call; a braced flange overrides them to 1 inside
        ' the loop.
        THX = InputData.psi.num    'psi
        RHX = InputData.psi.num    'psi-vecka


        cyraDex.Construction.ec3.Init(stal.RecNr, InputData.pSteelGrade)

        For Each sefo As clsSectionForce In cyraDex.Construction.SectionForce.items

            If InputData.Rot90.Value Then
            End If

            LY = InputData.Lky.num
            LZ = InputData.Lkz.num
            ' Braced flange: end-moment mode is forced, and ST is 0.1 when braced continuously,
            ' otherwise L1Ok whatever the sign of MyEd.
            If InputData.Stagad_Veka.Value Then
                MKRIT = clsEc3_Analys.enumRandv_Mcr.eAndmoment
                If InputData.Stagad_Kontinuerligt.Value Then
                    ST = (0.1F) ' borde vara halva fältet men vi skriver 0.1
                Else
                    If sefo.MyEd.num > 0 Then
                        ST = InputData.L1Ok.num
                    Else
                        ST = InputData.L1Ok.num
                    End If
                End If
                THX = 1
                RHX = 1
            Else
                MKRIT = InputData.eMomentfordelning
                ST = InputData.Lkz.num
            End If
            ' LZ is passed before LY; keep this order if the Analys parameters change.
            cyraDex.Construction.ec3.Analys(stal.Typ, FORKNR,
                                            BUCKLINGFORHINDRAD,
                                            LZ, LY,
                                            sefo.NEd.num, sefo.MyEd.num, sefo.MzEd.num, sefo.VEd.num,
                                            ST, MKRIT, THX, RHX)

            If InputData.Rot90.Value Then
            End If

            cyraDex.Construction.ec3.Ec3_Log_M(NED_RET, 1.0, MY_RET, MZ_RET, VY_RET, VZ_RET, WPLNY, LS_PROG, i, "LOAD")
            cyraDex.Construction.log.Ec_Log_M(l, sefo.NEd.num, NED_RET, MY_RET, sefo.MyEd.num, MZ_RET, VY_RET, sefo.MzEd.num, VZ_RET, WPLNY, LS_PROG, "SAVE")

            cyraDex.Construction.ec3.Ec3_Log_V(VDEL_FU, WPLNY, LS_PROG, "LOAD")
            cyraDex.Construction.log.Ec_Log_V(l, sefo.VEd.num, VDEL_FU, WPLNY, LS_PROG, "SAVE")

            cyraDex.Construction.log.Ec_Log_Lcr(l, LY, LZ, "SAVE")
            l += 1
        Next
    End Sub
End Module
