''' <summary>
''' Sliding inputs: Yrd is limited to 1–2 and Tbdmax to 0–1.
''' </summary>
Public Class clsGlidning

  Public Yrd As New clsFlyttal
  Public Tbdmax As New clsFlyttal

  Private Sub Class_Initialize_Renamed()

    ' Defaults are set here, before any stored input is read: Yrd starts at 1.2 and Tbdmax at 0.4,
    ' both shown with one decimal.
    Yrd.MinTal = 1
    Yrd.MaxTal = 2
    Yrd.FormatTal = "0.0"
    Yrd.num = 1.2

    Tbdmax.MinTal = 0
    Tbdmax.MaxTal = 1
    Tbdmax.FormatTal = "0.0"
    Tbdmax.num = 0.4

  End Sub

  Public Sub New()
    Class_Initialize_Renamed()
  End Sub

  Public Sub SetIndataParam()

    ' Stores both values under their enumInPar keys with zero for the two trailing arguments,
    ' matching the keys getIndataParam reads back.
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_glidning_yrd, Yrd.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_glidning_Tbdmax, Tbdmax.num, 0, 0)

  End Sub

  Public Sub getIndataParam()

    Yrd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_glidning_yrd, 0, 0)
    Tbdmax.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_glidning_Tbdmax, 0, 0)

  End Sub

  Public Function Modifierad() As Boolean

    ' Or evaluates both operands, so each value's Modifierad is called; one changed value is
    ' enough to return True.
    Modifierad = Yrd.Modifierad() Or Tbdmax.Modifierad()

  End Function

  ''' <summary>
  ''' Writes back only when modified and returns that flag.
  ''' </summary>
  Public Function Modifierad_SetIndataParam() As Boolean

    Modifierad_SetIndataParam = Modifierad()
    If Modifierad_SetIndataParam Then SetIndataParam()

  End Function

End Class
