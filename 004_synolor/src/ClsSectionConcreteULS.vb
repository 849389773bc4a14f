''' <summary>
''' Designs reinforcement for a concrete section at the ultimate limit state: bending with tension
''' steel only, with symmetric layers, with solved or given compression bars, plus a slab shortcut,
''' shear capacity and stirrup spacing. Each public design entry asks TensionSide which face is in
''' tension, maps Asc/Ast onto AsTop/AsBottom (re-measuring the eccentricity from the other face
''' when the top is in tension) and calls SetSectionTensionSide before solving. The Sub solvers step
''' the compressed depth d until the moment about the tension steel reaches MEd with a non-negative
''' residual force, then size Ast from that force. Results go into BendingData and ShearData, and
''' the tension side is set back to bottom before an entry method returns.
''' </summary>
Public Class clsSectionConcreteULS
	Inherits clsSectionConcrete

	''' <summary>
	''' Filled by the Sub solvers through SetData, then completed with the tension area, status and
	''' omega; only Symmetric clears it first.
	''' </summary>
	Public BendingData As New clsSectionConcreteULSBending

	''' <summary>
	''' Read and overwritten by ShearDesign (Area and space); it has no New here, so it must be
	''' assigned before shear design.
	''' </summary>
	Public Stirrup As clsStirrup   'beräknad bygelarmering

	''' <summary>
	''' Convergence tolerance in the outer solver loops: stop once the tension steel depth no longer
	''' moves after bar generation.
	''' </summary>
	Private Const deps As Single = 0.001								'Medelnulllinjebredd (axiell toleransintervall)
	''' <summary>
	''' When both NEd and MEd are below this, no reinforcement is needed.
	''' </summary>
	Private Const ForceEps As Single = 0.0001

	''' <summary>
	''' Shared by all instances; it selects which rule alcdb applies.
	''' </summary>
	Public Shared eAl As New clsConcreteMaterial.enumAl 'Betonghandbokens option (05d, 0.7d eller 1.2d)
	Public Classification As Boolean = False	'kvalitetsklassificering. 21/6 2000

	Public ShearData As New clsSectionConcreteULSShear

	''' <summary>
	''' Searches for the tension steel alone; zero load gives zero area on both faces without
	''' touching the tension side.
	''' </summary>
	Public Function SingleReinforced(ByVal NEd As Single, ByVal MEd As Single, ByVal h As Single, ByVal en As Single) As enumRebarStatusCode
		'Beräkning av  a t-armerad betongsektion
		Dim b As enumRebarStatusCode

		If Math.Abs(NEd) < ForceEps And Math.Abs(MEd) < ForceEps Then
			AsTop.Area = 0
			AsBottom.Area = 0
			Return enumRebarStatusCode.Ok
		End If

		' The result decides which layer acts as compression and which as tension for every step
		' below.
		eSectionTension = TensionSide(NEd, MEd, h, en)

		Select Case eSectionTension
			Case enumSectionTensionSide.eTop
				Asc = AsBottom
				Ast = AsTop
				' The eccentricity becomes measured from the opposite face: h = 0.5, en = 0.1
				' gives Thick = 0.6 and en = -0.6; MEd is made positive to match the mirrored
				' section.
				Dim Thick As Single = h + en 'avstand från underkant till neutrala linjen
				en = -Thick
				MEd = Math.Abs(MEd)

			Case Else
				Asc = AsTop
				Ast = AsBottom
		End Select
		' Both layers are reset before solving; the other entry methods do not do this.
		Asc.InitCalc()
		Ast.InitCalc()

		' The solver must see the mirrored geometry; the bottom side is restored right after.
		SetSectionTensionSide(eSectionTension)
		b = SingleReinforcedSub(h, MEd, NEd, en)
		SetSectionTensionSide(enumSectionTensionSide.eBottom)

		Return b
	End Function

	''' <summary>
	''' Finds the smallest equal bar count for both layers that still carries the loads.
	''' </summary>
	Public Function Symmetric(ByVal NEd As Single, ByVal MEd As Single, ByVal h As Single, ByVal en As Single) As enumRebarStatusCode
		'Designkraft, h, e och symmetrisk armering ges
		Dim b As enumRebarStatusCode
		Dim c1 As enumRebarStatusCode
		Dim c2 As enumRebarStatusCode

		eSectionTension = TensionSide(NEd, MEd, h, en)

		Select Case eSectionTension
			Case enumSectionTensionSide.eTop
				Asc = AsBottom
				Ast = AsTop
				Dim Thick As Single = h + en 'avstand från underkant till neutrala linjen
				en = -Thick
				MEd = Math.Abs(MEd)

			Case Else
				Asc = AsTop
				Ast = AsBottom
		End Select

		SetSectionTensionSide(eSectionTension)

		'Approximation
		Dim d As Single = 0
		' Here d counts bars, not depth: each layer's area is d bars of diameter fi, and the first
		' step is the count BarsLayerEdge gives for the bottom width.
		Dim Increment As Single = Ast.BarsLayerEdge(Section.bbottom)
		Dim RedoIteration As Boolean = True
		'approximationen minskar med avtagande delintervall
		BendingData.Clear()
		' Three passes from coarse to fine; each steps d up while more steel is needed, backs off
		' one step, and divides the step by 10, e.g. 4 → 0.4 → 0.04 bars.
		For Iteration As Integer = 0 To 2
			Do While RedoIteration
				d = d + Increment
				Asc.Area = Math.PI * Asc.fi ^ 2 / 4 * d
				c1 = Asc.GenerateBars(Section)
				Ast.Area = Math.PI * Ast.fi ^ 2 / 4 * d
				c2 = Ast.GenerateBars(Section)
				If c1 = enumRebarStatusCode.Ok And c2 = enumRebarStatusCode.Ok Then
					b = SymmetricReinforcedSub(h, MEd, NEd, en)
					' Keep growing while the compression layer is still smaller than the tension
					' area the solver just derived, so the loop ends once Asc ≥ Ast.
					RedoIteration = (Asc.Area < Ast.Area) And (b = enumRebarStatusCode.Ok)
				Else
					If c1 <> enumRebarStatusCode.Ok Then
						b = c1
					Else
						b = c2
					End If
					' A bar layout that cannot be generated ends only this pass; the next pass
					' resumes with a tenfold smaller step.
					RedoIteration = False
				End If
			Loop
			' Back off one step so the finer pass starts from the last count that still required
			' more steel.
			d = d - Increment
			RedoIteration = True
			Increment = Increment / 10
		Next Iteration

		If b = enumRebarStatusCode.Ok Then
			' The tension layer is given the compression area so both layers are equal.
			Ast.Area = Asc.Area
			Ast.GenerateBars(Section)

			With BendingData
				.dt = Ast.d
				.Areat = Ast.Area
				.RebarStatusCode = enumRebarStatusCode.Ok
				' Doubled because both layers carry this area.
				.omega = 2 * Ast.Area * Ast.fyd / .acfcd
				.th = Asc.d / h
			End With
		End If

		SetSectionTensionSide(enumSectionTensionSide.eBottom)
		Return b
	End Function


	''' <summary>
	''' Grows the compression bars until the doubly reinforced solver first succeeds, giving the
	''' smallest count found.
	''' </summary>
	Public Function DoublyReinforced(ByVal NEd As Single, ByVal MEd As Single, ByVal h As Single, ByVal en As Single) As enumRebarStatusCode
		'Designkraft, h, e och symmetrisk armering ges
		Dim b As enumRebarStatusCode

		eSectionTension = TensionSide(NEd, MEd, h, en)

		Select Case eSectionTension
			Case enumSectionTensionSide.eTop
				Asc = AsBottom
				Ast = AsTop
				Dim Thick As Single = h + en 'avstand från underkant till neutrala linjen
				en = -Thick
				MEd = Math.Abs(MEd)

			Case Else
				Asc = AsTop
				Ast = AsBottom
		End Select

		SetSectionTensionSide(eSectionTension)

		'Approximation
		Dim d As Single = 0
		' The first step is the bar count BarsLayerEdge gives for the top width.
		Dim Increment As Single = Ast.BarsLayerEdge(Section.btop)
		Dim RedoIteration As Boolean = True
		'approximationen minskar med avtagande delintervall

		For Iteration As Integer = 0 To 2
			Do While RedoIteration
				d = d + Increment
				Asc.Area = Math.PI * Asc.fi ^ 2 / 4 * d
				b = Asc.GenerateBars(Section)
				If b = enumRebarStatusCode.Ok Then
					b = DoublyReinforcedSub(h, MEd, NEd, en)
					RedoIteration = (b <> enumRebarStatusCode.Ok)
				Else
					SetSectionTensionSide(enumSectionTensionSide.eBottom)
					' A compression layout that cannot be generated aborts at once, after
					' restoring the bottom side.
					Return b
				End If
			Loop
			d = d - Increment
			RedoIteration = True
			Increment = Increment / 10
		Next Iteration

		SetSectionTensionSide(enumSectionTensionSide.eBottom)
		Return b
	End Function

	''' <summary>
	''' Uses exactly NoOfBars compression bars; the GenerateBars status is not checked, and any
	''' solver failure is reported as SectionError.
	''' </summary>
	Public Function CompressionBarsGiven(ByVal NEd As Single, ByVal MEd As Single, ByVal h As Single, ByVal en As Single, ByVal NoOfBars As Integer) As enumRebarStatusCode
		'Designkraft, h, e och symmetrisk armering ges
		eSectionTension = TensionSide(NEd, MEd, h, en)
		Select Case eSectionTension
			Case enumSectionTensionSide.eTop
				Asc = AsBottom
				Ast = AsTop
				Dim Thick As Single = h + en 'avstand från underkant till neutrala linjen
				en = -Thick
				MEd = Math.Abs(MEd)
			Case Else
				Asc = AsTop
				Ast = AsBottom
		End Select


		SetSectionTensionSide(eSectionTension)
		Asc.Area = Math.PI * Asc.fi ^ 2 / 4 * NoOfBars
		Asc.GenerateBars(Section)
		If DoublyReinforcedSub(h, MEd, NEd, en) = enumRebarStatusCode.Ok Then
			SetSectionTensionSide(enumSectionTensionSide.eBottom)
			Return enumRebarStatusCode.Ok
		Else
			SetSectionTensionSide(enumSectionTensionSide.eBottom)
			Return enumRebarStatusCode.SectionError
		End If

	End Function

    ''' <summary>
    ''' Here d is the depth of the compressed zone. For each trial d the concrete block and both
    ''' steel stresses at strain ecu1 are evaluated, and the search stops at the first d whose
    ''' moment about the tension steel reaches MEd with non-negative NEd1.
    ''' </summary>
    Function SymmetricReinforcedSub(ByVal h As Single,
									ByVal MEd As Single,
									ByVal NEd As Single,
									ByVal en As Single) _
									As enumRebarStatusCode
        'Designkraft, h, e och symmetrisk armering ges
        Dim Sigmas2 As Single = 0   'tryckspänning
        Dim d As Single
        Dim Sigmat As Single        'dragtöjning vid brott
        Dim CODE1 As enumRebarStatusCode 'retur bägge armeringslagerns medeltöjning
        Dim NEds As Single
        Dim NEdc As Single
        Dim NEd1 As Single

        'Approximation
        Dim dMEd As Single = 0
        ' For h = 0.5 the step is 0.05, then 0.005, then 0.0005.
        Dim Increment As Single = h / 10 'approximationen minskar med avtagande delintervall
        Dim RedoIteration As Boolean = True
        d = Asc.d
        For Iteration As Integer = 0 To 2
            Do While RedoIteration
                d = d + Increment
                ' A compressed zone deeper than the tension steel means no valid equilibrium
                ' exists.
                If d > Ast.d Then Return enumRebarStatusCode.SectionError
                Concrete.Block(d, Section)

                Sigmas2 = Asc.fst(Concrete.ecu1, d)
                Sigmat = Ast.fst(Concrete.ecu1, d)

                NEds = Asc.Area * Sigmas2
                NEdc = CSng(Concrete.Fc())

                ' Moments about the tension layer: concrete force with lever Ast.d − beta·d,
                ' compression steel with lever Ast.d − Asc.d, external force with lever Ast.d +
                ' en.
                dMEd = NEdc * (Ast.d - Concrete.beta * d) +
                       NEds * (Ast.d - Asc.d) +
                       NEd * (Ast.d + en)
                ' Residual force the tension steel has to carry; negative means the trial d is too
                ' small.
                NEd1 = NEd + NEdc + NEds
                RedoIteration = dMEd < MEd Or NEd1 < 0
            Loop

            RedoIteration = True
            d = d - Increment
            Increment = Increment / 10
        Next Iteration

		'bending Data
		BendingData.SetData(NEd, MEd, d, Concrete.beta, NEdc, Asc.d, Sigmas2, Ast.d, Sigmat, dMEd, NEd1)

		' Both inequalities are strict, so exact equality is treated as failure; the tension area
		' is the residual force divided by the tension stress.
		If NEd1 > 0 And dMEd > MEd Then
			Ast.Area = NEd1 / Sigmat
			CODE1 = Ast.GenerateBars(Section)

			With BendingData
				.dt = Ast.d
				.Sigmat = Sigmat
				.Areat = Ast.Area
				.RebarStatusCode = CODE1
			End With

			Return CODE1
		Else
			BendingData.RebarStatusCode = enumRebarStatusCode.SectionError
			Return enumRebarStatusCode.SectionError
		End If
	End Function

	''' <summary>
	''' Same search as SymmetricReinforcedSub with a given compression area, repeated because
	''' regenerating Ast can change its depth Ast.d.
	''' </summary>
	Public Function DoublyReinforcedSub(ByVal h As Single, ByVal MEd As Single, ByVal NEd As Single, ByVal en As Single) As enumRebarStatusCode
		'Designkraft, h, e och symmetrisk armering ges
		Dim Sigmas2 As Single = 0   'tryckspänning
		Dim d As Single
		Dim Sigmat As Single        'dragtöjning vid brott
		Dim CODE1 As enumRebarStatusCode 'retur bägge armeringslagerns medeltöjning
		Dim NEds As Single
		Dim NEdc As Single
		Dim NEd1 As Single

		'Approximation
		Dim dMEd As Single = 0
		Dim Increment As Single = h / 10 'approximationen minskar med avtagande delintervall
		Dim RedoIteration As Boolean = True
		Dim dtSlut As Single = 0
		Dim Iteration2 As Integer = 0
		d = Asc.d
		' dtSlut starts at 0, so at least one round runs unless Ast.d is within deps of 0.
		While (System.Math.Abs(dtSlut - Ast.d) > deps)
			For Iteration As Integer = 0 To 2
				Do While RedoIteration
					d = d + Increment
					If d > Ast.d Then Return enumRebarStatusCode.SectionError

					Concrete.Block(d, Section)
					Sigmas2 = Asc.fst(Concrete.ecu1, d)
					Sigmat = Ast.fst(Concrete.ecu1, d)

					NEds = Asc.Area * Sigmas2
					NEdc = CSng(Concrete.Fc())

					dMEd = NEdc * (Ast.d - Concrete.beta * d) +
						   NEds * (Ast.d - Asc.d) +
						   NEd * (Ast.d + en)
					NEd1 = NEd + NEdc + NEds
					RedoIteration = dMEd < MEd Or NEd1 < 0
				Loop
				RedoIteration = True
				d = d - Increment
				Increment = Increment / 10
			Next Iteration

			'bending Data
			BendingData.SetData(NEd, MEd, d, Concrete.beta, NEdc, Asc.d, Sigmas2, Ast.d, Sigmat, dMEd, NEd1)

			Iteration2 = Iteration2 + 1
			' Caps the outer rounds at 100 when Ast.d keeps moving.
			If (Iteration2 > 100) Then Return enumRebarStatusCode.SectionError

			If NEd1 > 0 And dMEd > MEd Then
				dtSlut = Ast.d
				Ast.Area = NEd1 / Sigmat
				CODE1 = Ast.GenerateBars(Section)
				' The next round restarts h/10 below the found depth with step h/100, because the
				' changed Ast.d shifts the solution only a little.
				Increment = h / 100
				d = d - h / 10
			Else
				BendingData.RebarStatusCode = enumRebarStatusCode.SectionError
				Return enumRebarStatusCode.SectionError
			End If
		End While

		If NEd1 > 0 And dMEd > MEd Then
			Ast.Area = NEd1 / Sigmat

			CODE1 = Ast.GenerateBars(Section)

			'bending Data
			With BendingData
				.dt = Ast.d
				.Sigmat = Sigmat
				.Areat = Ast.Area
				.RebarStatusCode = CODE1
			End With

			Return CODE1
		Else
			BendingData.RebarStatusCode = enumRebarStatusCode.SectionError
			Return enumRebarStatusCode.SectionError
		End If
	End Function

	''' <summary>
	''' Searches the compressed depth with no compression steel, re-running while generated bars
	''' change Ast.d.
	''' </summary>
	Public Function SingleReinforcedSub(ByVal h As Single,
										ByVal MEd As Single,
										ByVal NEd As Single,
										ByVal en As Single) _
										As enumRebarStatusCode
		' Beräkning av  a t-armerad betongsektion

		Dim Sigmat As Single        'dragtöjning vid brott
		Dim d As Single
		Dim CODE1 As enumRebarStatusCode 'retur bägge armeringslagerns medeltöjning
		Dim NEdc As Single
		Dim NEd1 As Single

		Dim dMEd As Single = 0
		Dim Increment As Single = h / 10 'approximationen minskar med avtagande delintervall
		Dim RedoIteration As Boolean = True

		Dim FinalDone As Boolean = False
		Dim dtSlut As Single = 0
		Dim Iteration As Integer = 0

		' Starts just above zero so the first trial depth is h/1000 + h/10.
		d = h / 1000 'smalaste armeringsdiameter
		While (System.Math.Abs(dtSlut - Ast.d) > deps)
			For Iteration2 As Integer = 0 To 2
				Do While RedoIteration
					d = d + Increment

					If d > Ast.d Then Return enumRebarStatusCode.SectionError		'd must not be bigger than effective depth

					Concrete.Block(d, Section)
					Sigmat = Ast.fst(Concrete.ecu1, d)

					NEdc = CSng(Concrete.Fc())

					' Same moment balance as the other solvers, without a compression steel term.
					dMEd = NEdc * (Ast.d - Concrete.beta * d) + NEd * (Ast.d + en)
					NEd1 = NEd + NEdc
					If dMEd < MEd Or NEd1 < 0 Then
						RedoIteration = True
					Else
						RedoIteration = False
					End If
				Loop
				RedoIteration = True
				d = d - Increment
				Increment = Increment / 10
			Next Iteration2

			'bending Data
			BendingData.SetData(NEd, MEd, d, Concrete.beta, NEdc, Asc.d, 0, Ast.d, Sigmat, dMEd, NEd1)

			Iteration = Iteration + 1
			If (Iteration > 100) Then Return enumRebarStatusCode.SectionError

			If NEd1 > 0 And dMEd > MEd Then
				dtSlut = Ast.d
				Ast.Area = NEd1 / Sigmat

				CODE1 = Ast.GenerateBars(Section)
				Increment = h / 100
				d = d - h / 10
			Else
				BendingData.RebarStatusCode = enumRebarStatusCode.SectionError
				Return enumRebarStatusCode.SectionError
			End If
		End While

		If NEd1 > 0 And dMEd > MEd Then
			Ast.Area = NEd1 / Sigmat
			CODE1 = Ast.GenerateBars(Section)

			'bending Data
			With BendingData
				.dt = Ast.d
				.Sigmat = Sigmat
				.Areat = Ast.Area
				.RebarStatusCode = CODE1
				' A single tension layer, so unlike Symmetric there is no factor 2.
				.omega = Ast.Area * Ast.fyd / .acfcd
			End With
			Return CODE1
		Else
			BendingData.RebarStatusCode = enumRebarStatusCode.SectionError
			Return enumRebarStatusCode.SectionError
		End If
	End Function

	''' <summary>
	''' Closed-form slab design: Mbal = M/(b·d²·fcd), Kappa = 1 − √(1 − 2·Mbal), e.g. Mbal = 0.18
	''' gives √0.64 = 0.8 and Kappa = 0.2; the area is Kappa·b·d·fcd/fyd.
	''' </summary>
	Public Function CalcAsSlab(ByRef MEd As Single, ByRef bw As Single, ByVal Rebar As clsRebar) As Boolean

		Dim kx As Single = CSng(0.8 * Concrete.ecu1 / (Concrete.ecu1 + Rebar.fyd / Rebar.Es))
		Dim Mbal As Single = CSng(MEd / (bw * Rebar.d ^ 2 * Concrete.fcd))

		'dmbal måste vara större än noll => Mbal mindre än 0.5
		If Mbal >= 0.5 Then
			CalcAsSlab = False
		Else
			Dim Kappa As Single = CSng(1 - Math.Sqrt(1 - 2 * Mbal))
			' kx is the depth ratio at which concrete reaches ecu1 when the steel yields; a larger
			' Kappa returns False without setting an area.
			If Kappa > kx Then
				CalcAsSlab = False
			Else
				Rebar.Area = Kappa * bw * Rebar.d * Concrete.fcd / Rebar.fyd
				CalcAsSlab = True
			End If
		End If
	End Function

	''' <summary>
	''' Resets shear state: no given tension area, no Vi reduction, and a factor of 1 on VEd.
	''' </summary>
	Public Sub CalcInit()
		ShearData.AsoDefined = False
		ShearData.Aso = 0
		ShearData.Beta = 1
		ShearData.Vi = 0
	End Sub

	''' <summary>
	''' Picks the tension layer, runs ShearDesignSub, then turns the required stirrup area into a
	''' spacing no larger than the detailing limits.
	''' </summary>
	Public Function ShearDesign(
					ByVal NEd As Single,
					ByVal MEd As Single,
					ByVal VEd As Single,
					ByVal h As Single,
					ByVal bw As Single,
					ByVal en As Single,
					ByVal Alpha As Single,
					ByVal TetaDeg As Single) As enumAsvFmStatusCode

		Dim d1 As Single
		eSectionTension = TensionSide(NEd, MEd, h, en)

		Select Case eSectionTension
			Case enumSectionTensionSide.eTop
				Asc = AsBottom
				Ast = AsTop
			Case Else
				Asc = AsTop
				Ast = AsBottom
		End Select

		' Only the magnitude of the shear force matters.
		VEd = Math.Abs(VEd)

		' A given area replaces the tension layer area, which drives the reinforcement ratio in
		' ShearDesignSub.
		If ShearData.AsoDefined = True Then Ast.Area = ShearData.Aso
		ShearData.AsoCalc = Ast.Area

		SetSectionTensionSide(eSectionTension)

		ShearData.d = Ast.d
		' VEd is scaled by ShearData.Beta; Stirrup.Area is passed ByRef and is written only when
		' stirrups are needed.
		ShearDesign = ShearDesignSub(NEd, VEd * ShearData.Beta, h, bw, Alpha, TetaDeg, Stirrup.Area)
		If ShearDesign = enumAsvFmStatusCode.OK Then
			' Minimum stirrup ratio 0.08·√fck / fyk.
			ShearData.raawmin = CSng(0.08 * Math.Sqrt(Concrete.fck) / Stirrup.fyk)

			' Spacing limit 0.75·d·(1 + cot α); for α = 90° this is 0.75·d.
			d1 = CSng(0.75 * Ast.d * (1 + caeMath.COTdeg(Alpha)))
			' Spacing = legs × bar area / required area per length, e.g. two 10 mm legs (1.57e-4)
			' with 5e-4 required give 0.314.
			Stirrup.space = (Stirrup.SkarPerBygel * (Math.PI * Stirrup.fi ^ 2 / 4 / Stirrup.Area))
			Stirrup.space = Math.Min(Stirrup.space, Math.Min(1.5 * Ast.d, d1))

			' After raising the area to the minimum, the spacing is recomputed and replaces the
			' one above.
			Stirrup.Area = Math.Max(Stirrup.Area, ShearData.raawmin * bw * Math.Sin(caeMath.Grd2rad(Alpha)))
			Stirrup.space = Math.Min(Stirrup.SkarPerBygel * (Math.PI * Stirrup.fi ^ 2 / 4 / Stirrup.Area), Math.Min(1.5 * Ast.d, d1))
		Else
			' Any result other than OK, including VrdcOK, leaves no stirrups.
			ShearData.Vrds = 0
			Stirrup.space = 0
			Stirrup.Area = 0
		End If

		SetSectionTensionSide(enumSectionTensionSide.eBottom)

	End Function

	''' <summary>
	''' Checks concrete-only capacity first; if that is not enough, finds a strut angle whose
	''' crushing limit exceeds the demand and derives the stirrup area Asv.
	''' </summary>
	Public Function ShearDesignSub(
						ByVal NEd As Single,
						ByVal VEd As Single,
						ByVal h As Single,
						ByVal bw As Single,
						ByVal Alpha As Single,
						ByVal TetaDeg As Single,
					   ByRef Asv As Single) As enumAsvFmStatusCode

		Dim d As Single, Beta As Single, k1 As Single, Betaf As Single, CotAlpha As Single, Nu As Single
		Dim shearSlab As Single = 1 / 3
		Dim RetCode As enumAsvFmStatusCode
		Dim Atot As Single = Section.Areacon

		' Positive NEd gives a negative stress; compression gives a positive one, capped at
		' 0.2·fcd.
		If NEd > 0 Then
			ShearData.Sigmacp = -NEd / Atot
		Else
			ShearData.Sigmacp = Math.Min(-NEd / Atot, 0.2 * Concrete.fcd)
		End If

		ShearData.d = Ast.d

		' Internal lever arm z = 0.9·d.
		d = CSng(0.9 * Ast.d)
		' Size factor 1 + √(0.2/d), capped at 2; d = 0.45 gives about 1.667.
		k1 = Math.Min(1 + Math.Sqrt(0.2 / Ast.d), 2)

		' Reinforcement ratio, capped at 0.02.
		ShearData.raa = Math.Min(Ast.Area / (bw * Ast.d), 0.02R)
		ShearData.vmin = CSng(0.035 * Math.Sqrt(k1 ^ 3 * Concrete.fck))

		' Only the Norwegian annex with positive NEd uses 0.3; every other case uses 0.15.
		Select Case clsEcNad.Nad
			Case enumEcNad.eNorway
				If NEd > 0 Then
					Betaf = 0.3
				Else
					Betaf = 0.15 'annars är vi på säkra sidan
				End If
			Case Else
				Betaf = CSng(0.15)
		End Select

		ShearData.Vrdc = CSng((Concrete.Crdc() * k1 * (100 * ShearData.raa * Concrete.fck) ^ shearSlab + Betaf * ShearData.Sigmacp) * bw * Ast.d)
		' The capacity is at least the vmin-based value.
		ShearData.Vrdc = Math.Max(
						(ShearData.vmin + Betaf * ShearData.Sigmacp) * bw * Ast.d,
						ShearData.Vrdc)

		' Rounds up to three decimals: 123.4562 becomes 123.457.
		ShearData.Vrdc = CSng((Math.Round(ShearData.Vrdc * 1000 + 0.5)) / 1000)

		' Strength reduction factor, e.g. fck = 30 gives 0.528.
		Nu = CSng(0.6 * (1 - Concrete.fck / 250.0))

		' Vi reduces the demand; if concrete alone suffices, Asv is left untouched.
		If ShearData.Vrdc > VEd - ShearData.Vi Then
			RetCode = enumAsvFmStatusCode.VrdcOK
			Return RetCode
		Else
			RetCode = enumAsvFmStatusCode.OK
		End If

		' Recomputed without the 0.2·fcd cap for the alphacw factor.
		ShearData.Sigmacp = -NEd / Atot
		ShearData.Sigmacn_fcc = ShearData.Sigmacp / Concrete.fcd
		' Tension gives 1; otherwise it depends on the stress ratio, e.g. 0.2 gives 1.2, 0.3 gives
		' 1.25, 0.6 gives 1.0.
		If ShearData.Sigmacp < 0 Then
			ShearData.alphacw = 1
		ElseIf ShearData.Sigmacn_fcc < 1 / 4 Then
			ShearData.alphacw = CSng(1 + ShearData.Sigmacn_fcc)
		ElseIf ShearData.Sigmacn_fcc < 1 / 2 Then
			ShearData.alphacw = CSng(1.25)
		ElseIf ShearData.Sigmacn_fcc < 1 Then
			ShearData.alphacw = CSng(2.5 * (1 - ShearData.Sigmacn_fcc))
		End If

		CotAlpha = caeMath.COTdeg(Alpha)

		' Any non-zero flag, including the default −1, uses the angle passed in.
		If ShearData.bTetaGiven <> 0 Then
			Beta = caeMath.COTdeg(TetaDeg)

			ShearData.Vrdmax = CSng(ShearData.alphacw * Nu * bw * d * Concrete.fcd * (Beta + CotAlpha) / (1 + Beta ^ 2))
		Else

			' The loop subtracts 0.1 before its first check, so cot θ starts at 1.5 or 2.5 and
			' falls until crushing capacity exceeds the demand or cot θ reaches 1.
			If ShearData.bVidUpplag <> 0 Then
				Beta = 1.6
			Else
				Beta = 2.6
			End If

			Do
				Beta = CSng(Beta - 0.1)
				ShearData.Vrdmax = CSng(ShearData.alphacw * Nu * bw * d * Concrete.fcd * (Beta + CotAlpha) / (1 + Beta ^ 2))
			Loop Until ShearData.Vrdmax > VEd - ShearData.Vi Or Beta <= 1
			TetaDeg = caeMath.ACOTdeg(Beta)
		End If

		If ShearData.Vrdmax > VEd - ShearData.Vi Then
			ShearData.Vrds = VEd
			RetCode = enumAsvFmStatusCode.OK
			' Asv = V / (fywd·z·(cot θ + cot α)·sin α); for α = 90° this is V / (fywd·z·cot θ).
			Asv = CSng(ShearData.Vrds / (Stirrup.fywd * d * (Beta + CotAlpha) * Math.Sin(caeMath.Grd2rad(Alpha))))
		Else
			' Crushing capacity is still too low even at the last angle tried.
			RetCode = enumAsvFmStatusCode.LTB
		End If
		ShearDesignSub = RetCode
	End Function

	''' <summary>
	''' Picks the shift rule from the shared eAl: a fixed multiple of d, or the angle-based al.
	''' </summary>
	Public Function alcdb(ByRef alpha As Single, ByRef TetaDeg As Single, ByRef d As Single) As Single
		Select Case eAl
			Case clsConcreteMaterial.enumAl.e05d : Return CSng(0.5 * d)
			Case clsConcreteMaterial.enumAl.e07d : Return CSng(0.7 * d)
			Case clsConcreteMaterial.enumAl.e12d : Return CSng(1.2 * d)
			Case Else : Return al(alpha, TetaDeg, d)
		End Select
	End Function

	''' <summary>
	''' Stirrup shear capacity for a given area per length, with lever arm 0.9·d.
	''' </summary>
	Public Function Vrds(ByRef asv As Single, ByRef alpha As Single, ByRef TetaDeg As Single, ByRef d As Single) As Single
		Dim d1 As Double = 0.9 * d
		Return CSng(asv * (Stirrup.fywd * d1 * (caeMath.COTdeg(TetaDeg) + caeMath.COTdeg(alpha)) * System.Math.Sin(caeMath.Grd2rad(alpha))))
	End Function

	Public Function al(ByRef alpha As Single, ByRef TetaDeg As Single, ByRef d As Single) As Single
		' 0.9·d·(cot θ − cot α), at most 1.2·d; θ = 45° and α = 90° give 0.9·d.
		al = CSng(System.Math.Min(0.9 * d * (caeMath.COTdeg(TetaDeg) - caeMath.COTdeg(alpha)), 1.2 * d))
	End Function

	''' <summary>
	''' The result is subtracted from VEd in ShearDesignSub.
	''' </summary>
	Public Sub calcVi(ByVal ki As Single, ByVal MEd As Single, ByVal d As Single)
		ShearData.Vi = ki * MEd / d
	End Sub
