''' <summary>
''' Collects calculation parameters as clsFlyttal values, plus two clsSS137010 objects whose Kant is
''' set to eok and euk. The constructor marks the two sides and then loads ten values from
''' My.Settings. GetIndataParam replaces all values from cyraDex.InputParam, and SetIndataParam
''' writes them back. Where a parameter exists twice, index 0 is used for the Ok value and index 1
''' for the Uk value. Modifierad_SetIndataParam writes back only when a field reports a change, and
''' setwkzeta copies wk and zeta from the two clsSS137010 objects into the matching fields.
''' </summary>
Public Class clsParam
  ''' <summary>
  ''' In every field the fourth constructor argument lies between the first two, for example Teta
  ''' starts at 2.5 within 1 to 4.5.
  ''' </summary>
  Public Alpha As New clsFlyttal(0, 9.9, "#0.00", 0.5)
  Public kt As New clsFlyttal(0.4, 0.6, "#0.00", 0.4)
  Public ZetaOk As New clsFlyttal(0, 9.9, "#0.00", 1)
  Public ZetaUk As New clsFlyttal(0, 9.9, "#0.00", 1)
  Public FIeff As New clsFlyttal(0, 9.9, "#0.00", 2)
  Public ecs As New clsFlyttal(0, 9.9, "#0.00", 0)
  Public Es As New clsFlyttal(0, 999.9, "#0.0", 200)
  Public ep As New clsFlyttal(0, 9.9, "#0.00", 0)
  Public srmmax As New clsFlyttal(0, 9.9, "#0.00", 0.999)
  Public wkmaxOk As New clsFlyttal(0.00005, 0.005, "###0.00", 0.0002)
  Public wkmaxUk As New clsFlyttal(0.00005, 0.005, "###0.00", 0.0002)
  Public BetaBygel As New clsFlyttal(5, 90, "#0.0", 90)
  Public SkarPerBygel As New clsFlyttal(0.5, 99.9, "#0.0", 2)
  Public Teta As New clsFlyttal(1, 4.5, "#0.0", 2.5)
  Public Defmax As New clsFlyttal(0, 1.99, "#0", 0)
  Public OkMiljo As New clsSS137010
  Public UkMiljo As New clsSS137010

  Private Sub Class_Initialize_Renamed()
    ' Kant is set before GetSettings so both side objects are already distinguished when values
    ' are loaded.
    OkMiljo.Kant = enumKant.eok
    UkMiljo.Kant = enumKant.euk
    GetSettings()
  End Sub
  Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
  End Sub
  Sub setwkzeta()
    ' wk is divided by 1000 to reach the scale of wkmaxOk/Uk: a wk of 0.2 gives 0.0002, the
    ' constructor start value.
    wkmaxOk.num = CSng(OkMiljo.wk / 1000)
    wkmaxUk.num = CSng(UkMiljo.wk / 1000)
    ZetaOk.num = OkMiljo.zeta
    ZetaUk.num = UkMiljo.zeta
  End Sub
  ReadOnly Property TetaDeg() As Single
    Get
      ' The result is 180 minus acot of the stored Teta value, converted to Single.
      TetaDeg = CSng(180 - acot(Teta.num))
    End Get
  End Property
  Sub GetIndataParam()
    ' Alpha is read from the eParam_beta slot. Zeta and wkmax are read twice, with index 0 for the
    ' Ok field and 1 for the Uk field.
    Alpha.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_beta, 0, 0)
    kt.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_kt, 0, 0)
    ZetaOk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Zeta, 0, 0)
    ZetaUk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Zeta, 1, 0)
    FIeff.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_FIeff, 0, 0)
    ecs.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_ecs, 0, 0)
    Es.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Es, 0, 0)
    ep.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_ep, 0, 0)
    srmmax.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_srmmax, 0, 0)
    wkmaxOk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_wkmax, 0, 0)
    wkmaxUk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_wkmax, 1, 0)
    BetaBygel.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Bygel_Beta, 0, 0)
    SkarPerBygel.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Bygel_AntalSkar, 0, 0)
    Teta.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Teta, 0, 0)
    Defmax.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Defmax, 0, 0)
    ' The two side objects load their own input values after the flat fields.
    OkMiljo.GetIndataParam()
    UkMiljo.GetIndataParam()
    Save2For()
    Modifierad()
  End Sub
  Function Modifierad_SetIndataParam() As Boolean
    ' The value returned is the change flag. Input data is written back only when that flag is
    ' True.
    Modifierad_SetIndataParam = Modifierad()
    If Modifierad_SetIndataParam Then
      SetIndataParam()
    End If
  End Function
  Sub SetIndataParam()
    'Don't trust mod only use changed data to restore in all
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_beta, Alpha.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_kt, kt.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Zeta, ZetaOk.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Zeta, ZetaUk.num, 1, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_FIeff, FIeff.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_ecs, ecs.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Es, Es.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_ep, ep.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_srmmax, srmmax.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_wkmax, wkmaxOk.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_wkmax, wkmaxUk.num, 1, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Bygel_Beta, BetaBygel.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Bygel_AntalSkar, SkarPerBygel.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Teta, Teta.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Defmax, Defmax.num, 0, 0)
    OkMiljo.SetIndataParam()
    UkMiljo.SetIndataParam()
    Save2For()
  End Sub
  Function Modifierad() As Boolean
    ' Ors the Modifierad flag of all fifteen clsFlyttal fields. OkMiljo and UkMiljo are not part
    ' of this test.
    Modifierad = _
       Alpha.Modifierad _
      Or kt.Modifierad _
      Or ZetaOk.Modifierad _
      Or ZetaUk.Modifierad _
      Or FIeff.Modifierad _
      Or ecs.Modifierad _
      Or Es.Modifierad _
      Or ep.Modifierad _
      Or srmmax.Modifierad _
      Or wkmaxOk.Modifierad _
      Or wkmaxUk.Modifierad _
      Or BetaBygel.Modifierad _
      Or SkarPerBygel.Modifierad _
      Or Defmax.Modifierad _
      Or Teta.Modifierad
  End Function
  Sub Save2For()
    ' Locals shadow the fields with unit-converted copies: ecs and ep are divided by 1000, and Es
    ' is multiplied by 1000, so 200 becomes 200000.
    Dim kt As Single = Me.kt.num
    Dim ZetaOk As Single = Me.ZetaOk.num
    Dim ZetaUk As Single = Me.ZetaUk.num
    Dim FIeff As Single = Me.FIeff.num
    Dim ecs As Single = Me.ecs.num / 1000
    Dim Es As Single = Me.Es.num * 1000
    Dim ep As Single = Me.ep.num / 1000
    Dim srmmax As Single = Me.srmmax.num
    Dim wkmaxOk As Single = Me.wkmaxOk.num
    Dim wkmaxUk As Single = Me.wkmaxUk.num
  End Sub
  Private Sub GetSettings()
    ' Only ten fields come from settings. ecs, Es, ep, srmmax and Defmax keep their constructor
    ' values until GetIndataParam runs.
    Alpha.num = CSng(My.Settings.Alpha)
    kt.num = CSng(My.Settings.kt)
    ZetaOk.num = CSng(My.Settings.ZetaOk)
    ZetaUk.num = CSng(My.Settings.ZetaUk)
    FIeff.num = CSng(My.Settings.FIeff)
    wkmaxOk.num = CSng(My.Settings.wkmaxOk)
    wkmaxUk.num = CSng(My.Settings.wkmaxUk)
    BetaBygel.num = CSng(My.Settings.BetaBygel)
    SkarPerBygel.num = CSng(My.Settings.SkarPerBygel)
    Teta.num = CSng(My.Settings.Teta)
  End Sub
  Private Sub SetSettings()
    ' The settings store some values as String (CStr) and others as Decimal (CDec). GetSettings
    ' reads both kinds back through CSng, and Save persists the ten values together.
    My.Settings.Alpha = CStr(Alpha.num)
    My.Settings.kt = CStr(kt.num)
    My.Settings.ZetaOk = CDec(ZetaOk.num)
    My.Settings.ZetaUk = CDec(ZetaUk.num)
    My.Settings.FIeff = CDec(FIeff.num)
    My.Settings.wkmaxOk = CStr(wkmaxOk.num)
    My.Settings.wkmaxUk = CStr(wkmaxUk.num)
    My.Settings.BetaBygel = CDec(BetaBygel.num)
    My.Settings.SkarPerBygel = CStr(SkarPerBygel.num)
    My.Settings.Teta = CDec(Teta.num)
    My.Settings.Save()
  End Sub
End Class
