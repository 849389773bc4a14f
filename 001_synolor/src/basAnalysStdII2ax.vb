' Runs a serviceability (cracked, stage II) analysis of a section under axial force and biaxial
' bending, then stores and prints the results for each section. AnalysStdII2ax iterates the slope
' of the neutral axis. On each pass it rotates the section, lets STDII2ax (using SIStdII2ax) find
' the compression-zone depth about the rotated axis, recomputes the cracked section properties and
' the moments about their centroid, and derives a new slope from them. CalcMaxSigma then uses
' Sigmayz to find the extreme concrete and steel stresses. The results go into the static
' per-section table in ResAnalys2ax, which ResAnalysSektion2ax and ResAnalysSigma2ax read back to
' write their tables. When the steel is in tension, CalcDefAef2ax, Msryz and a second STDII2ax
' call give the effective tension area and the steel stress under the cracking moments.
Option Strict Off
Option Explicit On

Imports System.Math

Module basAnalysStdII2ax
''' <summary>
''' Results come back through ByRef arguments. fSigmast is the largest steel tension, fSigmasr the
''' steel stress under the cracking moments, fh the full depth of the rotated section, fz the
''' compression-zone depth and fddk the depth of the tension steel. fDef, fAef and fAs are both
''' inputs and outputs.
''' </summary>
Public Sub AnalysStdII2ax(ByRef lSnitt As Integer, ByRef lGeom As Integer, ByRef lAntalArmKrd As Integer, _
                          ByRef fNd As Single, ByRef fMy As Single, ByRef fMz As Single, _
                          ByRef fEc As Single, ByRef fEcs As Single, ByRef fEs As Single, ByRef fFct As Single, ByRef fZeta As Single, _
                          ByRef fFieff As Single, _
                          ByRef fSigmast As Single, ByRef fSigmasr As Single, _
                          ByRef fh As Single, ByRef fz As Single, _
                          ByRef fddk As Single, _
                          ByRef fDef As Single, ByRef fAef As Single, ByRef fAs As Single)

    ' ******************************************************************
    ' Analys av ett 2-axligt tvärsnitt i bruksstadiet (stadium II).
    ' ******************************************************************

    Dim iAntPkt As Integer = 800
    Dim iMaxPkt As Integer = 1010

    Dim fTranMat(3, 3) As Single
    Dim fAreaTotal As Single
    Dim fyPkt(iMaxPkt) As Single, fzPkt(iMaxPkt) As Single
    Dim fyArm(400) As Single, fzArm(400) As Single, fAsArm(400) As Single

    Dim fIy As Single
    Dim fIz As Single
    Dim fIyz As Single

    Dim fArea As Single ' Tvärsnittets area.

    Dim fyt As Single, fzt As Single
    Dim fVinkel0 As Single
    Dim fxn As Single
    Dim fyp_temp As Single, fzp_temp As Single

    Dim fDeigz As Single
    Dim fNdi As Single
    Dim fNp As Single ' Förspänning

    Dim fAredc As Single, fAz0 As Single, fddk0 As Single, fIz0 As Single, fSsc As Single, fSss As Single

    Dim fAngl As Single
    Dim fElin As Single
    Dim fMyd As Single, fMzd As Single
    Dim fMyi As Single, fMzi As Single
    Dim fIyv As Single, fIzv As Single, fIyzv As Single
    Dim fMyv As Single, fMzv As Single

    Dim fSigmacc As Single, fyscc As Single, fzscc As Single
    Dim fSigmact As Single, fysct As Single, fzsct As Single
    Dim fSigmasst As Single, fysst As Single, fzsst As Single
    Dim fSigmactt As Single

    Dim szT As String

    Dim bNegMoment As Boolean
    Dim bZeroMz As Boolean
    Dim bZeroMy As Boolean

    Dim i As Integer

    ' These 1e-5 tolerances pick the special cases for the neutral-axis slope both here and inside
    ' the loop.
    bZeroMz = (System.Math.Abs(fMz) < 0.00001)
    bZeroMy = (System.Math.Abs(fMy) < 0.00001)

    ' A negative My is analysed by its magnitude fMyd, with bNegMoment passed on to the geometry
    ' routines; the z-results are negated again when saved. fMz keeps its sign.
    bNegMoment = (fMy < 0)

    fMyd = System.Math.Abs(fMy)
    fMzd = fMz

    ' Effective modular ratio, used both for the steel in the section properties and to turn
    ' concrete stress into steel stress. Example: Es 200000, Ec 33000, Fieff 2 gives
    ' 200000/33000*3 ≈ 18.2.
    fElin = fEs / fEc * (1 + fFieff)

    Call TRNMAT((1.0#), (0.0#), fVinkel0, fTranMat)

    Call cyraDex.Construction.Tvarsnitt.GenBZ(lGeom, fTranMat, False, bNegMoment, iAntPkt, fAreaTotal, fyPkt, fzPkt, fyp_temp, fzp_temp)

    Call cyraDex.Construction.Tvarsnitt.GenArmLagen(fTranMat, fyp_temp, fzp_temp, bNegMoment, lAntalArmKrd, fyArm, fzArm, fAsArm)

    ' fAreaTotal is the strip height (STDII2ax takes it as fDz), so fAreaTotal*iAntPkt is the full
    ' depth. Passing it as the compression-zone depth gives uncracked properties for the first
    ' slope estimate.
    Call cyraDex.Construction.Tvarsnitt.CalcIyIzIyz(fElin, fAreaTotal * iAntPkt, fAreaTotal, fyPkt, fzPkt, lAntalArmKrd, fyArm, fzArm, fAsArm, fArea, fIy, fIz, fIyz, fyt, fzt)

    '----------------------------------
    ' Beräkna tangens till vinkeln av neutrala axeln vid första iterationen.

    If (bZeroMz) Then
        fxn = 0.0#
    ElseIf (bZeroMy) Then
        fxn = 1.0#
    Else
        fxn = (fMzd * fIy) / (fMyd * fIz)
    End If
    fAngl = System.Math.Atan(fxn)

    fNp = 0.0# ' Förspänning

    ' Loop för att iterera fram rätt neutralaxel.
    For i = 1 To 20

        ' Each of the 20 passes (fixed count, no convergence test) rebuilds the rotated geometry
        ' from the current slope.
        Call GetTranMat(fxn, fTranMat)

        Call cyraDex.Construction.Tvarsnitt.GenBZ(lGeom, fTranMat, True, bNegMoment, iAntPkt, fAreaTotal, fyPkt, fzPkt, fyp_temp, fzp_temp)

        Call cyraDex.Construction.Tvarsnitt.GenArmLagen(fTranMat, fyp_temp, fzp_temp, bNegMoment, lAntalArmKrd, fyArm, fzArm, fAsArm)

        ' Moments are moved to the origin fyp_temp/fzp_temp of the rotated system. On the first
        ' pass fNdi has not been assigned yet, so it is 0 and no shift is made.
        fMyi = fMyd - fNdi * fzp_temp
        fMzi = fMzd + fNdi * fyp_temp

        ' Component of the moment about the rotated axis, which is the single moment STDII2ax
        ' balances against fNdi.
        fDeigz = fMyi * Cos(fAngl) + fMzi * Sin(fAngl)
        fNdi = fNd

        Call STDII2ax(fDeigz, fNdi, fNp, fEc, fEs, fFieff, fEcs, iAntPkt, fyPkt, fAreaTotal, lAntalArmKrd, _
         fzArm, fAsArm, fAredc, fAz0, fddk0, fIz0, fSsc, fSss, szT)

        ' Cracked properties: only the compression-zone depth fAredc of concrete counts.
        Call cyraDex.Construction.Tvarsnitt.CalcIyIzIyz(fElin, fAredc, fAreaTotal, fyPkt, fzPkt, lAntalArmKrd, fyArm, fzArm, fAsArm, fArea, fIy, fIz, fIyz, fyt, fzt)

        ' Transformera tyngdpunktens läge tillbaka.
        Call GetTranMat(-(fxn), fTranMat)
        ' The matrix for the opposite slope brings the cracked centroid back to the unrotated axes
        ' before the origin offset is added.
        Call TRNKRD(fyt, fzt, fTranMat, "LG")

        fyt = fyp_temp + fyt
        fzt = fzp_temp + fzt
        ' Moments about the cracked centroid are used for the stress checks after the loop.
        fMyi = fMyd - fNdi * fzt
        fMzi = fMzd + fNdi * fyt

        ' Rotated second moments. At angle 0 they equal fIy, fIz, fIyz; at 90° fIzv = fIy, fIyv =
        ' fIz and fIyzv = -fIyz.
        fIzv = fIy * (Sin(fAngl) ^ 2) + fIz * (Cos(fAngl) ^ 2) + fIyz * Sin(2 * fAngl)
        fIyv = fIy * (Cos(fAngl) ^ 2) + fIz * (Sin(fAngl) ^ 2) - fIyz * Sin(2 * fAngl)
        fIyzv = -0.5 * (fIz - fIy) * Sin(2 * fAngl) + fIyz * Cos(2 * fAngl)

        ' The next slope uses the cracked fIy/fIz from this pass.
        If (bZeroMz) Then
            fxn = 0.0#
        ElseIf (bZeroMy) Then
            fxn = 1.0#
        Else
            fxn = (fMzd * fIy) / (fMyd * fIz)
        End If
        fAngl = System.Math.Atan(fxn)
    Next i

    '--------------------------------------------------
    ' Beräkna de maximala spänningarna.
    Call CalcMaxSigma(lGeom, lAntalArmKrd, fyt, fzt, fArea, fIyv, fIzv, fIyzv, fNdi, fMyi, fMzi, fElin, _
        fSigmacc, fyscc, fzscc, fSigmact, fysct, fzsct, fSigmasst, fysst, fzsst)
    ' Only the first stress search sets fSigmast; the later CalcMaxSigma call does not change it.
    fSigmast = fSigmasst
    fddk = fddk0
    ' Full depth and compression-zone depth in the rotated system, both read by CalcDefAef2ax
    ' below.
    fh = fAreaTotal * iAntPkt
    fz = fAredc

    ' Spara resultaten.
    If (bNegMoment) Then
        ' For a negative moment the z-values and the product of inertia are negated, so the stored
        ' results refer to the original sign of My.
        Call ResAnalys2ax(lSnitt, lAntalArmKrd, bNegMoment, fxn, fAredc, fyt, -fzt, fyp_temp, -fzp_temp, _
         fArea, fIyv, fIzv, -fIyzv, fSigmacc, fSigmasst, fysst, -fzsst, "SAVE")
    Else
        Call ResAnalys2ax(lSnitt, lAntalArmKrd, bNegMoment, fxn, fAredc, fyt, fzt, fyp_temp, fzp_temp, _
         fArea, fIyv, fIzv, fIyzv, fSigmacc, fSigmasst, fysst, fzsst, "SAVE")
    End If

    ' The effective tension area and the cracking stress are computed only when the steel stress
    ' exceeds 1. Otherwise these outputs are zeroed.
    If (fSigmasst > 1.0#) Then
        ' A given fDef is kept; CalcDefAef2ax then computes fAef and fAs only where they are not
        ' positive.
        If (fDef > 0.001) Then
            Call CalcDefAef2ax(iAntPkt, fAreaTotal, fyPkt, fh, fz, fddk, lAntalArmKrd, fzArm, fAsArm, fDef, fAef, fAs)

        Else

            ' Without a given fDef, a stored value is loaded first, and it is computed only if
            ' that too is below 0.001.
            Call cyraDex.Construction.Tvarsnitt.AefDef2ax(lGeom, 1, fDef, fAef, fAs, "LOAD")

            If (fDef < 0.001) Then
                Call CalcDefAef2ax(iAntPkt, fAreaTotal, fyPkt, fh, fz, fddk, lAntalArmKrd, fzArm, fAsArm, fDef, fAef, fAs)
            End If
        End If

        ' Full depth again: uncracked properties, from which the cracking moments follow.
        Call cyraDex.Construction.Tvarsnitt.CalcIyIzIyz(fElin, fh, fAreaTotal, fyPkt, fzPkt, lAntalArmKrd, fyArm, fzArm, fAsArm, fArea, _
            fIy, fIz, fIyz, fyt, fzt)

        Call TransIyIzIyz(fTranMat, fAngl, fyp_temp, fzp_temp, fNdi, fMyd, fMzd, _
            fIy, fIz, fIyz, fyt, fzt, fIyv, fIzv, fIyzv, fMyi, fMzi)

        fSigmactt = MSR(fNd, (-fh / 2), fh, (fh / 2), fArea, fIyv, fFct, fZeta, 0.0#, 0.0#, 0.0#, 0.0#)

        ' The cracking moments are taken at the corner of largest concrete tension found by
        ' CalcMaxSigma, measured from the centroid. Msryz keeps the ratio Mz/My of the current
        ' moments.
        Call Msryz(fNdi, fMyi, fMzi, fFct, fZeta, fh, _
            fArea, fIyv, fIzv, fIyzv, fysct - fyt, fzsct - fzt, _
            fMyv, fMzv)

        ' The cracking moments are moved to the rotated origin as inside the loop, so STDII2ax
        ' sees the same kind of load.
        fMyi = fMyv - fNdi * fzp_temp
        fMzi = fMzv + fNdi * fyp_temp

        fDeigz = fMyi * Cos(fAngl) + fMzi * Sin(fAngl)
        fNdi = fNd

        Call STDII2ax(fDeigz, fNdi, fNp, fEc, fEs, fFieff, fEcs, iAntPkt, fyPkt, fAreaTotal, lAntalArmKrd, _
         fzArm, fAsArm, fAredc, fAz0, fddk0, fIz0, fSsc, fSss, szT)

        Call cyraDex.Construction.Tvarsnitt.CalcIyIzIyz(fElin, fAredc, fAreaTotal, fyPkt, fzPkt, lAntalArmKrd, fyArm, fzArm, fAsArm, fArea, fIy, fIz, fIyz, fyt, fzt)

        Call TransIyIzIyz(fTranMat, fAngl, fyp_temp, fzp_temp, fNdi, fMyv, fMzv, _
            fIy, fIz, fIyz, fyt, fzt, fIyv, fIzv, fIyzv, fMyi, fMzi)

        ' Concrete-based stress at the steel point of largest tension, scaled by fElin to a steel
        ' stress.
        fSigmasr = Sigmayz(fNdi, fMyi, fMzi, fArea, fIyv, fIzv, fIyzv, fysst - fyt, fzsst - fzt) * fElin

        Call CalcMaxSigma(lGeom, lAntalArmKrd, fyt, fzt, fArea, fIyv, fIzv, fIyzv, fNdi, fMyi, fMzi, fElin, _
            fSigmacc, fyscc, fzscc, fSigmact, fysct, fzsct, fSigmasst, fysst, fzsst)
    Else

        ' Without tensile steel stress the cracking results are zeroed; fAs is left as passed.
        fSigmast = 0.0#
        fSigmasr = 0.0#
        fDef = 0.0#
        fAef = 0.0#

    End If

End Sub

''' <summary>
''' Sign with a 1e-10 dead band: 1e-12 gives 0, 0.5 gives 1, -3 gives -1.
''' </summary>
Function lSgnf(ByRef fTal As Single) As Integer

    If (System.Math.Abs(fTal) < 0.0000000001) Then
        lSgnf = 0
    ElseIf (fTal > 0.0#) Then
        lSgnf = 1
    Else
        lSgnf = -1
    End If

End Function

''' <summary>
''' Reads only the slope, the lever fZ, the invert flag and the fytrn/fztrn pair of one section; the
''' other loaded values are dropped.
''' </summary>
Sub ResAnalysKort2ax(ByRef lSnitt As Integer, ByRef bInvertera As Boolean, ByRef fRiktnKoeff As Single, ByRef fZ As Single, ByRef fytrn As Single, ByRef fztrn As Single)
    Dim fytp As Single, fztp As Single
    Dim fArea As Single, fIy As Single, fIz As Single, fIyz As Single
    Dim fSigmacc As Single, fSigmast As Single
    Dim fysst As Single, fzsst As Single
    Dim lAntalArmKrd As Integer
    Dim szCOMND As String = "LOAD"
    Call ResAnalys2ax(lSnitt, lAntalArmKrd, bInvertera, fRiktnKoeff, fZ, _
        fytp, fztp, fytrn, fztrn, _
        fArea, fIy, fIz, fIyz, fSigmacc, fSigmast, _
        fysst, fzsst, szCOMND)

End Sub
''' <summary>
''' Keeps, per section, the value count lAntalKRD, the invert flag and 14 result values in slots 1
''' to 14 of fres. "SAVE" writes them, "LOAD" reads them, and any other command does nothing.
''' </summary>
Sub ResAnalys2ax(ByRef lSnitt As Integer, ByRef lAntalArmKrd As Integer, _
        ByRef bInvertera As Boolean, _
        ByRef fRiktnKoeff As Single, _
        ByRef fZ As Single, _
        ByRef fytp As Single, ByRef fztp As Single, _
        ByRef fytrn As Single, ByRef fztrn As Single, _
        ByRef fArea As Single, ByRef fIy As Single, ByRef fIz As Single, ByRef fIyz As Single, _
        ByRef fSigmacc As Single, ByRef fSigmast As Single, _
        ByRef fysst As Single, ByRef fzsst As Single, _
        ByRef szComnd As String)

    Const lAntalVal = 14 ' Antal variabler som sparas från beräknings rutinen
    Const lmaxSnitt = MaxAntalSnitt ' Maximalt antal snitt i plattan

    ' The Static arrays keep every section's results between calls for the life of the
    ' application. lSnitt must be 0..MaxAntalSnitt, or the index throws.
    Static fres(lmaxSnitt, lAntalVal) As Single
    Static lAntalKRD(lmaxSnitt, 1) As Integer

    Static bDragenArEjZero(lmaxSnitt) As Boolean

    If szComnd = "LOAD" Then
        lAntalArmKrd = lAntalKRD(lSnitt, 1)
        bInvertera = bDragenArEjZero(lSnitt)
        fRiktnKoeff = fres(lSnitt, 1)
        fZ = fres(lSnitt, 2)
        fytp = fres(lSnitt, 3)
        fztp = fres(lSnitt, 4)
        fytrn = fres(lSnitt, 5)
        fztrn = fres(lSnitt, 6)
        fArea = fres(lSnitt, 7)
        fIy = fres(lSnitt, 8)
        fIz = fres(lSnitt, 9)
        fIyz = fres(lSnitt, 10)
        fSigmacc = fres(lSnitt, 11)
        fSigmast = fres(lSnitt, 12)
        fysst = fres(lSnitt, 13)
        fzsst = fres(lSnitt, 14)
    ElseIf szComnd = "SAVE" Then
        lAntalKRD(lSnitt, 1) = lAntalArmKrd
        bDragenArEjZero(lSnitt) = bInvertera
        fres(lSnitt, 1) = fRiktnKoeff
        fres(lSnitt, 2) = fZ
        fres(lSnitt, 3) = fytp
        fres(lSnitt, 4) = fztp
        fres(lSnitt, 5) = fytrn
        fres(lSnitt, 6) = fztrn
        fres(lSnitt, 7) = fArea
        fres(lSnitt, 8) = fIy
        fres(lSnitt, 9) = fIz
        fres(lSnitt, 10) = fIyz
        fres(lSnitt, 11) = fSigmacc
        fres(lSnitt, 12) = fSigmast
        fres(lSnitt, 13) = fysst
        fres(lSnitt, 14) = fzsst
    End If

End Sub

''' <summary>
''' Moves the centroid back to unrotated axes, gives the moments about it and rotates the second
''' moments by fVinkel. The steps are the same as the ones inside the loop of AnalysStdII2ax.
''' </summary>
Sub TransIyIzIyz(ByRef fTranMat(,) As Single, ByRef fVinkel As Single, _
            ByRef fytrn As Single, ByRef fztrn As Single, _
            ByRef fNd As Single, ByRef fMy0 As Single, ByRef fMz0 As Single, _
            ByRef fIy0 As Single, ByRef fIz0 As Single, ByRef fIyz0 As Single, _
            ByRef fytp As Single, ByRef fztp As Single, _
            ByRef fIy As Single, ByRef fIz As Single, ByRef fIyz As Single, _
            ByRef fMy As Single, ByRef fMz As Single)
    ' -----------------------------------------------------------------------
    ' Rutinen bestämmer hur tröghetsmomenten gäller vid en transformerad axel.
    ' fTranMat: Translationsmatris.
    ' fVinkel : Vinkeln för transformationen.
    ' fytrn : Transformationstal. Nya origo för y-koordinat.
    ' fztrn : Transformationstal. Nya origo för z-koordinat.
    '---------------------------------------------------------------------

    Call TRNKRD(fytp, fztp, fTranMat, "LG")
    fytp = fytrn + fytp
    fztp = fztrn + fztp

    ' Snittkrafter
    fMy = fMy0 - fNd * fztp
    fMz = fMz0 + fNd * fytp


    ' At fVinkel 90° the results are fIz = fIy0, fIy = fIz0 and fIyz = -fIyz0.
    fIz = fIy0 * (Sin(fVinkel) ^ 2) + fIz0 * (Cos(fVinkel) ^ 2) + fIyz0 * Sin(2 * fVinkel)
    fIy = fIy0 * (Cos(fVinkel) ^ 2) + fIz0 * (Sin(fVinkel) ^ 2) - fIyz0 * Sin(2 * fVinkel)
    fIyz = -0.5 * (fIz0 - fIy0) * Sin(2 * fVinkel) + fIyz0 * Cos(2 * fVinkel)

End Sub


''' <summary>
''' Builds the matrix from the direction (1, -slope); the angle TRNMAT returns is discarded.
''' </summary>
Sub GetTranMat(ByRef fRiktnKoeff As Single, ByRef fTranMat(,) As Single)
    ' Hjälprutin för att få tag i en translationsmatris.

    Dim fAngl As Single

    Call TRNMAT((1.0#), -(fRiktnKoeff), fAngl, fTranMat)

End Sub

''' <summary>
''' Finds the most compressed corner of the concrete outline and the most stressed steel layer.
''' Stresses are taken relative to the centroid fytp/fztp.
''' </summary>
Sub CalcMaxSigma(ByRef lGeom As Integer, ByRef lAntalArmKrd As Integer, _
        ByRef fytp As Single, ByRef fztp As Single, _
        ByRef fArea As Single, ByRef fIy As Single, ByRef fIz As Single, ByRef fIyz As Single, _
        ByRef fNd As Single, ByRef fMy As Single, ByRef fMz As Single, ByRef fAlpha As Single, _
        ByRef fSigmacc As Single, ByRef fyscc As Single, ByRef fzscc As Single, _
        ByRef fSigmact As Single, ByRef fysct As Single, ByRef fzsct As Single, _
        ByRef fSigmast As Single, ByRef fysst As Single, ByRef fzsst As Single)

    Dim fSigma As Single
    Dim fPkt(2, 100) As Single

    ' Because the extremes start at 0, only compression (negative) or tension (positive) can set
    ' them. If no corner is compressed, fSigmacc stays 0 and fyscc/fzscc keep the values passed
    ' in.
    fSigmacc = 0.0#
    fSigmact = 0.0#

    Dim fyArm As Single, fzArm As Single, fAsArm As Single
    Dim lAntPkt As Integer
    Dim bGeom As Boolean

    ' The corner points come from the stored outline of geometry lGeom. fPkt holds at most 100 of
    ' them.
    Call cyraDex.Construction.Tvarsnitt.BtgGeom(lGeom, 1, bGeom, fPkt, lAntPkt, "LOAD")

    Dim i As Integer
    For i = 1 To lAntPkt

        ' Beräkna spänningen i det aktuella hörnet.
        fSigma = Sigmayz(fNd, fMy, fMz, fArea, fIy, fIz, fIyz, fPkt(1, i) - fytp, fPkt(2, i) - fztp)

        If (fSigma < fSigmacc) Then
            fSigmacc = fSigma
            fyscc = fPkt(1, i)
            fzscc = fPkt(2, i)
        End If

        If (fSigma > fSigmact) Then
            fSigmact = fSigma
            fysct = fPkt(1, i)
            fzsct = fPkt(2, i)
        End If

    Next i

    fSigmast = 0.0#
    For i = 1 To lAntalArmKrd

        ' Läs in koordinaterna för armeringslagret.
        Call cyraDex.Construction.Tvarsnitt.ArmLagen(i, fyArm, fzArm, fAsArm, "LOAD")

        ' Spänningen i armeringen
        fSigma = Sigmayz(fNd, fMy, fMz, fArea, fIy, fIz, fIyz, fyArm - fytp, fzArm - fztp)

        ' fAlpha turns the concrete-based stress into a steel stress. Only tension above 0 is kept
        ' for fSigmast.
        fSigma = fSigma * fAlpha

        If (fSigma > fSigmast) Then
            fSigmast = fSigma
            fysst = fyArm
            fzsst = fzArm
        End If

    Next i

End Sub

''' <summary>
''' Biaxial bending stress with a product of inertia, at point (fy, fz) measured from the centroid.
''' </summary>
Function Sigmayz(ByRef fNd As Single, _
        ByRef fMy As Single, _
        ByRef fMz As Single, _
        ByRef fArea As Single, _
        ByRef fIy As Single, _
        ByRef fIz As Single, _
        ByRef fIyz As Single, _
        ByRef fy As Single, ByRef fz As Single) As Single

    ' *************************************************
    ' Bestämmer spänningen i en punkt p på betongtvärsnittet.
    ' *************************************************

    Dim fSigmayz As Single
    ' With fIyz 0 this reduces to N/A + My*z/Iy - Mz*y/Iz. Example: N 0, My 10, Iy 2, Iz 1, z 0.1,
    ' y 0 gives 10*1*0.1/2 = 0.5.
    fSigmayz = fNd / fArea + (fMy * (fIz * fz + fIyz * fy) - fMz * (fIy * fy + fIyz * fz)) / (fIy * fIz - fIyz ^ 2)

    Dim fSigma As Single
    fSigma = fNd / fArea + fMy * fz / fIy

    Sigmayz = fSigmayz

End Function

Sub Msryz(ByRef fNd As Single, _
        ByRef fMy As Single, ByRef fMz As Single, _
        ByRef fFct As Single, ByRef fZeta As Single, ByRef fh As Single, _
        ByRef fArea As Single, _
        ByRef fIy As Single, ByRef fIz As Single, ByRef fIyz As Single, _
        ByRef fy As Single, ByRef fz As Single, _
        ByRef fMsry As Single, ByRef fMsrz As Single)

    ' *************************************************
    ' Bestämmer momenten vid vilka spänningen i punkten (fy, fz)
    ' når betongens draghållfasthet.
    ' *************************************************

    Dim fKmin As Single
    ' kmin = 0.6+0.4/h^0.25 held between 1.0 and 1.45. Example: h 0.2 gives 1.20, h 0.05 gives
    ' 1.45 at the cap.
    fKmin = System.Math.Min(1.45, System.Math.Max(0.6 + 0.4 / fh ^ 0.25, 1.0#))

    Dim fKc As Single
    fKc = fKmin * fFct / fZeta

    Dim fKt As Single
    ' Under axial compression (N/A < 0) the axial term is taken in full. Otherwise it is scaled by
    ' kmin.
    If (fNd / fArea < 0.0#) Then
        fKt = 1.0#
    Else
        fKt = fKmin
    End If

    Dim fyzq As Single
    ' Mz is kept in proportion to My, so My must not be zero.
    fyzq = fMz / fMy

    ' Sets Sigmayz equal to fKc, with Mz = fyzq*My and the axial term scaled by fKt, and solves
    ' for My.
    fMsry = (fKc - fKt * fNd / fArea) * (fIy * fIz - fIyz ^ 2) / (fIz * fz + fIyz * fy - fyzq * (fIy * fy + fIyz * fz))
    fMsrz = fyzq * fMsry

End Sub


''' <summary>
''' Reads each section's stored stage II results and writes one table row with depth, angle,
''' centroid and section properties.
''' </summary>
Sub ResAnalysSektion2ax(ByRef lAntalSnitt As Integer)
    ' Skriv tvärsnittsdata för de 2-axliga snitten till resultatdokumentet.

    Dim fRiktnKoeff As Single, fZ As Single, fytp As Single, fztp As Single, fytrn As Single, fztrn As Single
    Dim fArea As Single, fIy As Single, fIz As Single, fIyz As Single
    Dim fSigmacc As Single, fSigmast As Single, fysst As Single, fzsst As Single
    Dim lAntalArmKrd As Integer
    Dim lMantA As Integer, lExpA As Integer
    Dim lMantIy As Integer, lExpIy As Integer
    Dim lMantIz As Integer, lExpIz As Integer
    Dim lMantIyz As Integer, lExpIyz As Integer
    Dim bInvertera As Boolean
    Dim sText(2) As String
    Dim lSnitt As Integer

    sText(0) = "Bruksstadie...................................................@"
    sText(1) = "Snitt z  Vinkel  ytp   ztp     Area      Iy        Iz       Iyz"
    sText(2) = " nr   mm grader  mm    mm      m²        m4        m4        m"

    cyraDex.Doc.AddRows(2)
    cyraDex.Doc.BeginTable(5)
    cyraDex.Doc.AddText(sText(0))

    ' Loop snitt
    For lSnitt = 1 To lAntalSnitt
        ' Finns det snittkrafter för 2-axligt.
        If cyraDex.Construction.FinnsSnittKrafter2ax(lSnitt, 2) Then

            Call ResAnalys2ax(lSnitt, lAntalArmKrd, bInvertera, _
                                fRiktnKoeff, fZ, fytp, fztp, fytrn, fztrn, _
                                fArea, fIy, fIz, fIyz, fSigmacc, fSigmast, _
                                fysst, fzsst, "LOAD")

            ' Splits each value into an integer mantissa and exponent with 3 digits, printed as
            ' mantissa*E exponent.
            Call Float2MantExp(fArea, lMantA, lExpA, 3)
            Call Float2MantExp(fIy, lMantIy, lExpIy, 3)
            Call Float2MantExp(fIz, lMantIz, lExpIz, 3)
            Call Float2MantExp(fIyz, lMantIyz, lExpIyz, 3)

            ' When a new page starts, the two column headings are written again.
            If (cyraDex.Doc.PrintHeading(1) = True) Then

                ' Skriv rubrik även på nya sidan.
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(sText(1))     ' * Tabellrubrik 1

                cyraDex.Doc.AddText(sText(2))     ' * Tabellrubrik 2
            End If


            ' Metres become millimetres (*1000), and the slope becomes an angle in degrees through
            ' atan.
            cyraDex.Doc.AddWrite(New String() {"I3", "F6.0", "F5.1", "F6.0", "F6.0", "F5.0", "A", "F3.0", "F5.0", "A", "F3.0", "F5.0", "A", "F3.0", "F5.0", "A", "F3.0"}, _
                lSnitt, _
                fZ * 1000.0#, _
                System.Math.Atan(fRiktnKoeff) * 180 / PI, _
                fytp * 1000.0#, _
                fztp * 1000.0#, _
                lMantA, "*E", lExpA, _
                lMantIy, "*E", lExpIy, _
                lMantIz, "*E", lExpIz, _
                lMantIyz, "*E", lExpIyz)

        End If
    Next lSnitt

    cyraDex.Doc.EndTable()

End Sub


''' <summary>
''' Writes a row per section with the compression-zone depth, the angle, the largest concrete
''' compression and the largest steel tension. Coordinates are given in mm.
''' </summary>
Sub ResAnalysSigma2ax(ByRef lAntalSnitt As Integer)
    ' Skriv spänningarna för de 2-axliga snitten till resultatdokumentet.

    Dim lSnitt As Integer, lAntalArmKrd As Integer
    Dim bInvertera As Boolean
    Dim sText(2) As String

    Dim fRiktnKoeff As Single, fZ As Single, fytp As Single, fztp As Single, fytrn As Single, fztrn As Single
    Dim fArea As Single, fIy As Single, fIz As Single, fIyz As Single
    Dim fSigmacc As Single, fSigmast As Single, fysst As Single, fzsst As Single

    Const fSkala As Single = 1000

    sText(0) = "Bruksstadie...................................................@"
    sText(1) = "Snitt  z  Vinkel  Sigma,cc   ykrd  zkrd  Sigma,st  ykrd  zkrd"
    sText(2) = " nr   mm  grader     MPa      mm    mm     MPa      mm    mm"

    cyraDex.Doc.AddRows(2)
    cyraDex.Doc.BeginTable(5)
    cyraDex.Doc.AddText(sText(0))

    ' Loop snitt.
    For lSnitt = 1 To lAntalSnitt

        ' Finns det snittkrafter för 2-axligt.
        If cyraDex.Construction.FinnsSnittKrafter2ax(lSnitt, 2) Then

            Call ResAnalys2ax(lSnitt, lAntalArmKrd, bInvertera, _
                fRiktnKoeff, fZ, fytp, fztp, fytrn, fztrn, _
                fArea, fIy, fIz, fIyz, fSigmacc, fSigmast, _
                fysst, fzsst, "LOAD")

            If (cyraDex.Doc.PrintHeading(1) = True) Then

                ' Skriv rubrik även på nya sidan.
                cyraDex.Doc.AddRows(1)
                cyraDex.Doc.AddText(sText(1))     ' * Tabellrubrik 1

                cyraDex.Doc.AddText(sText(2))     ' * Tabellrubrik 2
            End If

            ' The coordinates after Sigma,cc are the stored fytrn/fztrn, which AnalysStdII2ax
            ' saves from the origin of the rotated system.
            cyraDex.Doc.AddWrite(New String() {"I3", "F6.0", "F7.1", "F9.1", "F8.0", "F6.0", "F9.1", "F8.0", "F6.0"}, lSnitt, fZ * fSkala, _
                           System.Math.Atan(fRiktnKoeff) * 180 / PI, _
                                fSigmacc, fytrn * fSkala, fztrn * fSkala, fSigmast, fysst * fSkala, fzsst * fSkala)

        End If
    Next

    cyraDex.Doc.EndTable()

End Sub

Sub STDII2ax(ByRef fM As Single, ByRef fN As Single, ByRef fNp As Single, _
             ByRef fEc As Single, ByRef fEs As Single, ByRef fFieff As Single, ByRef fEcs As Single, _
             ByRef iAntPkt As Integer, ByRef fBz() As Single, ByRef fDz As Single, _
             ByRef lAntalArmKrd As Integer, ByRef fzArm() As Single, ByRef fAsArm() As Single, _
             ByRef fAredc As Single, ByRef fAz0 As Single, ByRef fddk0 As Single, ByRef fIz0 As Single, _
             ByRef fSsc As Single, ByRef fSss As Single, ByRef szT As String)
    ' ******************************************************************
    ' Stadium II (sprucken betong, ingen dragen betong) för ett snitt
    ' kring den vridna axeln: strimlor 1..iAntPkt med bredden fBz och
    ' höjden fDz från tryckkanten z = 0, armering fzArm/fAsArm.
    ' fM är momentet kring tryckkanten (positivt ger tryck vid z = 0) och
    ' fN normalkraften (positiv drag). Spänningen är k*(z - x) med drag
    ' positivt; x bestäms ur N*I(x) - M*S(x) = 0, där S och I är ideella
    ' statiska momentet och momentet kring tryckkanten av ytorna ovanför
    ' neutrallagret (betong) och av armeringen (Es/Ec*(1+FIeff), i tryckt
    ' zon en mindre). fNp (förspänning) är 0 i alla anrop.
    ' Ut: fAredc tryckzonens höjd (0..h), fAz0 tryckzonens betongarea,
    ' fddk0 dragarmeringens tyngdpunkt från tryckkanten, fIz0 ideellt
    ' tröghetsmoment kring neutrallagret, fSsc betongspänning i
    ' tryckkanten och fSss spänningen i dragarmeringens tyngdpunkt.
    ' ******************************************************************
    Dim fAlpha As Single = fEs / fEc * (1 + fFieff)
    Dim fh As Double = iAntPkt * fDz
    Dim xs(), G() As Double
    Dim S, I, x, x0, x1, k As Double
    Dim bFunnen As Boolean = False
    Dim j As Integer

    ' Sökpunkter för x: tätt över tvärsnittets höjd, glesare utanför.
    Dim lx As New List(Of Double)
    ' Trial depths: 5 far above, 301 every h/100 from -h to 2h, 4 far below, 310 points in all. G
    ' changes sign between those that bracket a root.
    For Each t As Double In New Double() {-1000, -100, -20, -5, -2}
        lx.Add(t * fh)
    Next
    For j = 0 To 300
        lx.Add((-1 + j / 100) * fh)
    Next
    For Each t As Double In New Double() {5, 20, 100, 1000}
        lx.Add(t * fh)
    Next
    xs = lx.ToArray
    ReDim G(xs.Length - 1)
    ' G(x) = N*I(x) - M*S(x), evaluated at every trial depth.
    For j = 0 To xs.Length - 1
        Call SIStdII2ax(xs(j), fAlpha, iAntPkt, fBz, fDz, lAntalArmKrd, fzArm, fAsArm, S, I)
        G(j) = fN * I - fM * S
    Next

    ' Första teckenbytet vars rot ger tryck vid z = 0 (k > 0).
    For j = 0 To xs.Length - 2
        ' A sign change, counting an exact zero, brackets a root. Roots are tried from the top
        ' down, and the first one with k > 0 is kept.
        If (G(j) <= 0 And G(j + 1) > 0) Or (G(j) >= 0 And G(j + 1) < 0) Then
            x0 = xs(j) : x1 = xs(j + 1)
            For n As Integer = 1 To 60
                ' Bisection: 60 halvings shrink the bracket by a factor 2^60, far below Single
                ' precision.
                x = (x0 + x1) / 2
                Call SIStdII2ax(x, fAlpha, iAntPkt, fBz, fDz, lAntalArmKrd, fzArm, fAsArm, S, I)
                If Math.Sign(fN * I - fM * S) = Math.Sign(G(j)) Then x0 = x Else x1 = x
            Next
            x = (x0 + x1) / 2
            Call SIStdII2ax(x, fAlpha, iAntPkt, fBz, fDz, lAntalArmKrd, fzArm, fAsArm, S, I)
            If Math.Abs(I) > Math.Abs(S) * fh * 0.000001 Then k = fM / I Else k = fN / S
            ' A root with k ≤ 0 would put tension at the compressed edge, so the search goes on to
            ' the next sign change.
            If k > 0 Then bFunnen = True : Exit For
        End If
    Next

    szT = ""
    If Not bFunnen Then
        ' Ingen jämvikt med sprucken zon: helt tryckt eller helt draget tvärsnitt.
        If fN < 0 Then x = 1000 * fh Else x = -1000 * fh
        Call SIStdII2ax(x, fAlpha, iAntPkt, fBz, fDz, lAntalArmKrd, fzArm, fAsArm, S, I)
        If Math.Abs(S) > 0 Then k = fN / S Else k = 0
        szT = "Ingen jämvikt i stadium II"
    End If

    ' Clamped to the section: with h 0.3, x 0.45 gives 0.3 and x -0.1 gives 0.
    fAredc = CSng(Math.Max(0, Math.Min(x, fh)))

    ' Tryckzonens betongarea och dragarmeringens tyngdpunkt.
    Dim fAs As Double = 0, fAsz As Double = 0, zmax As Double = 0
    fAz0 = 0
    ' Counts only the part of each strip above fAredc. Example: fDz 0.01 and fAredc 0.025 count
    ' strips 1 and 2 fully and 0.005 of strip 3.
    For j = 1 To iAntPkt
        fAz0 = fAz0 + fBz(j) * Math.Max(0, Math.Min(fDz, fAredc - (j - 1) * fDz))
    Next
    For j = 1 To lAntalArmKrd
        ' Bars below the neutral axis (z > x) count as tension steel. If there are none, fddk0
        ' falls back to the deepest bar, or to 0 without bars.
        If fzArm(j) > x Then fAs += fAsArm(j) : fAsz += fAsArm(j) * fzArm(j)
        zmax = Math.Max(zmax, fzArm(j))
    Next
    If fAs > 0 Then fddk0 = CSng(fAsz / fAs) Else fddk0 = CSng(zmax)

    ' I - x*S = Σ(z-x)²dA, the second moment about the neutral axis.
    fIz0 = CSng(I - x * S)
    ' Stress k*(z-x) at z = 0 using the clamped depth, negative for compression.
    fSsc = CSng(-k * fAredc)
    fSss = CSng(fAlpha * k * (fddk0 - x))

End Sub

''' <summary>
''' Sums over strips from the compressed edge down to x, then over all bars.
''' </summary>
Private Sub SIStdII2ax(ByVal x As Double, ByVal fAlpha As Single, _
            ByRef iAntPkt As Integer, ByRef fBz() As Single, ByRef fDz As Single, _
            ByRef lAntalArmKrd As Integer, ByRef fzArm() As Single, ByRef fAsArm() As Single, _
            ByRef S As Double, ByRef I As Double)
    ' S = summa (z - x) dA och I = summa (z - x) z dA för betongen ovanför
    ' neutrallagret (z < x) och armeringen, se STDII2ax.
    Dim a As Double, b As Double
    S = 0 : I = 0
    For j As Integer = 1 To iAntPkt
        a = (j - 1) * fDz
        ' Strips are ordered from z = 0 downward, so the first strip starting at or below x ends
        ' the sum. When x ≤ 0 no concrete counts.
        If a >= x Then Exit For
        b = Math.Min(j * fDz, x)
        ' Exact integrals of (z-x) and (z-x)z over the strip part [a, b]. Example: width 1, x
        ' 0.05, a 0, b 0.05 gives S = -0.00125 and I ≈ -2.08e-5.
        S += fBz(j) * ((b * b - a * a) / 2 - x * (b - a))
        I += fBz(j) * ((b ^ 3 - a ^ 3) / 3 - x * (b * b - a * a) / 2)
    Next
    For j As Integer = 1 To lAntalArmKrd
        ' As in CalcIyIzIyz: bars in the compression zone replace concrete already counted.
        If fzArm(j) > x Then a = fAlpha * fAsArm(j) Else a = (fAlpha - 1) * fAsArm(j)
        S += a * (fzArm(j) - x)
        I += a * (fzArm(j) - x) * fzArm(j)
    Next
End Sub

''' <summary>
''' Also used with a stored or user-given fDef, when only the area and steel sums are missing.
''' </summary>
Sub CalcDefAef2ax(ByRef iAntPkt As Integer, ByRef fDz As Single, ByRef fBz() As Single, _
                  ByRef fh As Single, ByRef fx As Single, ByRef fd As Single, _
                  ByRef lAntalArmKrd As Integer, ByRef fzArm() As Single, ByRef fAsArm() As Single, _
                  ByRef fDef As Single, ByRef fAef As Single, ByRef fAs As Single)
    ' ******************************************************************
    ' Effektiv dragen höjd fDef, effektiv area fAef och armeringsarean fAs
    ' i den, Ec2 7.3.2 (3): hc,ef = min(2.5(h - d), (h - x)/3, h/2), högst
    ' Parametrar Defmax när den är angiven. Höjderna räknas från
    ' tryckkanten i det vridna systemet (strimlor fBz, armering fzArm).
    ' Ett givet fDef (och fAef, fAs) behålls.
    ' ******************************************************************
    If fDef <= 0.001 Then
        ' Example: h 0.3, d 0.25, x 0.1 gives min(0.125, 0.0667, 0.15) = 0.0667.
        fDef = Math.Min(2.5 * (fh - fd), Math.Min((fh - fx) / 3, fh / 2))
        If cyraDex.Construction.Param.Defmax.num > 0 Then fDef = Math.Min(fDef, cyraDex.Construction.Param.Defmax.num)
    End If

    ' The effective zone runs from depth fzef down to the tension edge h.
    Dim fzef As Single = fh - fDef
    If fAef <= 0 Then
        fAef = 0
        For j As Integer = 1 To iAntPkt
            ' Each strip counts only its part below fzef, between 0 and its full height fDz.
            fAef = fAef + fBz(j) * Math.Max(0, Math.Min(fDz, j * fDz - fzef))
        Next
    End If
    If fAs <= 0 Then
        fAs = 0
        For j As Integer = 1 To lAntalArmKrd
            ' Bars at or below fzef count in fAs.
            If fzArm(j) >= fzef Then fAs = fAs + fAsArm(j)
        Next
    End If
End Sub

End Module