End Class
''' <summary>
''' Shared shear inputs and results filled by ShearDesign and ShearDesignSub.
''' </summary>
Public Class clsSectionConcreteULSShear
	Public Vi As Single = 0 'Timoshenkoressalt kN/m

	Public Sigmacp, Sigmacn_fcc, alphacw As Single


	Public Vrdc,
		   Vrds,
		   Vp,
		   raa,
		   vmin,
		   Vrdmax As Single

	''' <summary>
	''' Non-zero means ShearDesignSub uses the passed angle instead of searching.
	''' </summary>
	Public bTetaGiven As Single = -1	 ' vinkeln Teta kan väljas av användaren. Selektiv uträkning
	''' <summary>
	''' Non-zero starts the angle search at cot θ = 1.5 instead of 2.5.
	''' </summary>
	Public bVidUpplag As Single = 0		'Beräknas 2 m från upplag
	Public bShearResultant As Boolean = False

	Public raawmin As Single
	''' <summary>
	''' Multiplier applied to VEd in ShearDesign.
	''' </summary>
	Public Beta As Single = 1
	Public d As Single = 1
	Public AsoDefined As Boolean = False
	Public Aso As Single


	Public AsoCalc As Single


End Class

''' <summary>
''' Holds one section type shared by the whole program, since both field and property are Shared.
''' </summary>
Public Class clsSecType
	Private Shared meType As enumTvarSnittsTyper

	Public Shared Property Type() As enumTvarSnittsTyper
		Get
			Return meType
		End Get
		Set(ByVal Value As enumTvarSnittsTyper)
			meType = Value
		End Set
	End Property

	''' <summary>
	''' Every type except eplatta counts as a beam.
	''' </summary>
	Public Shared Function beam() As Boolean
		beam = Not (meType = enumTvarSnittsTyper.eplatta)
	End Function
