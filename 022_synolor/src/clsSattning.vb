' Holds three range-checked input values with defaults and copies them to and from
' cyraDex.InputParam; Modifierad_SetIndataParam writes them only after a change.
Option Strict Off
Option Explicit On
Public Class clsSattning

  Public Yrd As New clsFlyttal
  Public Qursp As New clsFlyttal
  Public Eta As New clsFlyttal

  Private Sub Class_Initialize_Renamed()

    Yrd.MinTal = 1
    Yrd.MaxTal = 2
    Yrd.FormatTal = "0.0"
    Yrd.num = 1.2

    Qursp.MinTal = 0
    Qursp.MaxTal = 999.99
    Qursp.FormatTal = "##0.0"
    Qursp.num = 15

    Eta.MinTal = 0
    Eta.MaxTal = 1
    Eta.FormatTal = "0.0"
    ' Eta starts at its upper limit, 1, so changing MaxTal above also changes the default.
    Eta.num = Eta.MaxTal

  End Sub

  Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
  End Sub

  Public Sub SetIndataParam()
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_sattning_Qursp, Me.Qursp.num, 0, 0)
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_sattning_yrd, Me.Yrd.num, 0, 0)
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_sattning_eta, Me.Eta.num, 0, 0)
  End Sub

  Public Sub getIndataParam()
    Me.Qursp.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_sattning_Qursp, 0, 0)
    Me.Yrd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_sattning_yrd, 0, 0)
    Me.Eta.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_sattning_eta, 0, 0)
  End Sub

  Public Function Modifierad() As Boolean

    ' Or runs all three fields' Modifierad even after one returns True.
    Modifierad = Yrd.Modifierad() Or Qursp.Modifierad() Or Eta.Modifierad()

  End Function

  Public Function Modifierad_SetIndataParam() As Boolean

    Modifierad_SetIndataParam = Modifierad()

    ' Writes to the store only when a value changed, and returns whether it did.
    If Modifierad_SetIndataParam Then
      SetIndataParam()
    End If

  End Function

End Class
