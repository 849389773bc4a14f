' Computes section forces along a base slab for each combination result of the construction's
' LastKomb, then copies a geometry table and a force envelope to the clipboard. Snittkrafter2Cd
' drives the work. For each combination it derives a uniform ground pressure mq over a width
' mbxeff, on the side given by mexLeft. Calc then rebuilds seven loads in Laster: slab and soil
' weight on each side, surcharge on one side and ground pressure on each side. Each load's forces
' are read per section, factored and summed. The envelope keeps, per section, N and V together
' with the largest and smallest M.
Imports System.Windows.Forms

Public Class clsGrundplatta
    Inherits clsGrundplatta_bas

    ''' <summary>
    ''' Label for each entry of Laster, at the same index.
    ''' </summary>
    Dim szText(10) As String
    ''' <summary>
    ''' Index of the last filled Laster entry (6 after Calc), not a count; loops run 0 To
    ''' mAntalLaster.
    ''' </summary>
    Dim mAntalLaster As Short
    ''' <summary>
    ''' Holds up to 11 loads. Calc replaces each entry it uses with a new object on every call.
    ''' </summary>
    Dim Laster(10) As clsLasteffektGrundplatta
    Dim mFaktEQU(10) As Single
    Dim mFaktULS(10) As Single
    Dim mFaktSLS(10) As Single


	Dim msz As String

	''' <summary>
	''' Factor for every load other than ground pressure and surcharge, read anew for each
	''' combination.
	''' </summary>
	Dim mLastFaktor As Single
    ''' <summary>
    ''' Factor applied to the surcharge load only.
    ''' </summary>
    Dim mLastFaktor_Lastpabank As Single

    ''' <summary>
    ''' Set in Snittkrafter2Cd: mxv is 0, mx_left is xm_left, mx_right is xm_right and mxh is BX.
    ''' The left part spans mxv..mx_left and the right part mx_right..mxh.
    ''' </summary>
    Dim mxv As Single
    Dim mxm As Single
    Dim mxh As Single

    ''' <summary>
    ''' True when the pressure resultant lies left of BX/2; decides where the ground-pressure loads
    ''' sit.
    ''' </summary>
    Dim mexLeft As Boolean


    ''' <summary>
    ''' Width and intensity of the ground-pressure block. Both keep their values between
    ''' combinations.
    ''' </summary>
    Dim mbxeff As Single
    Dim mq As Single


    Dim mx_left As Single
    Dim mx_right As Single

    ''' <summary>
    ''' Per-section envelope: the _max arrays hold N, M and V of the combination with the largest M,
    ''' and the _min arrays those with the smallest M.
    ''' </summary>
    Dim mNEd_max(10) As Single
    Dim mMEd_max(10) As Single
    Dim mVEd_max(10) As Single
    Dim mNEd_min(10) As Single
    Dim mMEd_min(10) As Single
    Dim mVEd_min(10) As Single


    ''' <summary>
    ''' Rebuilds Laster from mq, mbxeff and mexLeft. bLeft puts the surcharge on the left part or
    ''' the right part. Each load gets its intensity, its extent x1..x2 and the slab positions
    ''' through Genx, and only then runs Calc.
    ''' </summary>
    Sub Calc(ByVal bLeft As Boolean)

        Dim n As Integer

        mAntalLaster = 0
        Laster(mAntalLaster) = New clsLasteffektGrundplatta
        'Egentyngd tbpl
        szText(mAntalLaster) = "Egentyngd bottenplatta"
        Laster(mAntalLaster).Last = enumLaster.eEgentyngd_bpl
        Laster(mAntalLaster).Left = True
        ' Slab weight per area is thickness times unit weight; for example, 0.5 and 25 give 12.5.
        Laster(mAntalLaster).q1 = Me.t_bpl.num * Me.gamma_btg.num
        Laster(mAntalLaster).x1 = mxv
        Laster(mAntalLaster).x2 = mx_left
        Laster(mAntalLaster).Genx(mxv, mx_left, mx_right, mxh)
        Laster(mAntalLaster).Calc()

        mAntalLaster += 1
        Laster(mAntalLaster) = New clsLasteffektGrundplatta
        'Egentyngd tbpl
        szText(mAntalLaster) = "Egentyngd bottenplatta"
        Laster(mAntalLaster).Last = enumLaster.eEgentyngd_bpl
        Laster(mAntalLaster).Left = False
        Laster(mAntalLaster).q1 = Me.t_bpl.num * Me.gamma_btg.num
        Laster(mAntalLaster).x1 = mx_right
        Laster(mAntalLaster).x2 = mxh
        Laster(mAntalLaster).Genx(mxv, mx_left, mx_right, mxh)
        Laster(mAntalLaster).Calc()


        ' Egentyngd jord
        mAntalLaster += 1
        Laster(mAntalLaster) = New clsLasteffektGrundplatta
        'Egentyngd jord
        szText(mAntalLaster) = "Egentyngd jord"
        Laster(mAntalLaster).Last = enumLaster.eEgentyngd_jord
        ' Soil weight uses each side's own height.
        Laster(mAntalLaster).q1 = Me.h_jord_left.num * Me.gamma_jord.num
        Laster(mAntalLaster).Left = True
        Laster(mAntalLaster).x1 = mxv
        Laster(mAntalLaster).x2 = mx_left
        Laster(mAntalLaster).Genx(mxv, mx_left, mx_right, mxh)
        Laster(mAntalLaster).Calc()

        mAntalLaster += 1
        Laster(mAntalLaster) = New clsLasteffektGrundplatta
        'Egentyngd jord
        szText(mAntalLaster) = "Egentyngd jord"
        Laster(mAntalLaster).Last = enumLaster.eEgentyngd_jord
        Laster(mAntalLaster).q1 = Me.h_jord_right.num * Me.gamma_jord.num
        Laster(mAntalLaster).Left = False
        Laster(mAntalLaster).x1 = mx_right
        Laster(mAntalLaster).x2 = mxh
        Laster(mAntalLaster).Genx(mxv, mx_left, mx_right, mxh)
        Laster(mAntalLaster).Calc()


        'Överlast
        mAntalLaster += 1
        Laster(mAntalLaster) = New clsLasteffektGrundplatta
        'Överlast
        szText(mAntalLaster) = "Överlast bpl"
        Laster(mAntalLaster).Last = enumLaster.eOverlast_bpl
        Laster(mAntalLaster).Left = bLeft
        Laster(mAntalLaster).q1 = Me.qoverlast.num
        If bLeft Then
            Laster(mAntalLaster).x1 = mxv
            Laster(mAntalLaster).x2 = mx_left
        Else
            Laster(mAntalLaster).x1 = mx_right
            Laster(mAntalLaster).x2 = mxh
        End If
        Laster(mAntalLaster).Genx(mxv, mx_left, mx_right, mxh)
        Laster(mAntalLaster).Calc()


        mAntalLaster += 1
        Laster(mAntalLaster) = New clsLasteffektGrundplatta
        'Projicerad last
        szText(mAntalLaster) = "Grundtryck"
        Laster(mAntalLaster).Last = enumLaster.eGrundtryck
        Laster(mAntalLaster).Left = True
        ' With mexLeft the pressure block starts at 0; otherwise it ends at BX. Each half stays on
        ' its own side. For example, with BX 6, xm_left 2, xm_right 4 and mbxeff 5, mexLeft gives
        ' 0..2 and 4..5, and otherwise 1..2 and 4..6.
        Laster(mAntalLaster).q1 = mq
        If mexLeft Then
            Laster(mAntalLaster).x1 = 0.0#
            Laster(mAntalLaster).x2 = cyraDex.Construction.Lasteffekt.xm_left.num
        Else
            ' Min keeps x1 at or below xm_left, so a narrow block leaves this half with zero
            ' length (mbxeff 1 gives 2..2).
            Laster(mAntalLaster).x1 = Math.Min(cyraDex.Construction.Lasteffekt.BX.num - mbxeff, cyraDex.Construction.Lasteffekt.xm_left.num)
            Laster(mAntalLaster).x2 = cyraDex.Construction.Lasteffekt.xm_left.num
        End If
        Laster(mAntalLaster).Genx(mxv, mx_left, mx_right, mxh)
        Laster(mAntalLaster).Calc()

        mAntalLaster += 1
        Laster(mAntalLaster) = New clsLasteffektGrundplatta
        'Projicerad last
        szText(mAntalLaster) = "Grundtryck"
        Laster(mAntalLaster).Last = enumLaster.eGrundtryck
        Laster(mAntalLaster).Left = False
        Laster(mAntalLaster).q1 = mq
        If mexLeft Then
            Laster(mAntalLaster).x1 = cyraDex.Construction.Lasteffekt.xm_right.num
            ' Max keeps x2 at or above xm_right, so a narrow block leaves this half with zero
            ' length (mbxeff 1 gives 4..4).
            Laster(mAntalLaster).x2 = Math.Max(mbxeff, cyraDex.Construction.Lasteffekt.xm_right.num)
        Else
            Laster(mAntalLaster).x1 = cyraDex.Construction.Lasteffekt.xm_right.num
            Laster(mAntalLaster).x2 = cyraDex.Construction.Lasteffekt.BX.num
        End If
        Laster(mAntalLaster).Genx(mxv, mx_left, mx_right, mxh)
        Laster(mAntalLaster).Calc()



    End Sub


    ''' <summary>
    ''' Appends a geometry table to msz. Each row holds the section number, Krd read from Laster(0),
    ''' the thickness times 1000 twice, a fixed 1000, and minus half that (t_bpl 0.5 gives 500, 500,
    ''' 1000, -250). It reads Laster(0), so Calc must run first.
    ''' </summary>
    Sub Geometri2Cd()

        Dim xKRD(10) As Single
        Dim h(10) As Single
        Dim e As enumSnitt


        For e = enumSnitt.eSnitt_bpl_beg To enumSnitt.eSnitt_bpl_end
            Laster(0).CurrentSnitt = e
            xKRD(e) = Laster(0).Krd
            h(e) = t_bpl.num
        Next

        msz = msz & "Snitt" & vbTab & "xkrd" & vbTab &
                "h" & vbTab & "h" & vbTab &
                "bw" & vbTab & "nexc" & vbCrLf
        For e = enumSnitt.eSnitt_bpl_beg To enumSnitt.eSnitt_bpl_end
            msz = msz & (e + 1).ToString("#") & vbTab & xKRD(e).ToString("#.00") & vbTab &
                                            (h(e) * 1000).ToString("#") & vbTab &
                                            (h(e) * 1000).ToString("#") & vbTab &
                                            (1000).ToString("#") & vbTab &
                                            (-h(e) * 1000 / 2).ToString("#") & vbCrLf
        Next e

    End Sub


    ''' <summary>
    ''' Reads the slab geometry, then handles each result type from Min_Px to Min_M_k4. For each it
    ''' derives the ground pressure, rebuilds the loads, sums the factored section forces and
    ''' updates the M envelope. At the end it writes the geometry and force tables to the clipboard.
    ''' </summary>
    Sub Snittkrafter2Cd()

        Dim ne As enumSnittkraftTyp
        Dim NEdULS(5) As Single
        Dim MomentArm As Single
        Dim xPH As Single
        Dim yPH As Single
        Dim e As enumSnitt
        Dim NEd(10) As Single
        Dim MEd(10) As Single
        Dim VEd(10) As Single
        Dim i As Short


        mxv = 0.0#    ' bv?ggets vid denna tidpunkt i koden
        mx_left = cyraDex.Construction.Lasteffekt.xm_left.num
        mx_right = cyraDex.Construction.Lasteffekt.xm_right.num
        mxh = cyraDex.Construction.Lasteffekt.BX.num

        ' Puts the surcharge on the longer part: xm_left 2.5, xm_right 4 and BX 6 give 2.5 > 2, so
        ' the left part.
        Dim BackFill As Boolean = (mx_left - mxv) > (mxh - mx_right)

        ' Reset on every call so the envelope reflects only this run. The ±9999999 moments let the
        ' first combination set both ends while |M| stays below that.
        For e = enumSnitt.eSnitt_bpl_beg To enumSnitt.eSnitt_bpl_end
            mNEd_max(e) = 0.0#
            mMEd_max(e) = -9999999 ' Negativa max moment
            mVEd_max(e) = 0.0#

            mNEd_min(e) = 0.0#
            mMEd_min(e) = +9999999 ' Positiva min moment
            mVEd_min(e) = 0.0#
        Next

        For ne = enumSnittkraftTyp.eSnittKraftTyp_Min_Px To enumSnittkraftTyp.eSnittKraftTyp_Min_M_k4

            ' When index 4 is 1.0 or less in magnitude, mq, mbxeff and mexLeft keep the previous
            ' combination's values.
            ' Sent bunden: LastKomb är clsLastKombStd i caeEc102 men en annan klass i caeEc702.
            Dim LastKomb As Object = cyraDex.Construction.Lasteffekt.LastKomb
            ' Late binding resolves GetResult and the factor members at run time, so a missing
            ' member fails only when this line is reached.
            LastKomb.GetResult(ne, NEdULS)

            mLastFaktor = LastKomb.LastFaktor_Egentyngd_d(ne)
            mLastFaktor_Lastpabank = LastKomb.LastFaktor_Lastpabank(ne)                        'last från b?tg

            ' Ber?kna geom bima betongplatta

            If Math.Abs(NEdULS(4)) > 1.0 Then
                ' Entries 1 and 4 give the resultant's y position, and yPH becomes twice its
                ' distance to the nearer edge. For example, ypc 1, BY 4 and entry 1 = 0 give 1,
                ' then min(2, 6) = 2.
                MomentArm = NEdULS(1) / NEdULS(4)
                yPH = cyraDex.Construction.Lasteffekt.ypc.num + MomentArm
                yPH = (Math.Min(yPH * 2.0, (cyraDex.Construction.Lasteffekt.BY.num - yPH) * 2.0)) ' bima till hel segmentl?ngd


                ' Same along x using entry 3 with its sign reversed. Entry 3 = -500, entry 4 =
                ' 1000 and xpc 2.5 give xPH 3. With BX 6 that is not below 3, so mexLeft is False
                ' and mbxeff = 2*(6-3) = 6.
                xPH = -NEdULS(3) / NEdULS(4)
                xPH = cyraDex.Construction.Lasteffekt.xpc.num + xPH
                mexLeft = xPH < (cyraDex.Construction.Lasteffekt.BX.num / 2.0) ' OK

                If mexLeft Then
                    mbxeff = 2.0 * (xPH)
                Else
                    mbxeff = 2.0 * (cyraDex.Construction.Lasteffekt.BX.num - xPH)
                End If

                ' Uniform pressure over mbxeff by yPH: 1000/(6*2) ≈ 83.3 in the example.
                mq = NEdULS(4) / (mbxeff * yPH)

            End If

            Debug.Print(mq & vbTab & Str(mbxeff))


            ' Calc must follow the pressure update, because the ground-pressure loads read mq,
            ' mbxeff and mexLeft.
            Calc(BackFill)


            For e = enumSnitt.eSnitt_bpl_beg To enumSnitt.eSnitt_bpl_end
                NEd(e) = 0.0#
                MEd(e) = 0.0#
                VEd(e) = 0.0#
                For i = 0 To mAntalLaster
                    Laster(i).CurrentSnitt = e
                    If e = enumSnitt.eSnitt_bpl_4 Then
                        Debug.Print(e & vbTab & szText(i) & vbTab & Str(Laster(i).MEd))
                    End If
                    ' Ground pressure is subtracted unfactored. The surcharge uses its own factor,
                    ' and every other load uses mLastFaktor.
                    If Laster(i).Last = enumLaster.eGrundtryck Then
                        ' drar ifr?n laster
                        NEd(e) = NEd(e) - Laster(i).NEd
                        MEd(e) = MEd(e) - Laster(i).MEd
                        VEd(e) = VEd(e) - Laster(i).VEd
                    ElseIf Laster(i).Last = enumLaster.eOverlast_bpl Then
                        NEd(e) = NEd(e) + Laster(i).NEd * mLastFaktor_Lastpabank
                        MEd(e) = MEd(e) + Laster(i).MEd * mLastFaktor_Lastpabank
                        VEd(e) = VEd(e) + Laster(i).VEd * mLastFaktor_Lastpabank
                    Else
                        NEd(e) = NEd(e) + Laster(i).NEd * mLastFaktor
                        MEd(e) = MEd(e) + Laster(i).MEd * mLastFaktor
                        VEd(e) = VEd(e) + Laster(i).VEd * mLastFaktor
                    End If
                Next

                'Snedbelastning

                If mMEd_max(e) < MEd(e) Then
                    ' N?got l?ngt ifr?n h?ger fl?nk
                    mNEd_max(e) = NEd(e)
                    ' N and V are stored with the M that sets the envelope, so mNEd_max is the N
                    ' at maximum M, not the maximum N.
                    mMEd_max(e) = MEd(e)
                    mVEd_max(e) = VEd(e)
                End If
                If mMEd_min(e) > MEd(e) Then
                    ' N?got l?ngt fr?n v?nster fl?nk
                    mNEd_min(e) = NEd(e)
                    mMEd_min(e) = MEd(e)
                    mVEd_min(e) = VEd(e)
                End If
                If e = enumSnitt.eSnitt_bpl_4 Then
                    Debug.Print(e & vbTab & Str(i) & vbTab & Str(MEd(e)) & vbTab & Str(mMEd_max(e)) & vbTab & Str(mMEd_min(e)))
                End If

            Next
        Next


        ' Cleared before Geometri2Cd appends to it, so the text holds only this run.
        msz = Nothing


        Call Geometri2Cd()

        msz = msz & "Snitt" & vbTab &
                                "NEdmin" & vbTab & "MEdmin" & vbTab &
                                "VEdmin" & vbTab &
                                "NEdmax" & vbTab & "MEdmax" & vbTab &
                                "VEdmax" & vbCrLf
        For e = enumSnitt.eSnitt_bpl_beg To enumSnitt.eSnitt_bpl_end
            msz = msz & (e + 1).ToString("#") & vbTab &
                           mNEd_min(e).ToString("#.00") & vbTab &
                           mMEd_min(e).ToString("#.00") & vbTab &
                           mVEd_min(e).ToString("#.00") & vbTab &
                           mNEd_max(e).ToString("#.00") & vbTab &
                           mMEd_max(e).ToString("#.00") & vbTab &
                           mVEd_max(e).ToString("#.00") & vbCrLf
        Next


        ' The clipboard gets the geometry table followed by the force table.
        Clipboard.Clear()
        Clipboard.SetText(msz)


    End Sub


End Class
