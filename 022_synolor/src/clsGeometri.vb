''' <summary>
''' Keeps the ten slab and column dimensions as range-checked number objects and moves them to and
''' from the shared InputParam store. The constructor sets each value's limits, display format and
''' starting value. getIndataParam loads all ten, SetIndataParam writes all ten, and
''' Modifierad_SetIndataParam writes them only when at least one reports a change. SetPlattstrimla
''' is the strip-footing override that clsEc712 applies.
''' </summary>
Public Class clsGeometri

  Public ly As New clsFlyttal
  Public lx As New clsFlyttal
  Public Xpc As New clsFlyttal
  Public Ypc As New clsFlyttal
  Public Hh As New clsFlyttal
  Public Hm As New clsFlyttal
  Public Hv As New clsFlyttal
  Public Bx As New clsFlyttal
  Public By As New clsFlyttal
  Public Hz As New clsFlyttal


  ''' <summary>
  ''' The plan values lx, ly, Xpc, Ypc and Hz get the range 0 to 99.99 with two decimals. The
  ''' thicknesses Hh, Hm, Hv and the widths Bx, By get 0 to 9.999.
  ''' </summary>
  Private Sub Class_Initialize_Renamed()

    With lx
      .MinTal = 0
      .MaxTal = 99.99
      .FormatTal = "##.00"
      .num = 3
    End With

    With ly
      .MinTal = 0
      .MaxTal = 99.99
      .FormatTal = "##.00"
      .num = 3
    End With

    With Xpc
      .MinTal = 0
      .MaxTal = 99.99
      .FormatTal = "##.00"
      .num = 1.5
    End With

    With Ypc
      .MinTal = 0
      .MaxTal = 99.99
      .FormatTal = "##.00"
      .num = 1.5
    End With

    With Hv
      .MinTal = 0
      .MaxTal = 9.999
      .FormatTal = "###0"
      .num = 0.4
    End With

    With Hm
      .MinTal = 0
      .MaxTal = 9.999
      .FormatTal = "###0"
      .num = 0.5
    End With

    With Hh
      .MinTal = 0
      .MaxTal = 9.999
      .FormatTal = "###0"
      .num = 0.4
    End With

    With Bx
      .MinTal = 0
      .MaxTal = 9.999
      .FormatTal = "###0"
      .num = 0.4
    End With
    With By
      .MinTal = 0
      .MaxTal = 9.999
      .FormatTal = "###0"
      .num = 0.4
    End With

    With Hz
      .MinTal = 0
      .MaxTal = 99.99
      .FormatTal = "##.00"
      .num = 2
    End With

  End Sub

  Public Sub New()
    Class_Initialize_Renamed()
  End Sub

  ''' <summary>
  ''' In the strip case, ly is a unit width of 1, Ypc = 0.5 = ly / 2 centres on it, and By = 1
  ''' matches the strip.
  ''' </summary>
  Public Sub SetPlattstrimla()

    ly.num = 1
    ly.Modifierad()

    Ypc.num = 0.5
    Ypc.Modifierad()

    By.num = 1
    By.Modifierad()

  End Sub

  Public Sub SetIndataParam()

    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_ly, ly.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_lx, lx.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_Xpc, Xpc.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_Ypc, Ypc.num, 0, 0)
    ' Hh, Hm and Hv share one key and are told apart by the first index (0, 1, 2). getIndataParam
    ' must read them back with the same indexes.
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, Hh.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, Hm.num, 1, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, Hv.num, 2, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_bx, Bx.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_by, By.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lengd, Hz.num, 0, 0)

  End Sub

  Public Sub getIndataParam()

    ly.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_ly, 0, 0)
    lx.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_lx, 0, 0)
    Xpc.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_Xpc, 0, 0)
    Ypc.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_Ypc, 0, 0)
    Hh.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, 0, 0)
    Hm.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, 1, 0)
    Hv.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_h, 2, 0)
    Bx.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_bx, 0, 0)
    By.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_by, 0, 0)
    Hz.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lengd, 0, 0)

  End Sub

  Public Function Modifierad() As Boolean

    ' VB Or does not short-circuit, so all ten operands are evaluated. The result is True if any
    ' of them reports a change.
    Modifierad = ly.Modifierad() Or lx.Modifierad() Or Xpc.Modifierad() Or Ypc.Modifierad() Or Hh.Modifierad() Or Hm.Modifierad() Or Hv.Modifierad() Or Bx.Modifierad() Or By.Modifierad() Or Hz.Modifierad()

  End Function

  Public Function Modifierad_SetIndataParam() As Boolean

    Modifierad_SetIndataParam = Modifierad()
    ' When any value changed, all ten are written, not only the changed ones.
    If Modifierad_SetIndataParam Then SetIndataParam()

  End Function

End Class