End Class
''' <summary>
''' Stirrup bar data, with the spacing and legs ShearDesign uses to turn an area per length into a
''' spacing.
''' </summary>
Public Class clsStirrup
	Inherits clsRebar_bas

	Public space As Single			'krav på spaltavstånd
	Public SkarPerBygel As Single = 2		'skär per bygel
	Public Alpha As Single		'vinkel 90 grader eller mindre
	Public TetaDeg As Single		'tryckstrutens vinkel i grader

	'Bestämning av böjradie
	Public BockningsRadie As Single
	Public Reduction_bent_bars As Boolean		    'reduce the fatigue strength due to bending. Only stirrups.

	Public Sub Init(ByVal fi As Single)
		Me.fi = fi
	End Sub

	Public ReadOnly Property fywd() As Single
		Get
			' When the limit option is on, fyd is limited to its value.
			If clsfywdmax.om.Value Then
				Return Math.Min(clsfywdmax.value.num, fyd)
			Else
				Return fyd
			End If
		End Get
	End Property

	Public Function DeltaSigmaRsk(ByRef fSpanCykler As Single) As Single
		If Reduction_bent_bars = True Then   'Only stirrups.
			' Bent-bar reduction factor 0.35 + 0.026·r/fi; r = 4·fi gives 0.454.
			Return DeltaFst(fSpanCykler) * (0.35 + 0.026 * BockningsRadie / fi)
		Else
			Return DeltaFst(fSpanCykler)
		End If
	End Function
