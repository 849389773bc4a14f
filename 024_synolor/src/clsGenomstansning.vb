''' <summary>
''' Holds the input values for one plate-and-column case. These are a nested column object, plate
''' thickness, edge distances, the values SMX, SMY, SV and SQ, Cmatt and its reduction, spacings and
''' bar counts in x and y, a Dmax choice and an Analys yes/no flag. Each value sits in a wrapper
''' that carries its allowed range, display format and starting value, all set once by the
''' constructor. SetIndataParam copies every value into cyraDex.InputParam under its own enumInPar
''' key, and GetIndataParam reads the same keys back; each finishes by handing over to the column.
''' Modifierad reports whether anything, the column included, has changed.
''' </summary>
Public Class clsGenomstansning
  ''' <summary>
  ''' Column sub-object; its values are written and read by the closing calls in SetIndataParam and
  ''' GetIndataParam and are counted in Modifierad.
  ''' </summary>
  Public Pelare As New clsPelareGS
  Public Plattjocklek As New clsFlyttal
  Public CmattRed As New clsFlyttal
  Public KantAvstX As New clsFlyttal
  Public KantAvstY As New clsFlyttal
  Public SMX As New clsFlyttal
  Public SMY As New clsFlyttal
  Public SV As New clsFlyttal
  Public SQ As New clsFlyttal
  Public Cmatt As New clsFlyttal
  Public Delningx As New clsHelTal
  Public Delningy As New clsHelTal
  Public AntalJarnx As New clsHelTal
  Public AntalJarny As New clsHelTal
  Public Dmax As New clsAlternativ
  Public Analys As New clsCheckJN

  ''' <summary>
  ''' Sets limits, format and start value for every field: edge distances, Cmatt reduction and
  ''' moments start at 0, SV at 200, SQ at 10, Cmatt at 2 and plate thickness at 0.2.
  ''' </summary>
  Private Sub Class_Initialize_Renamed()
    With Plattjocklek
      .MinTal = 0
      .MaxTal = 9.999
      .FormatTal = "####0"
      .num = 0.2
    End With
    With CmattRed
      .MinTal = 0
      .MaxTal = 9.999
      .FormatTal = "####0"
      .num = 0
    End With
    With KantAvstX
      .MinTal = 0
      .MaxTal = 9.999
      .FormatTal = "####0"
      .num = 0
    End With
    With KantAvstY
      .MinTal = 0
      .MaxTal = 9.999
      .FormatTal = "####0"
      .num = 0
    End With
    ' SMX, SMY and SV accept signed values within ±99999.9 with one decimal; SQ below is held to
    ' ±999.9.
    With SMX
      .MinTal = -99999.9
      .MaxTal = 99999.9
      .FormatTal = "#####0.0"
      .num = 0
    End With
    With SMY
      .MinTal = -99999.9
      .MaxTal = 99999.9
      .FormatTal = "#####0.0"
      .num = 0
    End With
    With SV
      .MinTal = -99999.9
      .MaxTal = 99999.9
      .FormatTal = "#####0.0"
      .num = 200
    End With
    With SQ
      .MinTal = -999.9
      .MaxTal = 999.9
      .FormatTal = "###0.0"
      .num = 10
    End With
    With Cmatt
      .MinTal = 0
      .MaxTal = 99.999
      .FormatTal = "####0"
      .num = 2
    End With
    ' Spacings are whole numbers from 0 to 9999 starting at 100; bar counts run from 0 to 400
    ' starting at 3.
    With Delningx
      .MinTal = 0
      .MaxTal = 9999
      .num = 100
    End With
    With Delningy
      .MinTal = 0
      .MaxTal = 9999
      .num = 100
    End With
    With AntalJarnx
      .MinTal = 0
      .MaxTal = 400
      .num = 3
    End With
    With AntalJarny
      .MinTal = 0
      .MaxTal = 400
      .num = 3
    End With
    ' Dmax accepts only the letters X or Y and starts on X; Analys starts unselected.
    With Dmax
      .TillatnaTecken = "XY"
      .Value = "X"
    End With
    With Analys
      .Value = False
    End With
  End Sub
  ''' <summary>
  ''' Runs the initializer so each new instance starts from the ranges and defaults above.
  ''' </summary>
  Public Sub New()
    Class_Initialize_Renamed()
  End Sub
  ''' <summary>
  ''' The trailing 0, 0 are the same fixed indices GetIndataParam reads with; decimals use the
  ''' Single setter, counts the Integer setter, and Analys (in its ValueJN form) and Dmax travel as
  ''' text. The column writes its own keys last.
  ''' </summary>
  Public Sub SetIndataParam()
    cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_rad_Analys, Analys.ValueJN, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_Cmatt, Cmatt.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_CmattRed, CmattRed.num, 0, 0)
    cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelarDack_rad_DelningX, Delningx.num, 0, 0)
    cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelarDack_rad_DelningY, Delningy.num, 0, 0)
    cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelarDack_rad_AntalJarnX, AntalJarnx.num, 0, 0)
    cyraDex.InputParam.SetIndataParamInteger(enumInPar.ePelarDack_rad_AntalJarnY, AntalJarny.num, 0, 0)
    cyraDex.InputParam.SetIndataParamText(enumInPar.ePelarDack_Dmax, Dmax.Value, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_KantAvstX, KantAvstX.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_KantAvstY, KantAvstY.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_Plattjocklek, Plattjocklek.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_SMX, SMX.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_SMY, SMY.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_SQ, SQ.num, 0, 0)
    cyraDex.InputParam.SetIndataParamSingle(enumInPar.ePelarDack_rad_SV, SV.num, 0, 0)
    Pelare.SetIndataParam()
  End Sub
  ''' <summary>
  ''' Reads the same keys in the same forms SetIndataParam wrote, replacing each current value, then
  ''' lets the column reload its keys.
  ''' </summary>
  Public Sub GetIndataParam()
    Analys.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_rad_Analys, 0, 0)
    Cmatt.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_Cmatt, 0, 0)
    CmattRed.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_CmattRed, 0, 0)
    Delningx.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelarDack_rad_DelningX, 0, 0)
    Delningy.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelarDack_rad_DelningY, 0, 0)
    AntalJarnx.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelarDack_rad_AntalJarnX, 0, 0)
    AntalJarny.num = cyraDex.InputParam.GetIndataParamInteger(enumInPar.ePelarDack_rad_AntalJarnY, 0, 0)
    Dmax.Value = cyraDex.InputParam.GetIndataParamText(enumInPar.ePelarDack_Dmax, 0, 0)
    KantAvstX.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_KantAvstX, 0, 0)
    KantAvstY.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_KantAvstY, 0, 0)
    Plattjocklek.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_Plattjocklek, 0, 0)
    SMX.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_SMX, 0, 0)
    SMY.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_SMY, 0, 0)
    SQ.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_SQ, 0, 0)
    SV.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.ePelarDack_rad_SV, 0, 0)
    Pelare.GetIndataParam()
  End Sub
  ''' <summary>
  ''' Or, unlike OrElse, calls every member's Modifierad even after one returns True; the result is
  ''' True when any value, the column's included, reports a change.
  ''' </summary>
  Public Function Modifierad() As Boolean
    Return Pelare.Modifierad() Or
         Plattjocklek.Modifierad() Or
         CmattRed.Modifierad() Or
         KantAvstX.Modifierad() Or
         KantAvstY.Modifierad() Or
         SMX.Modifierad() Or
         SMY.Modifierad() Or
         SV.Modifierad() Or
         SQ.Modifierad() Or
         Cmatt.Modifierad() Or
         Delningx.Modifierad() Or
         Delningy.Modifierad() Or
         AntalJarnx.Modifierad() Or
         AntalJarny.Modifierad() Or
         Dmax.Modifierad() Or
         Analys.Modifierad()
  End Function
End Class
