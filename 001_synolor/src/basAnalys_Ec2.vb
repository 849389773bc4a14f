' Computes stresses, bending capacity, curvatures and crack widths for a layered cross-section,
' with depth z measured down from its top edge. ICS sums a width profile in strips of thickness DZ
' and adds top and bottom reinforcement weighted by ALPHA. This gives area AID, centroid depth
' ZTPID and second moment IID. STDI, SigmaStdI, STDETT, MSR and KI take those three values as
' inputs, so ICS has to run first for the same section. Results come back either as function
' values or through ByRef parameters.
Imports System.Math

Module basAnalys_Ec2

#Region "Tatt fra STAT3"

  '------------------------------------------------------------------------------------------
  ' Navn : Stdi
  '------------------------------------------------------------------------------------------
  Public Sub STDI(ByRef MDIM As Single, ByRef NDIM As Single, ByRef NEXC As Single, _
                  ByRef ALPHA As Single, ByRef H As Single, ByRef DTK As Single, ByRef EP As Single, ByRef ES As Single, _
                  ByRef ASDK As Single, ByRef DDK As Single, ByRef ZTPID As Single, _
                  ByRef AID As Single, ByRef IID As Single, ByRef SCC As Single, ByRef SCT As Single, ByRef SSC As Single, ByRef SST As Single)

    ' MR is the moment about the centroid ZTPID. It is MDIM reduced by NDIM acting at lever
    ' ZTPID+NEXC and by the force EP*ES*ASDK acting at lever DDK-ZTPID. NR removes that same force
    ' from the axial load.
    Dim MR As Single
    Dim NR As Single


    'Beregner spennninger

    MR = MDIM - NDIM * (ZTPID + NEXC) - EP * ES * ASDK * (DDK - ZTPID)
    NR = NDIM - EP * ES * ASDK

    ' The stress is linear in depth, NR/AID plus or minus MR/IID times the distance from the
    ' centroid, taken at the top fibre (z=0) and the bottom fibre (z=H).
    SCC = NR / AID - MR / IID * ZTPID
    SCT = NR / AID + MR / IID * (H - ZTPID)

    ' The steel stresses read the concrete stress at the bar depths DTK and DDK and scale it by
    ' ALPHA.
    SSC = (NR / AID - MR / IID * (ZTPID - DTK)) * ALPHA
    SST = (NR / AID + MR / IID * (DDK - ZTPID)) * ALPHA

  End Sub

  '------------------------------------------------------------------------------------------
  ' Navn : SigmaStdI          Kontroll av stusser
  '------------------------------------------------------------------------------------------
  Public Sub SigmaStdI(ByRef MDIM As Single, ByRef NDIM As Single, ByRef NEXC As Single, _
                  ByRef H As Single, ByRef ZTPID As Single, _
                  ByRef AID As Single, ByRef IID As Single, ByRef SCC As Single, ByRef SCT As Single)

    ' Same fibre stresses as STDI, but without the EP*ES*ASDK term and without steel stresses.
    Dim MR As Single


    'Beregner spennninger

    MR = MDIM - NDIM * (ZTPID + NEXC)

    SCC = NDIM / AID - MR / IID * ZTPID
    SCT = NDIM / AID + MR / IID * (H - ZTPID)


  End Sub


  '------------------------------------------------------------------------------------------
  ' Navn : Ics
  '------------------------------------------------------------------------------------------
  Public Sub ICS(ByRef ALPHA As Single, ByRef ZC As Single, ByRef BREDD() As Single, ByRef DZ As Single, ByRef ASTK As Single, _
                 ByRef DTK As Single, ByRef ASDK As Single, ByRef DDK As Single, ByRef IC As Single, _
                 ByRef _IS As Single, ByRef ZTPID As Single, ByRef AID As Single, ByRef IID As Single)


    ' VB starts these locals at zero. When ZC <= DZ, S1 and S0 therefore stay 0, and AID and ZTPID
    ' come from the reinforcement alone.
    Dim S1 As Single
    Dim S0 As Single
    Dim I0 As Single
    Dim Z0 As Single

    Dim z As Single
    Dim DA As Single

    Dim FACTT As Single
    Dim FACTD As Single

    Dim N1 As Integer

    If ZC > DZ Then
      ' N1 is the number of strips. For example, ZC=0.3 and DZ=0.1 give 3 strips. Math.Round
      ' rounds midpoints to even, so 2.5 gives 2. The count is capped at UBound(BREDD), and
      ' BREDD(0) is never read.
      N1 = Min(Round(ZC / DZ), UBound(BREDD))
      S1 = 0.0F
      S0 = 0.0F
      I0 = 0.0F
      For j As Integer = 1 To N1
        ' Each strip is represented by its midpoint depth (midpoint rule).
        z = (j - 0.5) * DZ
        DA = BREDD(j) * DZ
        S1 = S1 + DA
        S0 = S0 + z * DA
        I0 = I0 + z ^ 2 * DA
      Next
      Z0 = S0 / S1
      ' The parallel-axis shift moves I0 from the top edge to the strips' own centroid. For
      ' BREDD=1 and three strips of 0.1: S1=0.3, S0=0.045, Z0=0.15, I0=0.00875, so IC=0.002.
      IC = I0 - S1 * Z0 ^ 2
    Else
      ' With no strips, Z0 is placed midway between the bars and is used only for _IS.
      Z0 = (DTK + DDK) / 2.0F
      IC = 0.0F
    End If

    ' _IS is taken about Z0. The threshold skips the sum when there is effectively no steel.
    If (ASTK + ASDK) > 0.000001 Then
      _IS = ASTK * (Z0 - DTK) ^ 2 + ASDK * (DDK - Z0) ^ 2
    Else
      _IS = 0.0F
    End If

    ' When a bar lies inside the integrated depth, its own area is already counted in S1. It
    ' therefore gets ALPHA-1, while a bar outside gets the full ALPHA. The top bar also needs
    ' strips to exist (ZC > DZ).
    If ZC > DZ And ZC > DTK Then
      FACTT = (ALPHA - 1.0F)
    Else
      FACTT = ALPHA
    End If
    If ZC > DDK Then
      FACTD = (ALPHA - 1.0F)
    Else
      FACTD = ALPHA
    End If

    'Efektivt tverrsnitt
    AID = S1 + ASTK * FACTT + ASDK * FACTD 'AI
    ' The centroid is the weighted first moment divided by AID. IID shifts the concrete and each
    ' weighted bar to ZTPID by the parallel-axis rule.
    ZTPID = (S0 + DTK * ASTK * FACTT + DDK * ASDK * FACTD) / AID 'ZI
    IID = IC + S1 * (Z0 - ZTPID) ^ 2 + ASTK * FACTT * (ZTPID - DTK) ^ 2 + ASDK * FACTD * (DDK - ZTPID) ^ 2

  End Sub

  '------------------------------------------------------------------------------------------
  ' Navn : STDETT
  '------------------------------------------------------------------------------------------
  Public Function STDETT(ByRef MDIM As Single, ByRef NDIM As Single, ByRef NEXC As Single, ByRef H As Single, ByRef ZTPID As Single, _
                        ByRef AID As Single, ByRef IID As Single, ByRef fcm As Single, ByRef Zeta As Single, _
                        ByRef EP As Single, ByRef ES As Single, ByRef ASDK As Single, ByRef DDK As Single) As Boolean

    ' NR becomes the axial stress and MR the bending stress at the bottom fibre z=H, both after
    ' removing the EP*ES*ASDK force and its moment.
    Dim MR As Single
    Dim NR As Single

    Dim SC As Single

    Dim Css As Single

    'Beregner spennninger

    NR = (NDIM - EP * ES * ASDK) / AID

    MR = (MDIM - NDIM * (NEXC + ZTPID) - EP * ES * ASDK * (DDK - ZTPID)) / IID * (H - ZTPID)

    ' For Zeta near zero the limit is fcm itself. Otherwise Css=Max(1,1.6-H), so H=0.3 gives 1.3
    ' and H=0.8 gives 1.0, and the limit becomes Css*fcm/Zeta.
    If Abs(Zeta) < 0.0001 Then ' er tverrsnittet uarmert ?
      SC = fcm
      Css = 1.0F
    Else
      Css = Max(1.0, 1.6 - H)
      SC = Css * fcm / Zeta
    End If

    ' Css multiplies the axial stress only when NDIM >= 0. The result is True when the combined
    ' bottom-fibre stress does not exceed SC.
    If NDIM < 0.0F Then
      STDETT = NR + MR <= SC
    Else
      STDETT = Css * NR + MR <= SC
    End If

  End Function


  '------------------------------------------------------------------------------------------
  ' Navn : MSR
  '------------------------------------------------------------------------------------------
  Public Function MSR(ByRef NDIM As Single, ByRef NEXC As Single, ByRef H As Single, ByRef ZTPID As Single, _
                        ByRef AID As Single, ByRef IID As Single, ByRef fcm As Single, ByRef Zeta As Single, _
                        ByRef EP As Single, ByRef ES As Single, ByRef ASDK As Single, ByRef DDK As Single) As Single

    ' Inverts STDETT. It finds the MDIM at which the bottom-fibre stress equals SC, using the same
    ' Zeta and NDIM branches, so that moment sits exactly at STDETT's comparison limit.
    Dim NR As Single

    Dim SC As Single
    Dim Css As Single
    Dim X As Single

    'Beregner spennninger

    NR = (NDIM - EP * ES * ASDK) / AID      'Dimensjonerende trykkraft

    If Abs(Zeta) < 0.0001 Then ' er tverrsnittet uarmert ?
      SC = fcm
      Css = 1.0F
    Else
      Css = Max(1.0, 1.6 - H)
      SC = Css * fcm / Zeta
    End If

    If NDIM < 0.0F Then
      X = SC - NR
    Else
      X = SC - Css * NR
    End If

    ' X*IID/(H-ZTPID) turns the spare stress into a moment about the centroid. The two added terms
    ' restore the axial-lever and EP*ES*ASDK moments that STDETT subtracts.
    MSR = X * IID / (H - ZTPID) + NDIM * (NEXC + ZTPID) + EP * ES * ASDK * (DDK - ZTPID)

  End Function


  '------------------------------------------------------------------------------------------
  ' Navn : SigmaMsr Kontroll av stusser
  '------------------------------------------------------------------------------------------
  Public Function SigmaMsr(ByRef fh As Single, ByRef fFct As Single, ByRef fSigman As Single, ByRef fZeta As Single) As Single

    Dim Css As Single
    Dim X As Single

    ' Works directly with a given stress fSigman instead of forces, and always applies Css, with
    ' no near-zero Zeta branch.
    Css = Max(1.0, 1.6 - fh)

    If fSigman < 0.0F Then
      X = Css * fFct / fZeta - fSigman
    Else
      X = Css * fFct / fZeta - Css * fSigman
    End If

    SigmaMsr = X
  End Function

  '------------------------------------------------------------------------------------------
  ' Navn : Ki
  '------------------------------------------------------------------------------------------
  Public Function KI(ByRef MDIM As Single, ByRef NDIM As Single, ByRef NEXC As Single, ByRef H As Single, ByRef ZTPID As Single, _
                     ByRef IID As Single, ByRef EC As Single, ByRef FIEFF As Single, _
                     ByRef EP As Single, ByRef ECS As Single, ByRef ES As Single, ByRef ASDK As Single, _
                     ByRef DDK As Single) As Single

    ' MR is the moment about ZTPID. When EP is below 1e-10 the EP*ES*ASDK term is left out. The
    ' result divides by EC*IID, scales by (1+FIEFF) and adds 0.5*ECS/H.
    Dim MR As Single


    MR = MDIM - NDIM * (NEXC + ZTPID)

    If Abs(EP) < 0.0000000001 Then
      KI = MR / EC / IID * (1.0F + FIEFF) + 0.5 * ECS / H
    Else
      KI = (MR - EP * ES * ASDK * (DDK - ZTPID)) / EC / IID * (1.0F + FIEFF) + 0.5 * ECS / H
    End If


  End Function

  '------------------------------------------------------------------------------------------
  ' Navn : KII
  '------------------------------------------------------------------------------------------
  Public Function KII(ByRef SCC As Single, ByRef SST As Single, ByRef Z As Single, ByRef H As Single, ByRef EC As Single, ByRef FIEFF As Single, _
                    ByRef EP As Single, ByRef ECS As Single, ByRef NY1 As Single, ByRef ES As Single, ByRef DDK As Single) As Single

    Dim Ts As Single

    ' Ts is the bottom-steel strain from the STDI stress SST. The strain divided by the distance
    ' DDK-Z gives the curvature. NY1 scales Ts only in the branch without EP, while the other
    ' branch subtracts EP instead.
    Ts = SST / ES
    If Abs(EP) < 0.0000000001 Then
      KII = ((Ts * NY1 + 0.75 * ECS) / (DDK - Z)) + 0.5 * ECS / H
    Else
      KII = ((Ts + 0.75 * ECS - EP) / (DDK - Z)) + 0.5 * ECS / H
    End If
  End Function

  '------------------------------------------------------------------------------------------
  ' Navn : NY
  '------------------------------------------------------------------------------------------
  Public Function NY(ByRef BETA As Single, ByRef ARMTYP As String, ByRef SS As Single, ByRef SSR As Single, ByRef EP As Single, ByRef ES As Single) As Double

    ' For example, BETA=1, KAPPA1=0.8 and a stress ratio of 0.5 give y = 1 - 0.4/0.8*0.5 = 0.75.
    ' Results below 0.4 are raised to 0.4.
    Dim y As Double

    y = 1.0F - BETA / 2.5 / KAPPA1(ARMTYP) * (SSR - EP * ES) / (SS - EP * ES)
    NY = Max(y, 0.4)


  End Function

  Public Sub CalcWmWk(ByRef fEcs As Single, ByRef fEs As Single, ByRef fEp As Single, ByRef fNy As Single, ByRef fSigmast As Single, ByRef fSrm As Single, ByRef fWm As Single, ByRef fWk As Single)
    ' For fNy=0.75, a strain term of 0.001 and fSrm=0.2: fWm=0.00015 and fWk=0.000255.
    fWm = fNy * (fSigmast / fEs - fEp) * fSrm
    fWk = 1.7 * fWm
  End Sub

  '------------------------------------------------------------------------------------------
  ' Navn : Funksjon for kappa1
  '------------------------------------------------------------------------------------------
  Public Function KAPPA1(ByRef ARMTYP As String) As Single

    ' "S420a" is matched whole first, because its leading S would otherwise fall to 1.6. All other
    ' types are classified by their first character only.
    Select Case ARMTYP
      Case "S420a"
        KAPPA1 = 0.8F
      Case Else
        Select Case Left(ARMTYP, 1)

          Case "K", "B"
            KAPPA1 = 0.8F
          Case "P"
            KAPPA1 = 1.2F
          Case "N"
            KAPPA1 = 1.2F
          Case Else
            KAPPA1 = 1.6F
        End Select
    End Select

  End Function

#End Region

End Module