End Class
''' <summary>
''' Holds the reinforcement method letter and a bar count, and copies both to and from the shared
''' input parameters.
''' </summary>
Public Class clsArmDimMetod

	Public Comnd As clsAlternativ
	Public AntalJarn As clsHelTal

	Private Sub Class_Initialize_Renamed()
		' Allowed letters are G, S and D, with D as the default.
		Comnd.TillatnaTecken = "GSD"
		Comnd.Value = "D"

		AntalJarn.MinTal = 0
		AntalJarn.MaxTal = 999
	End Sub

	Public Sub New()
		MyBase.New() 		'implicitanrop!

		' Both objects must exist before Class_Initialize_Renamed writes into them.
		Comnd = New synolor.clsAlternativ
		AntalJarn = New synolor.clsHelTal

		Class_Initialize_Renamed()
	End Sub

	Public Sub SetIndataParam()
		cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_Utformning, Comnd.Value, 0, 0)
		cyraDex.InputParam.SetIndataParamInteger(enumInPar.eArmering_Given, AntalJarn.num, 0, 0)
	End Sub

	Public Sub GetIndataParam()
		Comnd.Value = cyraDex.InputParam.GetIndataParamText(enumInPar.eArmering_Utformning, 0, 0)
		AntalJarn.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.eArmering_Given, 0, 0)
	End Sub
