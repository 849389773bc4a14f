''' <summary>
''' Calculation parameters stored with the project input data.
''' </summary>
Public Class clsParam

    ''' <summary>
    ''' Alpha and Teta are the only members not loaded by GetIndataParam, stored by SetIndataParam
    ''' or checked by Modifierad, so their values come from these initializers or from direct
    ''' assignment by callers.
    ''' </summary>
    Public Alpha As New clsFlyttal(0, 9.9, "#0.00", 0.5)
    ''' <summary>
    ''' kt is stored under the eParam_beta key, not a key named after kt, so a search for its
    ''' storage must use that key.
    ''' </summary>
    Public kt As New clsFlyttal(0.4, 0.6, "#0.00", 0.4)

    ''' <summary>
    ''' The Ok member of each Ok/Uk pair goes to index 0 of its shared key and the Uk member to
    ''' index 1; setwkzeta fills the same pairs from OkMiljo and UkMiljo.
    ''' </summary>
    Public ZetaOk As New clsFlyttal(0, 9.9, "#0.00", 1)
    Public ZetaUk As New clsFlyttal(0, 9.9, "#0.00", 1)

    Public FIeff As New clsFlyttal(0, 9.9, "#0.00", 2)
    Public ecs As New clsFlyttal(0, 9.9, "#0.00", 0)
    Public Es As New clsFlyttal(0, 999.9, "#0.0", 200)
    Public ep As New clsFlyttal(0, 9.9, "#0.00", 0)
    Public srmmax As New clsFlyttal(0, 9.9, "#0.00", 0.999)
    ''' <summary>
    ''' The default 0.0002 is the stored form of a crack width of 0.2, since setwkzeta divides wk by
    ''' 1000.
    ''' </summary>
    Public wkmaxOk As New clsFlyttal(0.00005, 0.005, "###0.00", 0.0002)
    Public wkmaxUk As New clsFlyttal(0.00005, 0.005, "###0.00", 0.0002)
    ''' <summary>
    ''' AlphaBygel is stored under the eParam_Bygel_Beta key.
    ''' </summary>
    Public AlphaBygel As New clsFlyttal(5, 90, "#0.0", 90)
    Public SkarPerBygel As New clsFlyttal(0.5, 99.9, "#0.0", 2)
    ''' <summary>
    ''' TetaDeg is derived from this value on each read, so changing Teta.num changes TetaDeg at
    ''' once.
    ''' </summary>
    Public Teta As New clsFlyttal(1, 4.5, "#0.0", 2.5)
    ''' <summary>
    ''' Number of stress cycles, ranging from 1000 to 10,000,000 with a default of 1,000,000.
    ''' </summary>
    Public SpanCykler As New clsFlyttal With {.MinTal = 1000, _
                                          .MaxTal = 10000000, _
                                           .FormatTal = "###0", _
                                          .base = -3, _
                                           .num = 1000000}
    Public Defmax As New clsFlyttal(0, 1.99, "#0", 0)
    Public Kappa As New clsFlyttal(0.333, 1, "0.000", 0.66)
    Public BockningsRadie As New clsFlyttal(0.01, 0.4, "###0", 0.064)

    ''' <summary>
    ''' Copies crack width limits and zeta from the top and bottom environments. wk is divided by
    ''' 1000, so a wk of 0.2 is stored as 0.0002.
    ''' </summary>
    Public Sub setwkzeta()
        ' Only the in-memory members change here; the new values reach InputParam only when
        ' SetIndataParam runs, directly or through Modifierad_SetIndataParam. For example, a wk of
        ' 0.3 becomes 0.0003.
        wkmaxOk.num = cyraDex.Construction.OkMiljo.wk / 1000
        wkmaxUk.num = cyraDex.Construction.UkMiljo.wk / 1000
        ZetaOk.num = cyraDex.Construction.OkMiljo.zeta
        ZetaUk.num = cyraDex.Construction.UkMiljo.zeta
    End Sub

    Public ReadOnly Property TetaDeg() As Single
        Get
            ' Computed as 180 minus caeMath.acot of Teta.num; nothing is cached, so the result
            ' always follows the current Teta.
            TetaDeg = 180 - caeMath.acot(Teta.num)
        End Get
    End Property
    Public Sub GetIndataParam()
        ' Each key and index read here is written back with the same key and index in
        ' SetIndataParam. The two methods and Modifierad must cover the same sixteen members, so a
        ' new parameter needs a line in all three.
        kt.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_beta, 0, 0)
        ' Zeta and wkmax each use one key, with index 0 for top and 1 for bottom. SetIndataParam
        ' must write the same indices.
        ZetaOk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Zeta, 0, 0)
        ZetaUk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Zeta, 1, 0)
        FIeff.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_FIeff, 0, 0)
        ecs.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_ecs, 0, 0)
        Es.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Es, 0, 0)
        ep.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_ep, 0, 0)
        srmmax.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_srmmax, 0, 0)
        wkmaxOk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_wkmax, 0, 0)
        wkmaxUk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_wkmax, 1, 0)
        SpanCykler.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_SpanCykler, 0, 0)
        Kappa.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Kappa, 0, 0)
        ' The key name for AlphaBygel differs from the member name, as in SetIndataParam.
        AlphaBygel.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Bygel_Beta, 0, 0)
        SkarPerBygel.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Bygel_AntalSkar, 0, 0)
        BockningsRadie.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Bygel_Bockningsradie, 0, 0)
        Defmax.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Defmax, 0, 0)
        ' Called only for its effect on the members' change flags; the result is discarded.
        Modifierad()
    End Sub
    ''' <summary>
    ''' The return value tells the caller whether a write to InputParam took place.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        ' Writes the parameters only when Modifierad reports a change.
        If Modifierad_SetIndataParam Then SetIndataParam()
    End Function
    ''' <summary>
    ''' All sixteen parameters are written on every call, whether or not each one changed;
    ''' Modifierad_SetIndataParam supplies the change check.
    ''' </summary>
    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_beta, kt.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Zeta, ZetaOk.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Zeta, ZetaUk.num, 1, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_FIeff, FIeff.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_ecs, ecs.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Es, Es.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_ep, ep.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_srmmax, srmmax.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_wkmax, wkmaxOk.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_wkmax, wkmaxUk.num, 1, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_SpanCykler, SpanCykler.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Kappa, Kappa.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Bygel_Beta, AlphaBygel.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Bygel_AntalSkar, SkarPerBygel.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Bygel_Bockningsradie, BockningsRadie.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Defmax, Defmax.num, 0, 0)
    End Sub
    ''' <summary>
    ''' The result is True when any one of the sixteen persisted members reports a change, and False
    ''' only when none do.
    ''' </summary>
    Public Function Modifierad() As Boolean
        ' Or evaluates every operand, so each member's Modifierad is read on every call.
        Modifierad = kt.Modifierad Or ZetaOk.Modifierad Or ZetaUk.Modifierad Or _
        FIeff.Modifierad Or ecs.Modifierad Or Es.Modifierad Or ep.Modifierad Or _
        srmmax.Modifierad Or wkmaxOk.Modifierad Or wkmaxUk.Modifierad Or SpanCykler.Modifierad Or Kappa.Modifierad Or AlphaBygel.Modifierad Or SkarPerBygel.Modifierad Or BockningsRadie.Modifierad Or Defmax.Modifierad
    End Function
End Class
