''' <summary>
''' Holds the reinforcement amounts (MangdOk, MangdUk) and the D values of the top and bottom edges
''' as four clsFlyttal values. The constructor creates the four objects and then calls
''' Class_Initialize_Renamed, which sets their formats, limits and starting values: D is 0.05 at the
''' top and 0.45 at the bottom, and MangdUk is 0.008001 with base 6. GetIndataParam reads the four
''' num values from cyraDex.InputParam, and SetIndataParam writes them back. Both use the same
''' enumInPar keys with indices 0, 0, so a value that is set and then got again comes back
''' unchanged.
''' </summary>
Public Class clsArmeringsMangd

	Public MangdOk As clsFlyttal
	Public DOk As clsFlyttal
	Public MangdUk As clsFlyttal
	Public DUk As clsFlyttal

	Private Sub Class_Initialize_Renamed()

		DOk.FormatTal = "###0"
		DOk.MaxTal = 9.999
		DOk.MinTal = 0
		DOk.num = 0.05
		DUk.FormatTal = "###0"
		DUk.MaxTal = 9.999
		DUk.MinTal = 0
		DUk.num = 0.45

		MangdOk.MaxTal = 0.999999
		MangdOk.MinTal = 0
		MangdOk.FormatTal = "###0"
		MangdOk.base = 6
		MangdUk.MaxTal = 0.999999
		MangdUk.MinTal = 0
		MangdUk.FormatTal = "###0"
		MangdUk.base = 6
		' MangdOk keeps its default num, since only MangdUk is given a starting amount.
		MangdUk.num = 0.008001
	End Sub

	Public Sub New()
		MyBase.New() 			'implicitanrop
		MangdOk = New synolor.clsFlyttal
		DOk = New synolor.clsFlyttal
		MangdUk = New synolor.clsFlyttal
		DUk = New synolor.clsFlyttal
		' Must run after the four fields are constructed above.
		Class_Initialize_Renamed()
	End Sub

	Public Sub GetIndataParam()
		DOk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_D_Ok, 0, 0)
		MangdOk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_mangd_Ok_rad_Area, 0, 0)
		DUk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_D_Uk, 0, 0)
		MangdUk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_mangd_Uk_rad_Area, 0, 0)
	End Sub

	Public Sub SetIndataParam()
		cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_D_Ok, DOk.num, 0, 0)
		cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_mangd_Ok_rad_Area, MangdOk.num, 0, 0)
		cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_D_Uk, DUk.num, 0, 0)
		cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_mangd_Uk_rad_Area, MangdUk.num, 0, 0)
	End Sub
End Class
