' Holds the shear-check inputs as clsFlyttal values: forces and moments, ki, beta, tension area
' As0, effective depth D, the stirrup and strut angles, and RvsSvd. GetIndataParam and
' SetIndataParam copy every field from and to cyraDex.InputParam, one key per field. Modifierad
' reports whether any of them changed.
Option Explicit On 

Public Class clsIndata

    ''' <summary>
    ''' Each field gets two bounds, a format and a fourth value in its constructor, the same kinds
    ''' of settings As0 gets by name in Class_Initialize_Renamed.
    ''' </summary>
    Public Svd As New clsFlyttal(-99999.9F, 99999.99F, "#####0.0", 100)
    Public Smd As New clsFlyttal(-99999.9F, 99999.99F, "#####0.0", 0)
    Public Smdmax As New clsFlyttal(-99999.9F, 99999.99F, "#####0.0", 0)
    Public Snd As New clsFlyttal(-99999.9F, 99999.99F, "#####0.0", 0)
    Public Ki As New clsFlyttal(0, 9.9F, "0.000", 0)
    Public Beta As New clsFlyttal(0, 9.9F, "0.000", 1)
    Public As0 As New clsFlyttal
    Public D As New clsFlyttal(0, 99.99F, "####0", 0.37F)
    Public alpha As New clsFlyttal(5, 90, "#0.0", 90)
    Public Teta As New clsFlyttal(21, 45, "#0.0", 35)
    Public RvsSvd As New clsFlyttal(0, 9.9F, "0.000", 0)

    ''' <summary>
    ''' As0 is built without arguments, so its limits, format, base and start value are all set
    ''' here; New runs this before any other use.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        With As0
            .MinTal = 0
            .MaxTal = 990.999
            .FormatTal = "####0"
            .base = 6
            .num = 0.004001!
        End With


    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub


    ''' <summary>
    ''' Key names do not all match field names: Ki uses eParam_Idx_RviSvd, Beta uses
    ''' eParam_Idx_Svd0Svdred and alpha uses eParam_Bygel_Beta, so a field must use the same key in
    ''' both Get and Set.
    ''' </summary>
    Public Sub GetIndataParam()
        Svd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Svd, 0, 0)
        Smd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sMd, 0, 0)
        Smdmax.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Smdmax, 0, 0)
        Snd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sNd, 0, 0)
        Ki.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Idx_RviSvd, 0, 0)
        Beta.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Idx_Svd0Svdred, 0, 0)
        As0.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_As0, 0, 0)
        D.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eArmering_D_Uk, 0, 0)
        alpha.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Bygel_Beta, 0, 0)
        Teta.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Teta, 0, 0)
        RvsSvd.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Idx_RvsSvd, 0, 0)
    End Sub

    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Svd, Svd.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sMd, Smd.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_Smdmax, Smdmax.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eSnittkraft_Brott_rad_sNd, Snd.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Idx_RviSvd, Ki.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Idx_Svd0Svdred, Beta.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_As0, As0.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eArmering_D_Uk, D.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Bygel_Beta, alpha.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Teta, Teta.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Idx_RvsSvd, RvsSvd.num, 0, 0)
    End Sub

    ''' <summary>
    ''' VB's Or evaluates every operand, so all eleven flags are read, and the result is True if any
    ''' one field reports a change.
    ''' </summary>
    Public Function Modifierad() As Boolean

        Modifierad = Svd.Modifierad Or
                     Smd.Modifierad Or
                     Smdmax.Modifierad Or
                     Snd.Modifierad Or
                     Ki.Modifierad Or
                     Beta.Modifierad Or
                     As0.Modifierad Or
                     D.Modifierad Or
                     alpha.Modifierad Or
                     Teta.Modifierad Or
                     RvsSvd.Modifierad
    End Function

End Class
