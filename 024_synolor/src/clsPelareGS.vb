''' <summary>
''' Holds the column's shape Typ (R or C, default R), placement Plassering (I, K or H, default I),
''' edge selector Kant (X or Y, default X) and sizes bx and by (0 to 9.999, default 0.2). It moves
''' them to and from cyraDex.InputParam under their own enumInPar keys.
''' </summary>
Public Class clsPelareGS
  Public Typ As New clsAlternativ
  Public Plassering As New clsAlternativ
  Public Kant As New clsAlternativ
  Public bx As New clsFlyttal
  Public by As New clsFlyttal

  Private Sub Class_Initialize_Renamed()
    With Typ
      .TillatnaTecken = "RC"
      .Value = "R"
    End With
    With Plassering
      .TillatnaTecken = "IKH"
      .Value = "I"
    End With
    With Kant
      .TillatnaTecken = "XY"
      .Value = "X"
    End With
    With bx
      .MinTal = 0
      .MaxTal = 9.999
      .FormatTal = "####0"
      .num = 0.2
    End With
    With by
      .MinTal = 0
      .MaxTal = 9.999
      .FormatTal = "####0"
      .num = 0.2
    End With
  End Sub
  Public Sub New()
    Class_Initialize_Renamed()
  End Sub
  ''' <summary>
  ''' Size in the y direction: with Typ C only bx is used, so ydim returns bx; otherwise by. E.g. bx
  ''' 0.3, by 0.5 gives 0.3 for C and 0.5 for R.
  ''' </summary>
  Public ReadOnly Property ydim() As Single
    Get
      If Typ.Value = "C" Then
        Return bx.num
      Else
        Return by.num
      End If
    End Get
  End Property
  Public Sub SetIndataParam()
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_Pelare_BX, bx.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_Pelare_BY, by.num, 0, 0)
    cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_rad_Pelare_kant, Kant.Value, 0, 0)
    cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_rad_Pelare_Plassering, Plassering.Value, 0, 0)
    cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_rad_Pelare_Typ, Typ.Value, 0, 0)
  End Sub
  Public Sub GetIndataParam()
    bx.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_Pelare_BX, 0, 0)
    by.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_Pelare_BY, 0, 0)
    Kant.Value = cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_rad_Pelare_kant, 0, 0)
    Plassering.Value = cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_rad_Pelare_Plassering, 0, 0)
    Typ.Value = cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_rad_Pelare_Typ, 0, 0)
  End Sub
  ''' <summary>
  ''' Or evaluates all five checks; True when any one value reports a change.
  ''' </summary>
  Public Function Modifierad() As Boolean
    Return Typ.Modifierad() Or
         Plassering.Modifierad() Or
         Kant.Modifierad() Or
         bx.Modifierad() Or
         by.Modifierad()
  End Function
End Class