End Class


''' <summary>
''' Bar type and diameter for one position; which input keys are read or written depends on the
''' position set through lage.
''' </summary>
Public Class clsArmering
	Public Lista As clsAlternativLista
	Public diam As clsFlyttal
	Public Sub New()
		MyBase.New()
		Lista = New clsAlternativLista(clsRebar_bas.RebarList, 3)
		' Diameter limited to 0.001–0.099 with default 0.016.
		diam = New synolor.clsFlyttal(0.001, 0.099, "###.0", 0.016)
		Modifierad()
	End Sub

	Private m_kant As enumKant
	''' <summary>
	''' Must be set before SetIndataParam or GetIndataParam; the second-layer positions store only a
	''' diameter at index 1.
	''' </summary>
	Public WriteOnly Property lage() As enumKant
		Set(ByVal Value As enumKant)
			m_kant = Value
		End Set
	End Property

	Public Sub SetIndataParam()
		Select Case m_kant
			Case enumKant.eok
				cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_Beteckning_Ok, Lista.Text, 0, 0)
				cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_Ok, diam.num, 0, 0)
			Case enumKant.euk
				cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_Beteckning_Uk, Lista.Text, 0, 0)
				cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_uk, diam.num, 0, 0)
			Case enumKant.ebyg
				cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_Beteckning_Byg, Lista.Text, 0, 0)
				cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_Byg, diam.num, 0, 0)
			Case enumKant.eokLag2
				cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_Ok, diam.num, 1, 0)
			Case enumKant.eukLag2
				cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_Diam_uk, diam.num, 1, 0)
		End Select
	End Sub

	Public Sub GetIndataParam()
		Select Case m_kant
			Case enumKant.eok
				Lista.Text = cyraDex.InputParam.GetIndataParamText(enumInPar.eArmering_Beteckning_Ok, 0, 0)
				diam.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_Ok, 0, 0)
			Case enumKant.euk
				Lista.Text = cyraDex.InputParam.GetIndataParamText(enumInPar.eArmering_Beteckning_Uk, 0, 0)
				diam.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_uk, 0, 0)
			Case enumKant.ebyg
				Lista.Text = cyraDex.InputParam.GetIndataParamText(enumInPar.eArmering_Beteckning_Byg, 0, 0)
				diam.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_Byg, 0, 0)
			Case enumKant.eokLag2
				diam.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_Ok, 1, 0)
			Case enumKant.eukLag2
				diam.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_Diam_uk, 1, 0)
		End Select
		Modifierad()
	End Sub

	''' <summary>
	''' True when either the bar type list or the diameter has changed.
	''' </summary>
	Public Function Modifierad() As Boolean
		Modifierad = Lista.Modifierad Or diam.Modifierad
	End Function
End Class
