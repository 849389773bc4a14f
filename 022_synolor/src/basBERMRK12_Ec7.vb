''' <summary>
''' Runs the bearing-capacity analysis of a foundation slab on layered soil, followed by sliding and
''' settlement checks, and keeps the intermediate results in static tables behind SAVE/LOAD/DELE
''' routines. BERMRK12 gets the self-weight ground pressures and builds the load cases. It then
''' splits each soil layer read through FJORD into sublayers stored by FSATT. For every layer and
''' load case it computes bearing parameters with BAREKV and stores them with RBEKV. Ultimate load
''' cases then go to Glidning, which writes sliding forces through RGLID, and settlement cases go to
''' DEF. Layers in FJORD and the sliding factors in FGlidning must be saved before BERMRK12 runs.
''' </summary>
Module basBERMRK12_Ec7
	Sub BERMRK12(ByRef SKLASS As Integer, ByRef MRKLUT As Single, ByRef DMIN As Single, ByRef YDMIN As Single, ByRef YMDMIN As Single, ByRef ZGVY As Single, ByRef LY As Single, ByRef LX As Single, ByRef XPC As Single, ByRef YPC As Single, ByRef ZVK As Single, ByRef ZVM As Single, ByRef K0V As Single, ByRef ZHM As Single, ByRef ZHK As Single, ByRef K0H As Single, ByRef YF As Single, ByRef YMF As Single, ByRef Yrdf As Single, ByRef HH As Single, ByRef HM As Single, ByRef HV As Single, ByRef BX As Single, ByRef BY As Single, ByRef HZ As Single, ByRef YC As Single, ByRef fQursp As Single, ByRef NLKB As Integer, ByRef NJORD As Integer, ByRef PZC As Single, ByRef PXS As Single, ByRef PZS As Single, ByRef MYS As Single)


		'     BÄRIGHETSBERÄKNING KANT 12, YTTRE BRUKSTILLSTÅND
		'     STATISK ANALYS AV BÄRANDE MARKKONSTRUKTION


		Dim Ncap As Single = 10.0#
		Dim C(20) As Single
		Dim CK, YMC, FIK, YMFI, EK, YME As Single
		Dim YJORD(20) As Single
		Dim YMJORD(20) As Single
		Dim RPXK, RPYK, RPZK, RMXK, RMYK As Single
		Dim DZSUM, tpSUM, TannorYDMIN As Single
		Dim Crd(20), FIrd(20) As Single
		' Yrd stays 1.0, so the design strengths below are reduced only by the material factors
		' YMC and YMFI.
		Dim Yrd As Single = 1.0#
		Dim LEF, BEF, SQD, CEFF, CTMP, NC, XIC, Q, NQ, XIQ, YPR, NY, XIY, RQD As Single
		Dim LXZ, LYZ, XPZ, YPZ, DMINZ As Single
		Dim S, DZ As Single
		Dim PXSV, PXSH As Single
		Dim lastid As basLSTSAM.enumLastId
		Dim i, IJORD, KJORD, ILKB As Integer
		Dim NR, NS As Integer
		Dim bSlut As Boolean


		'BEREKNING AV GRUNDTRYCKET:
		If cyraDex.Construction.CalcEgvJordtryck = True Then
			' When this calculation is switched off, all self-weight pressures are zero, so only
			' the applied loads count.
			basEGVKT.EGVIKT(LX, LY, XPC, YPC, ZGVY, HH, HM, HV, BX, BY, HZ, ZVK, ZVM, K0V, ZHM, ZHK, K0H, YF, YMF, Yrdf, YC, Ncap, PXSV, PXSH, PZS, PZC, MYS)
		Else
			PXSV = 0
			PXSH = 0
			PZS = 0
			PZC = 0
			MYS = 0
		End If

		PXS = PXSV + PXSH
		' LASTER receives the total horizontal earth force and returns NLKB, the number of load
		' cases looped over below.
		basLSTSAM.LASTER(PXSV + PXSH, PZS, PZC, MYS, NLKB)

		'FINDS THE NUMBERS OF LAYERS NJORD
		IJORD = 0
		NS = 0
JordLoop:
		IJORD = IJORD + 1
		Call FJORD(IJORD, DZ, S, S, S, S, S, S, S, S, "LOAD")
		' A layer whose thickness rounds to 0 mm ends the list, so layers must be stored
		' contiguously from index 1.
		bSlut = (Math.Round(DZ * 1000.0#) = 0.0#)
		If bSlut Then GoTo ExitJordLoop
		' Sublayers are about 0.5 m thick, clamped to 1..5: DZ = 1.3 gives 2.6, so 3 sublayers of
		' 0.433. DZ = 4 gives 8, clamped to 5 of 0.8. A midpoint rounds to even, so 1.25 gives 2.
		NR = CInt(Math.Min(Math.Max(Math.Round(DZ / 0.5), 1), 5))
		DZ = DZ / NR

		For i = 0 To NR - 1
			NS = NS + 1
			Call FSATT(NS, IJORD, DZ, 0, "SAVE")
		Next i
		' NJORD is set only when a layer is found; with no layers it keeps the caller's value.
		NJORD = IJORD
		GoTo JordLoop

ExitJordLoop:
		' An empty sublayer ends the list, so sublayers of a removed layer are not read again.
		If NS < 100 Then Call FSATT(NS + 1, 0, 0, 0, "SAVE")

		'BÄRANDE MARKKONSTRUKTION:

		DZSUM = 0.0#
		tpSUM = 0.0#
		' Converts MRKLUT from degrees to radians before it is passed to BAREKV.
		TannorYDMIN = MRKLUT * Math.PI / 180.0#
		For IJORD = 1 To NJORD
			' The footprint grows on each axis by the depth of the layers above, as in the 2:1
			' spread, so its centre moves by half that depth. With layers of 0.4 and 0.6 m above,
			' layer 3 uses LX + 1.0 and XPC + 0.5.
			LXZ = LX + DZSUM
			LYZ = LY + DZSUM
			XPZ = XPC + DZSUM / 2.0#
			YPZ = YPC + DZSUM / 2.0#
			DMINZ = DMIN + DZSUM

			For ILKB = 1 To NLKB
				Call basLSTSAM.LAST(ILKB, lastid, RPXK, RPYK, RPZK, RMXK, RMYK, "LOAD")

				For KJORD = 1 To NJORD  'iteration över jordlagren
					' The second argument of FJORD is the layer thickness, so C holds thicknesses
					' and YJORD unit weights. Both feed DZSUM and tpSUM.
					Call FJORD(KJORD, C(KJORD), CK, YMC, FIK, YMFI, EK, YME, YJORD(KJORD), YMJORD(KJORD), "LOAD")
					Crd(KJORD) = CK / (YMC * Yrd)
					FIrd(KJORD) = FIK * Math.PI / 180.0#
					' Design friction angle: for 30° and YMFI 1.3, tan 30° = 0.577, divided by 1.3
					' gives 0.444, which is about 23.9°.
					FIrd(KJORD) = Math.Atan(Math.Tan(FIrd(KJORD)) / (YMFI * Yrd))
				Next

				'Belastningens grundtryck för jordlager beroende av lasten
				basBAREKV_Ec7.BAREKV(IJORD, NJORD, C, Crd, FIrd, YJORD, YMJORD, RPXK, RPYK, RPZK, RMXK, RMYK, LXZ, LYZ, XPZ, YPZ, DMIN, YDMIN, YMDMIN, ZGVY, TannorYDMIN, LEF, BEF, CEFF, NC, XIC, Q, NQ, XIQ, YPR, NY, XIY, RQD)

				' tpSUM covers only the layers above the current one, because it is increased
				' after all load cases of this layer.
				SQD = tpSUM + RPZK / (LEF * BEF)
				RBEKV(ILKB, IJORD, LEF, BEF, SQD, CEFF, NC, XIC, Q, NQ, XIQ, YPR, NY, XIY, RQD, "SAVE")
			Next ILKB
			' Depth and overburden grow only after every load case of this layer has been stored,
			' so all cases of a layer use the same depth.
			DZSUM = DZSUM + C(IJORD)
			tpSUM = tpSUM + C(IJORD) * YJORD(IJORD)
		Next IJORD

		For ILKB = 1 To NLKB
			Call basLSTSAM.LAST(ILKB, lastid, RPXK, RPYK, RPZK, RMXK, RMYK, "LOAD")
			' Sliding uses only the layer-1 results. CTMP takes the stored cohesion field so that
			' nothing else is overwritten.
			RBEKV(ILKB, 1, LEF, BEF, SQD, CTMP, NC, XIC, Q, NQ, XIQ, YPR, NY, XIY, RQD, "LOAD")
			Select Case lastid
				Case basLSTSAM.enumLastId.eBrottgrans
					Glidning(ILKB, Yrd, YDMIN, LEF, BEF, PXSV, PXSH, SQD, RPXK, RPYK)
				Case Else

			End Select
		Next ILKB


		'Kontroll av sättningsgräns
		For ILKB = 1 To NLKB
			Call basLSTSAM.LAST(ILKB, lastid, RPXK, RPYK, RPZK, RMXK, RMYK, "LOAD")
			Select Case lastid
				Case basLSTSAM.enumLastId.eSattning
					RBEKV(ILKB, 1, LEF, BEF, SQD, CTMP, NC, XIC, Q, NQ, XIQ, YPR, NY, XIY, RQD, "LOAD")
					' The settlement pressure passed on is the stored layer-1 SQD less fQursp.
					Call basDEF.DEF(ILKB, LEF, BEF, (SQD - fQursp))
				Case Else
			End Select
		Next ILKB

	End Sub
	Sub RBEKV(ByRef ILKB As Integer, ByRef IJORD As Integer, ByRef LEF As Single, ByRef BEF As Single, ByRef SQD As Single, ByRef C As Single, ByRef NC As Single, ByRef XIC As Single, ByRef Q As Single, ByRef NQ As Single, ByRef XIQ As Single, ByRef YPR As Single, ByRef NY As Single, ByRef XIY As Single, ByRef RQD As Single, ByRef COMND As String)
		'ARKIVERING OCH MANIPULATION AV BÄRANDESÄKERHETSPARAMETRAR FÖR OLIKA LASTSITUATIONER
		'(FLERA JORDLAGER PÅVERKAS AV LAST OCH ÖVERJORD)
		Static RBEKVV(20, 20, 13) As Single
		If COMND = "SAVE" Then
			RBEKVV(ILKB, IJORD, 1) = LEF
			RBEKVV(ILKB, IJORD, 2) = BEF
			RBEKVV(ILKB, IJORD, 3) = SQD
			RBEKVV(ILKB, IJORD, 4) = C

			RBEKVV(ILKB, IJORD, 5) = NC
			RBEKVV(ILKB, IJORD, 6) = XIC
			RBEKVV(ILKB, IJORD, 7) = Q
			RBEKVV(ILKB, IJORD, 8) = NQ

			RBEKVV(ILKB, IJORD, 9) = XIQ
			RBEKVV(ILKB, IJORD, 10) = YPR
			RBEKVV(ILKB, IJORD, 11) = NY
			RBEKVV(ILKB, IJORD, 12) = XIY
			RBEKVV(ILKB, IJORD, 13) = RQD
		ElseIf COMND = "LOAD" Then
			LEF = RBEKVV(ILKB, IJORD, 1)
			BEF = RBEKVV(ILKB, IJORD, 2)
			SQD = RBEKVV(ILKB, IJORD, 3)
			C = RBEKVV(ILKB, IJORD, 4)

			NC = RBEKVV(ILKB, IJORD, 5)
			XIC = RBEKVV(ILKB, IJORD, 6)
			Q = RBEKVV(ILKB, IJORD, 7)
			NQ = RBEKVV(ILKB, IJORD, 8)

			XIQ = RBEKVV(ILKB, IJORD, 9)
			YPR = RBEKVV(ILKB, IJORD, 10)
			NY = RBEKVV(ILKB, IJORD, 11)
			XIY = RBEKVV(ILKB, IJORD, 12)
			RQD = RBEKVV(ILKB, IJORD, 13)
		End If
	End Sub
	Sub Glidning(ByRef ILKB As Integer, ByRef YN As Single, ByRef YDMIN As Single, ByRef LEF As Single, ByRef BEF As Single, ByRef PXSV As Single, ByRef PXSH As Single, ByRef SQD As Single, ByRef SPXD As Single, ByRef SPYD As Single)
		Dim IJORD As Integer
		Dim DZ, CK, YMC, FIK, YMFI, EK, YME, Y, YM, T, fYrd, fTbdmax, RQL, QD As Single

		'Glidning av bärande markkonstruktion
		IJORD = 1
		' Sliding resistance uses only the properties of soil layer 1.
		Call FJORD(IJORD, DZ, CK, YMC, FIK, YMFI, EK, YME, Y, YM, "LOAD")

		Call FGlidning(fYrd, fTbdmax, "LOAD")

		If FIK > 0.0# Then
			' Friction resistance per area is capped by fTbdmax·SQD. With SQD 100, φ 30°, YMFI 1.3
			' and YN 1 this gives 44.4, but fTbdmax 0.4 caps it at 40, which is then multiplied by
			' the effective area.
			RQL = Math.Min(SQD * Math.Tan(FIK * Math.PI / 180) / (YMFI * YN), fTbdmax * SQD) * LEF * BEF
		Else
			RQL = CK * LEF * BEF / (YMC * YN)
		End If
		RQL = RQL / fYrd
		'Sum av horisontalkrafter
		T = SPXD - (PXSV + PXSH)
		If Math.Abs(SPXD) > 0.0# Then
			T = T + PXSV
			QD = Math.Sqrt(T ^ 2 + SPYD ^ 2)
			RQL = RQL + Math.Abs(PXSH)
		Else
			T = T + PXSH
			QD = Math.Sqrt(T ^ 2 + SPYD ^ 2)
			RQL = RQL + Math.Abs(PXSV)
		End If

		' With no resultant force, the whole resistance is put on the x direction and none on y.
		If Math.Abs(QD) < 0.001 Then
			RGLID(ILKB, T, RQL, SPYD, 0, "SAVE")
		Else
			' The resistance is split along the force direction: T 30, SPYD 40 gives QD 50, so RQL
			' 100 becomes 60 in x and 80 in y.
			RGLID(ILKB, T, RQL * T / QD, SPYD, RQL * SPYD / QD, "SAVE")
		End If

	End Sub
	Sub RGLID(ByRef ILKB As Integer, ByRef SPXD As Single, ByRef RPXD As Single, ByRef SPYD As Single, ByRef RPYD As Single, ByRef COMND As String)
		Dim MRGSIZ As Integer
		'MATERIALDIMENSIONERING AV GLIDNINGSKRAFT
		MRGSIZ = 4
		' Stores, per load case, the acting and resisting forces in x and in y for later LOAD.
		Static RGLIDV(20, MRGSIZ) As Single
		If COMND = "SAVE" Then
			RGLIDV(ILKB, 1) = SPXD
			RGLIDV(ILKB, 2) = RPXD
			RGLIDV(ILKB, 3) = SPYD
			RGLIDV(ILKB, 4) = RPYD
		ElseIf COMND = "LOAD" Then
			SPXD = RGLIDV(ILKB, 1)
			RPXD = RGLIDV(ILKB, 2)
			SPYD = RGLIDV(ILKB, 3)
			RPYD = RGLIDV(ILKB, 4)
		End If
	End Sub

	Sub FLAST(ByRef NR As Integer, ByRef LSTNR As Integer, ByRef LastId As basLSTSAM.enumLastId, ByRef SPXK As Single, ByRef SPYK As Single, ByRef SPZK As Single, ByRef SMXK As Single, ByRef SMYK As Single, ByRef COMND As String)
		'ARKIVERING OCH MANIPULATION AV LASTER FÖR OLIKA LASTSITUATIONER
		Dim lArrCount As Integer = 5
		' DELE removes row NR by shifting rows NR+1..20 down by one, and the same applies in
		' FJORD. Row 20 keeps its old contents.
		Static LSTNRV(20, 2) As Integer
		Static LASTV(20, 5) As Single
		If COMND = "SAVE" Then
			LSTNRV(NR, 1) = LSTNR
			LSTNRV(NR, 2) = LastId
			LASTV(NR, 1) = SPXK
			LASTV(NR, 2) = SPYK
			LASTV(NR, 3) = SPZK
			LASTV(NR, 4) = SMXK
			LASTV(NR, 5) = SMYK
		ElseIf COMND = "LOAD" Then
			LSTNR = LSTNRV(NR, 1)
			LastId = LSTNRV(NR, 2)
			SPXK = LASTV(NR, 1)
			SPYK = LASTV(NR, 2)
			SPZK = LASTV(NR, 3)
			SMXK = LASTV(NR, 4)
			SMYK = LASTV(NR, 5)
		ElseIf COMND = "DELE" Then
			For i As Integer = NR To 19
				LSTNRV(i, 1) = LSTNRV(i + 1, 1)
				LSTNRV(i, 2) = LSTNRV(i + 1, 2)
				For iarr As Integer = 1 To lArrCount
					LASTV(i, iarr) = LASTV(i + 1, iarr)
				Next
			Next
		End If
	End Sub
	Sub FJORD(ByRef NR As Integer, ByRef DZ As Single, ByRef CK As Single, ByRef YMC As Single, ByRef FIK As Single, ByRef YMFI As Single, ByRef EK As Single, ByRef YME As Single, ByRef Y As Single, ByRef YM As Single, ByRef COMND As String)
		Dim it As Integer = 9
		'ARKIVERING OCH MANIPULATION AV BÄRANDESÄKERHETSPARAMETERN FÖR OLIKA JORDLAGER
		Static JORDV(20, it) As Single
		If COMND = "SAVE" Then
			JORDV(NR, 1) = DZ
			JORDV(NR, 2) = CK
			JORDV(NR, 3) = YMC
			JORDV(NR, 4) = FIK
			JORDV(NR, 5) = YMFI
			JORDV(NR, 6) = EK
			JORDV(NR, 7) = YME
			JORDV(NR, 8) = Y
			JORDV(NR, 9) = YM
		ElseIf COMND = "LOAD" Then
			DZ = JORDV(NR, 1)
			CK = JORDV(NR, 2)
			YMC = JORDV(NR, 3)
			FIK = JORDV(NR, 4)
			YMFI = JORDV(NR, 5)
			EK = JORDV(NR, 6)
			YME = JORDV(NR, 7)
			Y = JORDV(NR, 8)
			YM = JORDV(NR, 9)
		ElseIf COMND = "DELE" Then
			For i As Integer = NR To 19
				For j As Integer = 1 To it
					JORDV(i, j) = JORDV(i + 1, j)
				Next
			Next
		End If
	End Sub
	Sub FGlidning(ByRef fYrd As Single, ByRef fTbdmax As Single, ByRef szComnd As String)
		'Rutin för lagring av aktuell nominell tillhörigheten som tillkommer glidningsberäkningen

		Static s(2) As Single

		If szComnd = "SAVE" Then
			s(1) = fYrd
			s(2) = fTbdmax
		Else
			If szComnd = "LOAD" Then
				fYrd = s(1)
				fTbdmax = s(2)
			End If
		End If

	End Sub
	Sub FSATT(ByRef NR As Integer, ByRef IJORD As Integer, ByRef DZ As Single, ByRef DSIGMA As Single, ByRef COMND As String)
		'----------------------------------------------------------------------
		'INCLUDE MANIPULATION OF THE SETTLEMENTS FOR THE DIFFERENT LAYERS
		'----------------------------------------------------------------------
		Dim its As Integer = 2
		' Up to 100 sublayers, each with its soil layer index, thickness and stress increase.
		' BERMRK12 saves the stress increase as 0.
		Static IJORDV(100) As Integer
		Static SATTV(100, its) As Single
		If COMND = "SAVE" Then
			IJORDV(NR) = IJORD
			SATTV(NR, 1) = DZ
			SATTV(NR, 2) = DSIGMA
		ElseIf COMND = "LOAD" Then
			IJORD = IJORDV(NR)
			DZ = SATTV(NR, 1)
			DSIGMA = SATTV(NR, 2)
		ElseIf COMND = "DELE" Then
			For i As Integer = NR To 99
				IJORDV(i) = IJORDV(i + 1)
				For j As Integer = 1 To its
					SATTV(i, j) = SATTV(i + 1, j)
				Next
			Next
		End If
	End Sub

End Module
