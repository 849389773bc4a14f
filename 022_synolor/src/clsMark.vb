' Holds a single set of fifteen ground input values with no row list, each a range-checked
' clsFlyttal with a default. SetIndataParam and getIndataParam copy all of them to and from
' cyraDex.InputParam. Most values use row 0 of their own key, but three left-side and three
' right-side values share three keys at rows 0 and 1. Modifierad tells whether any value changed,
' and Modifierad_SetIndataParam writes only in that case.
Option Strict Off
Option Explicit On
Public Class clsMark

  Public Mrklut As New clsFlyttal
  Public Dmin As New clsFlyttal
  Public Ydmin As New clsFlyttal
  Public Ymdmin As New clsFlyttal
  Public Yf As New clsFlyttal
  Public Yfm As New clsFlyttal
  Public Zvk As New clsFlyttal
  Public Zvm As New clsFlyttal
  Public Zhm As New clsFlyttal
  Public Zhk As New clsFlyttal
  Public Zgvy As New clsFlyttal
  Public Koapv As New clsFlyttal
  Public Koaph As New clsFlyttal
  Public Yrd As New clsFlyttal
  Public Yc As New clsFlyttal

  Private Sub Class_Initialize_Renamed()

    ' Every value gets its range, display format and default here, before any stored input is read
    ' over it.
    Mrklut.MinTal = 0
    Mrklut.MaxTal = 99.9
    Mrklut.FormatTal = "###0.0"
    Mrklut.num = 4

    Dmin.MinTal = 0
    Dmin.MaxTal = 99.9
    Dmin.FormatTal = "###0.00"
    Dmin.num = 4

    Ydmin.MinTal = 5
    Ydmin.MaxTal = 30
    Ydmin.FormatTal = "#0.0"
    Ydmin.num = 18

    Ymdmin.MinTal = 5
    Ymdmin.MaxTal = 30
    Ymdmin.FormatTal = "#0.0"
    Ymdmin.num = 18

    Yf.MinTal = 5
    Yf.MaxTal = 30
    Yf.FormatTal = "#0.0"
    Yf.num = 10

    Yfm.MinTal = 5
    Yfm.MaxTal = 30
    Yfm.FormatTal = "#0.0"
    Yfm.num = 10

    'Grundvattenyta
    Zgvy.MinTal = -99.9
    ' Its range set above reaches below zero, -99.9 to 99.9, and is the only one in this class
    ' that does.
    Zgvy.MaxTal = 99.9
    Zgvy.FormatTal = "###0.00"
    Zgvy.num = 4

    'Jordmån för vänster sida
    Zvk.MinTal = 0
    Zvk.MaxTal = 99.99
    Zvk.FormatTal = "##.00"
    Zvk.num = 1.5

    'Jordmån för vänster sida
    Zvm.MinTal = 0
    Zvm.MaxTal = 99.99
    Zvm.FormatTal = "##.00"
    Zvm.num = 1.5

    'Jordmån för höger sida
    Zhk.MinTal = 0
    Zhk.MaxTal = 99.99
    Zhk.FormatTal = "##.00"
    Zhk.num = 1.5

    'Jordmån för höger sida
    Zhm.MinTal = 0
    Zhm.MaxTal = 99.99
    Zhm.FormatTal = "##.00"
    Zhm.num = 1.5

    ' Both coefficients are limited to 0 to 1 and start at 0.8.
    Koapv.MinTal = 0
    Koapv.MaxTal = 1
    Koapv.FormatTal = "0.00"
    Koapv.num = 0.8

    Koaph.MinTal = 0
    Koaph.MaxTal = 1
    Koaph.FormatTal = "0.00"
    Koaph.num = 0.8

    Yrd.MinTal = 1
    Yrd.MaxTal = 2
    Yrd.FormatTal = "#0.00"
    Yrd.num = 1

    Yc.MinTal = 0
    Yc.MaxTal = 30
    Yc.FormatTal = "##.0"
    Yc.num = 24

  End Sub

  Public Sub New()
    MyBase.New()
    Class_Initialize_Renamed()
  End Sub

  Public Sub SetIndataParam()
    ' Values without a side go to row 0 of their own key.
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_lutning, Me.Mrklut.num, 0, 0)
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_dmin, Me.Dmin.num, 0, 0)
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_ydmin, Me.Ydmin.num, 0, 0)
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_ymdmin, Me.Ymdmin.num, 0, 0)
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_Yf, Me.Yf.num, 0, 0)
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_Ymf, Me.Yfm.num, 0, 0)
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_zgvy, Me.Zgvy.num, 0, 0)

    ' The left side uses row 0 of the three shared keys.
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_zk, Me.Zvk.num, 0, 0)
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_zm, Me.Zvm.num, 0, 0)
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_Koap, Me.Koapv.num, 0, 0)

    ' The right side uses row 1 of the same keys and pairs Zhm with the zk key and Zhk with the zm
    ' key. getIndataParam reads with the same pairing, so a round trip returns each value to the
    ' field it came from.
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_zk, Me.Zhm.num, 1, 0)
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_zm, Me.Zhk.num, 1, 0)
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_Koap, Me.Koaph.num, 1, 0)

    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_yrd, Me.Yrd.num, 0, 0)
    Call cyraDex.InputParam.SetIndataParamSingle(enumInPar.eGrund_platta_mark_yc, Me.Yc.num, 0, 0)
  End Sub

  Public Sub getIndataParam()
    ' Mirrors SetIndataParam key for key and row for row.
    Me.Mrklut.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_lutning, 0, 0)
    Me.Dmin.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_dmin, 0, 0)
    Me.Ydmin.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_ydmin, 0, 0)
    Me.Ymdmin.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_ymdmin, 0, 0)
    Me.Yf.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_Yf, 0, 0)
    Me.Yfm.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_Ymf, 0, 0)
    Me.Zgvy.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_zgvy, 0, 0)

    Me.Zvk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_zk, 0, 0)
    Me.Zvm.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_zm, 0, 0)
    Me.Koapv.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_Koap, 0, 0)

    Me.Zhm.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_zk, 1, 0)
    Me.Zhk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_zm, 1, 0)
    Me.Koaph.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_rad_Koap, 1, 0)

    Me.Yrd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_yrd, 0, 0)
    Me.Yc.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eGrund_platta_mark_yc, 0, 0)
  End Sub

  Public Function Modifierad() As Boolean

    ' Or rather than OrElse, so every field's Modifierad runs even after one reports a change.
    ' There is no count flag because the set has no rows.
    Modifierad = Mrklut.Modifierad() Or Dmin.Modifierad() Or Ydmin.Modifierad() Or Ymdmin.Modifierad() Or Yf.Modifierad() Or Yfm.Modifierad() Or Zgvy.Modifierad() Or Zvk.Modifierad() Or Zvm.Modifierad() Or Koapv.Modifierad() Or Zhm.Modifierad() Or Zhk.Modifierad() Or Koaph.Modifierad() Or Yrd.Modifierad() Or Yc.Modifierad()

  End Function

  Public Function Modifierad_SetIndataParam() As Boolean

    ' Writes only when a value changed and returns whether it did.
    Modifierad_SetIndataParam = Modifierad()

    If Modifierad_SetIndataParam Then
      SetIndataParam()
    End If

  End Function

  ''' <summary>
  ''' eVanster is 0 and eHoger is 1, the same numbers as the left and right rows used with the
  ''' shared keys.
  ''' </summary>
  Private Enum enumSida
    eVanster
    eHoger
  End Enum

End Class
