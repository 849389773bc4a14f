''' <summary>
''' Holds the material input: concrete, reinforcement per edge and layer, cover, Dmax and bridge
''' options. Save2For pushes these values into the module state of basBetongMaterial.
''' </summary>
Public Class clsBetongMaterial

    Public ArmeringOk As New clsArmering
    Public ArmeringUk As New clsArmering
    Public ArmeringByg As New clsArmering
    Public ArmeringAvvikandeDiam As New clsCheckJN
    Public ArmeringOkLag2 As New clsArmering
    Public ArmeringUkLag2 As New clsArmering
    '
    Public Betong As New clsBetong
    Public Designsituation As New clsDesignsituation
    ''' <summary>
    ''' Values are kept as fractions, e.g. 0.035 or 0.015 set as defaults below, and the lower bound
    ''' of 0 is set in Class_Initialize_Renamed.
    ''' </summary>
    Public CmOk As New clsFlyttal ' Täckande betongskikt överkant
    Public CmUk As New clsFlyttal ' Täckande betongskikt underkant
    Public Dmax As New clsFlyttal ' Dmax
    Public Mattavvikelse As New clsCheckJN
    Public omFsvMax As New clsCheckJN
    ''' <summary>
    ''' Valid range is 100 to 999 with default 300, but Save2For passes it on through Setfywd only
    ''' when omFsvMax is True.
    ''' </summary>
    Public fywd As New clsFlyttal '2011-12-01
    Public omRotera180 As New clsCheckJN
    Public omlbd_lbrqd As New clsCheckJN
    Public omAl15d As New clsCheckJN
    '
    Public EcNad As New clsEcNad

    '
    Private Sub Class_Initialize_Renamed()
        'Default-värden
        ArmeringOk.lage = enumKant.eok 'Ovankanten
        ' Each clsArmering learns which edge it describes only through lage, so the five
        ' reinforcement fields differ just by this assignment.
        ArmeringUk.lage = enumKant.euk 'Nerkanten
        ArmeringByg.lage = enumKant.ebyg 'Byggkanten
        ArmeringOkLag2.lage = enumKant.eokLag2
        ArmeringUkLag2.lage = enumKant.eukLag2
        CmOk.MinTal = 0
        CmOk.HelTal(2)
        CmUk.MinTal = 0
        CmUk.HelTal(2)
        Dmax.MinTal = 0
        Dmax.HelTal(2)
        ' The default of 300 lies inside these bounds, which are set before num is assigned.
        fywd.MinTal = 100
        fywd.MaxTal = 999
        fywd.num = 300
        fywd.FormatTal = "0.0"
        ' Defaults follow clsEcNad.BridgeDesign at construction; changing that flag later does not
        ' redo them.
        If clsEcNad.BridgeDesign Then
            CmOk.num = 0.035
            CmUk.num = 0.035
            Dmax.num = 0.032
            ' Only the construction-edge bar diameter gets a default here; the top and bottom
            ' layers keep whatever clsArmering starts with.
            ArmeringByg.diam.num = 0.012
            Betong.fck = 40
            ' Both branches leave omFsvMax off, so by default Save2For skips Setfywd.
            omFsvMax.Value = False '2011-12-22 Gamle standard
        Else
            CmOk.num = 0.015
            CmUk.num = 0.015
            Dmax.num = 0.032
            ArmeringByg.diam.num = 0.01
            Betong.fck = 25
            omFsvMax.Value = False '2011-12-22 Gamle standard
        End If
        ' All check flags start off, so Save2For passes False to SetAl15d, Setblbd_lbrqd and
        ' SetRotera180 until input turns them on.
        omRotera180.Value = False
        omlbd_lbrqd.Value = False
        omAl15d.Value = False
        Mattavvikelse.Value = False
        ArmeringAvvikandeDiam.Value = False
        ' The Boolean result is discarded; the call still runs every member's Modifierad, because
        ' Modifierad uses Or.
        Modifierad()
    End Sub
    '
    Public Sub New()
        ' The constructor adds nothing beyond the defaults, so a new object carries default values
        ' until GetIndataParam loads saved input.
        Class_Initialize_Renamed()
    End Sub
    '
    Public Sub GetIndataParam()
        ' Loading ends with Save2For so the module state matches the loaded input before any
        ' calculation.
        Betong.GetIndataParam()
        ' Each sub-object loads its own parameters before the scalar fields below are read.
        ArmeringOk.GetIndataParam()
        ArmeringOkLag2.GetIndataParam()
        ArmeringUk.GetIndataParam()
        ArmeringUkLag2.GetIndataParam()
        ArmeringByg.GetIndataParam()
        Designsituation.GetIndataParam()
        EcNad.GetIndataParam()
        ' Yes/no options arrive as text and go through ValueJN, while numbers such as fywd and the
        ' covers are read as Single into num.
        omFsvMax.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_fsvmax, 0, 0) '2011-12-22 Gamle standard
        fywd.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eBrobana_fywd, 0, 0) '2011-12-22 Gamle standard
        Mattavvikelse.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eParam_MB, 0, 0)
        ArmeringAvvikandeDiam.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eArmering_AvvikandeDiam, 0, 0)
        CmOk.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_CmOk, 0, 0)
        CmUk.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_CmUk, 0, 0)
        Dmax.num = basCyraDex.cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Dmax, 0, 0)
        omAl15d.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_Al15d, 0, 0)
        omRotera180.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_Rotera180, 0, 0)
        omlbd_lbrqd.ValueJN = basCyraDex.cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_DragningVinkelrat, 0, 0)
        ' The result is not used here.
        Modifierad()
        Save2For()
    End Sub
    ''' <summary>
    ''' After writing every value back, Save2For runs so the module state matches.
    ''' </summary>
    Public Sub SetIndataParam()
        ' Mirrors GetIndataParam: sub-objects first, then each scalar field written under the same
        ' enumInPar key it is read from.
        Betong.SetIndataParam()
        ArmeringOk.SetIndataParam()
        ArmeringOkLag2.SetIndataParam()
        ArmeringUk.SetIndataParam()
        ArmeringUkLag2.SetIndataParam()
        ArmeringByg.SetIndataParam()
        Designsituation.SetIndataParam()
        EcNad.SetIndataParam()
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eBrobana_fsvmax, omFsvMax.cValueJN, 0, 0) '2011-12-22 Gamle standard
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBrobana_fywd, fywd.num, 0, 0) '2011-12-22 Gamle standard
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eParam_MB, Mattavvikelse.cValueJN, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_AvvikandeDiam, ArmeringAvvikandeDiam.cValueJN, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_CmOk, CmOk.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_CmUk, CmUk.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Dmax, Dmax.num, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eBrobana_Al15d, omAl15d.ValueJN, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eBrobana_Rotera180, omRotera180.ValueJN, 0, 0)
        basCyraDex.cyraDex.InputParam.SetIndataParamText(enumInPar.eBrobana_DragningVinkelrat, omlbd_lbrqd.ValueJN, 0, 0)
        Save2For()
    End Sub
    '  
    Public Function Modifierad() As Boolean
        ' Or, not OrElse: every Modifierad below is called even after one returns True.
        Dim bModif As Boolean
        ' If only CmOk changed, CmOk.Modifierad returns True and the whole result is True, yet
        ' every later term is still evaluated.
        bModif = (Betong.Modifierad() Or _
             ArmeringOk.Modifierad() Or _
             ArmeringOkLag2.Modifierad() Or _
             ArmeringUk.Modifierad() Or _
             ArmeringUkLag2.Modifierad() Or _
             ArmeringByg.Modifierad() Or _
             Designsituation.Modifierad() Or _
             clsEcNad.Modifierad() Or _
             omFsvMax.Modifierad() Or _
             Mattavvikelse.Modifierad() Or _
             CmOk.Modifierad() Or _
             CmUk.Modifierad() Or _
             Dmax.Modifierad() Or _
             omlbd_lbrqd.Modifierad() Or _
             omRotera180.Modifierad() Or _
             ArmeringAvvikandeDiam.Modifierad() Or _
             fywd.Modifierad() Or _
             omAl15d.Modifierad())
        Return (bModif)

    End Function
    '
    Public Function Modifierad_SetIndataParam() As Boolean
        ' Saves only when something changed, and returns whether it did.
        Dim bModif As Boolean
        ' One changed field causes SetIndataParam to write back all fields, not just that one, and
        ' then Save2For to run.
        bModif = Modifierad()
        If bModif Then SetIndataParam()
        Return (bModif)
    End Function
    '
    Public Sub Save2For()
        ' The concrete class number is passed as fck, e.g. 30 for C30/37.
        Dim lBtgKlass As Integer, ffcc As Single, ffct As Single, fEck As Single, eEcu As Single
        'betong
        lBtgKlass = Betong.fck
        ' The NonStd values are copied into locals, passed to Betong2dll, and then copied back, so
        ' any value the call leaves in a local replaces the entered one.
        With Betong.NonStd
            ffcc = .fcc.num
            ffct = .fct.num
            fEck = .Eck.num
            ' ecu is entered in per mille: 3.5 becomes 0.0035.
            eEcu = .ecu.num / 1000
            Call Betong2dll(lBtgKlass, ffcc, ffct, fEck, eEcu)
            .Eck.num = fEck
            .fct.num = ffct
            .fcc.num = ffcc
        End With
        'setfywd
        If omFsvMax.Value Then
            With fywd
                Call Setfywd(.num)
            End With
        End If ' 2011-12-22 Gamle standard med fsvmax

        ' These three flags are pushed on every Save2For, whether they are True or False.
        Call SetAl15d(omAl15d.Value)
        Call Setblbd_lbrqd(omlbd_lbrqd.Value)
        Call SetRotera180(omRotera180.Value)

    End Sub
    '
End Class
