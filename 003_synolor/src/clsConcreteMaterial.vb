''' <summary>
''' Holds the concrete and reinforcement input for a section: top, bottom and stirrup reinforcement,
''' concrete class, design situation, covers, maximum aggregate size and several yes/no options. It
''' moves these values between My.Settings (GetSettings/SetSettings), the cyraDex input-parameter
''' store (GetIndataParam/SetIndataParam) and the printed report (UtMaterial, ReportConcreteULS,
''' ReportConcreteSLS). The constructor must create every sub-object before Class_Initialize_Renamed
''' writes defaults into them. Change tracking ORs each sub-object's Modifierad with a private flag
''' for eAl, and Modifierad clears that flag each time it is read. Report labels and row names
''' follow clsfrm.CurrentLanguage.
''' </summary>
Public Class clsConcreteMaterial
    Public Enum enumAl As Integer
        e05d = 0
        e07d = 1
        e12d = 2
        eCalc = 3
    End Enum
    Public ArmeringOk As clsArmering
    Public ArmeringUk As clsArmering
    Public ArmeringByg As clsArmering
    Public Betong As clsConcrete
    Public Designsituation As clsDesignsituation
    Public CmOk As clsFlyttal
    Public CmUk As clsFlyttal
    Public Dmax As clsFlyttal
    Public fywdmax As clsfywdmax
    Public Mattavvikelse As clsCheckJN
    Public EcNad As clsEcNad
    Public omRotera180 As clsCheckJN
    Public islbrqd As clsCheckJN

    ''' <summary>
    ''' Restores the last-used choices from My.Settings. Lengths are divided by 1000D, so a stored
    ''' diameter of 16 becomes 0.016 in diam.num and a cover of 35 becomes 0.035. fywd and the
    ''' yes/no flags are copied unscaled.
    ''' </summary>
    Private Sub GetSettings()
        ArmeringOk.Lista.text = My.Settings.Reinforcement_top_type
        ArmeringOk.diam.num = My.Settings.Reinforcement_top_diam / 1000D
        ArmeringUk.Lista.text = My.Settings.Reinforcement_bot_type
        ArmeringUk.diam.num = My.Settings.Reinforcement_bot_diam / 1000D
        ArmeringByg.Lista.text = My.Settings.Reinforcement_stirrups_type
        ArmeringByg.diam.num = My.Settings.Reinforcement_stirrups_diam / 1000D
        Betong.Desc = My.Settings.Concrete_class
        Designsituation.Value = CType(CInt(My.Settings.Designsituation), enumDesignsituation)
        CmOk.num = My.Settings.cmTop / 1000D
        CmUk.num = My.Settings.cmBot / 1000D
        Dmax.num = My.Settings.Dmax / 1000D
        clsfywdmax.om.Value = My.Settings.FsvMax
        clsfywdmax.value.num = My.Settings.fywd
        omRotera180.Value = My.Settings.Rotate180
        islbrqd.Value = My.Settings.lbd_lbrqd
    End Sub
    ''' <summary>
    ''' Reverse of GetSettings: lengths are written back from nummm, fywd from num, and a single
    ''' Save at the end persists all of them together.
    ''' </summary>
    Private Sub SetSettings()
        My.Settings.Reinforcement_top_type = ArmeringOk.Lista.text
        My.Settings.Reinforcement_top_diam = ArmeringOk.diam.nummm
        My.Settings.Reinforcement_bot_type = ArmeringUk.Lista.text
        My.Settings.Reinforcement_bot_diam = ArmeringUk.diam.nummm
        My.Settings.Reinforcement_stirrups_type = ArmeringByg.Lista.text
        My.Settings.Reinforcement_stirrups_diam = ArmeringByg.diam.nummm
        My.Settings.Concrete_class = Betong.Desc
        My.Settings.Designsituation = Designsituation.Value
        My.Settings.cmTop = CmOk.nummm
        My.Settings.cmBot = CmUk.nummm
        My.Settings.Dmax = Dmax.nummm
        My.Settings.FsvMax = clsfywdmax.om.Value
        My.Settings.fywd = clsfywdmax.value.num
        My.Settings.Rotate180 = omRotera180.Value
        My.Settings.lbd_lbrqd = islbrqd.Value
        My.Settings.Save()
    End Sub
    ''' <summary>
    ''' Defaults to e05d (0), the first enum member, until something assigns it.
    ''' </summary>
    Private m_eAl As enumAl
    Public Property eAl As enumAl
        Get
            Return m_eAl
        End Get
        Set(value As enumAl)
            ' Returns early on an unchanged value, so the modified flag is raised only by a real
            ' change.
            If (m_eAl = value) Then Exit Property
            m_eAl = value
            m_eAl_Modifierad = True
        End Set
    End Property
    ''' <summary>
    ''' Text form of eAl used by the input store. The getter writes "1.2D" for e12d while the setter
    ''' accepts both "12d" and "1.2D", so a stored value reads back unchanged. Any other text,
    ''' including an empty string, becomes eCalc, which reads back as "calc".
    ''' </summary>
    Public Property sAl As String
        Get
            Select Case eAl
                Case enumAl.e05d : Return "05d"
                Case enumAl.e07d : Return "07d"
                Case enumAl.e12d : Return "1.2D"
                Case Else
                    Return "calc"
            End Select
        End Get
        Set(value As String)
            Select Case value
                Case "05d" : eAl = enumAl.e05d
                Case "07d" : eAl = enumAl.e07d
                Case "12d", "1.2D" : eAl = enumAl.e12d
                Case Else
                    eAl = enumAl.eCalc
            End Select
        End Set
    End Property
    ''' <summary>
    ''' Fills defaults into the already-created sub-objects. Lengths are in metres: bridge design
    ''' uses 35 mm covers, 12 mm stirrups and fck 40; otherwise 15 mm covers, 10 mm stirrups and fck
    ''' 25. Dmax is 32 mm in both cases.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        ArmeringOk.lage = enumKant.eok
        ArmeringUk.lage = enumKant.euk
        ArmeringByg.lage = enumKant.ebyg
        CmOk.MinTal = 0.0#
        CmOk.HelTal(2)
        CmUk.MinTal = 0.0#
        CmUk.HelTal(2)
        Dmax.MinTal = 0.0#
        Dmax.HelTal(2)
        If clsEcNad.BridgeDesign Then
            CmOk.num = 0.035!
            CmUk.num = 0.035!
            Dmax.num = 0.032!
            ArmeringByg.diam.num = 0.012!
            Betong.fck = 40
            clsfywdmax.om.Value = False
        Else
            CmOk.num = 0.015!
            CmUk.num = 0.015!
            Dmax.num = 0.032!
            ArmeringByg.diam.num = 0.01!
            Betong.fck = 25
            clsfywdmax.om.Value = False
        End If
        omRotera180.Value = False
        islbrqd.Value = False
        ' m_eAl starts at e05d, so this assignment changes it and raises m_eAl_Modifierad.
        eAl = enumAl.eCalc
        Mattavvikelse.Value = False

        ' The result is discarded. The call clears the eAl flag raised just above, so a freshly
        ' built object does not report its own default as a change.
        Modifierad()
    End Sub
    Public Sub New()
        ArmeringOk = New clsArmering
        ArmeringUk = New clsArmering
        ArmeringByg = New clsArmering
        Betong = New clsConcrete
        Designsituation = New clsDesignsituation
        CmOk = New clsFlyttal
        CmUk = New clsFlyttal
        Dmax = New clsFlyttal
        fywdmax = New clsfywdmax
        Mattavvikelse = New clsCheckJN
        EcNad = New clsEcNad
        omRotera180 = New clsCheckJN
        islbrqd = New clsCheckJN
        ' Row labels indexed by GetKantId: 0 is top, 1 is bottom, 2 is stirrups.
        ID_en = {"Top", "Bot", "Stirru"}
        ID_sv = {"ök", "uk", "byglar"}
        ' Must stay after all the New calls, because it writes into ArmeringOk, CmOk, Betong and
        ' the other sub-objects.
        Class_Initialize_Renamed()
    End Sub
    ''' <summary>
    ''' Loads every input from cyraDex.InputParam at indexes 0,0. Each sub-object reads its own part
    ''' first, yes/no fields arrive as text through ValueJN, and sAl turns its text into eAl.
    ''' </summary>
    Public Sub GetIndataParam()
        Designsituation.GetIndataParam()
        Betong.GetIndataParam()
        ArmeringOk.GetIndataParam()
        ArmeringUk.GetIndataParam()
        ArmeringByg.GetIndataParam()
        EcNad.GetIndataParam()
        fywdmax.GetIndataParam()
        Mattavvikelse.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eParam_MB, 0, 0)
        CmOk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_CmOk, 0, 0)
        CmUk.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_CmUk, 0, 0)
        Dmax.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eParam_Dmax, 0, 0)
        sAl = cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_Al15d, 0, 0)
        omRotera180.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_Rotera180, 0, 0)
        islbrqd.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_DragningVinkelrat, 0, 0)
        ' Setting sAl can raise the eAl flag. This call clears it, so loading stored data is not
        ' counted as an edit.
        Me.Modifierad()
    End Sub
    ''' <summary>
    ''' Mirror of GetIndataParam, using the same parameter keys and the 0,0 indexes, so a save
    ''' followed by a load restores the same values.
    ''' </summary>
    Public Sub SetIndataParam()
        Designsituation.SetIndataParam()
        Betong.SetIndataParam()
        ArmeringOk.SetIndataParam()
        ArmeringUk.SetIndataParam()
        ArmeringByg.SetIndataParam()
        EcNad.SetIndataParam()
        fywdmax.SetIndataParam()
        cyraDex.InputParam.SetIndataParamText(enumInPar.eParam_MB, Mattavvikelse.cValueJN, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_CmOk, CmOk.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_CmUk, CmUk.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eParam_Dmax, Dmax.num, 0, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eBrobana_Al15d, sAl, 0, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eBrobana_Rotera180, omRotera180.ValueJN, 0, 0)
        cyraDex.InputParam.SetIndataParamText(enumInPar.eBrobana_DragningVinkelrat, islbrqd.ValueJN, 0, 0)
    End Sub
    Private m_eAl_Modifierad As Boolean = False
    ''' <summary>
    ''' Uses Or rather than OrElse, so every operand is evaluated and each sub-object's Modifierad
    ''' runs on every call. Reading the result clears the eAl flag, so a second call returns False
    ''' unless a sub-object still reports a change.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Dim bar As Boolean = Betong.Modifierad Or ArmeringOk.Modifierad Or ArmeringUk.Modifierad Or ArmeringByg.Modifierad Or Designsituation.Modifierad() Or clsEcNad.Modifierad() Or fywdmax.Modifierad Or Mattavvikelse.Modifierad Or CmOk.Modifierad Or CmUk.Modifierad Or Dmax.Modifierad Or islbrqd.Modifierad Or omRotera180.Modifierad
        If m_eAl_Modifierad Then bar = True : m_eAl_Modifierad = False
        Return bar
    End Function
    ''' <summary>
    ''' Writes to the input store only when Modifierad reports a change, and passes that result back
    ''' to the caller.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        Dim bMod As Boolean = Me.Modifierad
        If bMod Then Me.SetIndataParam()
        Return bMod
    End Function
    ''' <summary>
    ''' Writes the material section of the report: standard heading, design-situation heading,
    ''' concrete ULS table, one reinforcement row for each bar set that is not Nothing, then a cover
    ''' table for top and bottom only.
    ''' </summary>
    Public Sub UtMaterial(AsTop As clsRebar, AsBot As clsRebar, Optional AsStirrup As clsStirrup = Nothing)
        Dim eps As Single() = New Single(4) {}
        Dim dfi As Single() = New Single(4) {}
        Dim txt As String = Nothing
        Dim sz As String()
        Dim szNad As String()
        Dim Material As New clsDesignsituation
        Dim iRad_Stirrup As Integer = 2
        ' Index 0 is the EN heading, 1 is SS-EN and 2 is NS-EN. The Swedish array uses the same
        ' order.
        Dim en_nad As String() = {"EN 1992-1    Design of concrete structures..@", "SS-EN 1992-1 Design of concrete structures..@", "NS-EN 1992-1 Design of concrete structures..@"}
        Dim en_desing As String() = {"Material properties SLS .....................................@",
                                     "Material properties ULS Persistant & transient situations....@",
                                     "Material properties ULS Accidental...........................@",
                                     "Reinforcement.....               fi         fyd        fsc    @",
                                     "                      -          mm         MPa        MPa     ",
                                     "Cover of reinforcement [mm]...................................@",
                                     "Top/Bottom..... cmin,dur cmin,b    ddev    c,huv  c,side   c,hor  c,vert "}
        Dim sv_nad As String() = {"EN 1992-1    Dimensionering av betongkonstruktioner..@", "SS-EN 1992-1 Dimensionering av betongkonstruktioner..@", "NS-EN 1992-1 Dimensionering av betongkonstruktioner..@"}
        Dim sv_desing As String() = {"Materialparametrar bruksstadie...............................@",
                                     "Materialparametrar brottstadie...............................@",
                                     "Materialparametrar olycklast.................................@",
                                     "Armering .........  Beteckning   fi         fyd        fsc    @",
                                     "                      -          mm         MPa        MPa     ",
                                     "Täckskikt ( mått i mm ) ......................................@",
                                     "Kant........... cmin,dur cmin,b     ddev   c,huv  c,sida   c,hor  c,vert"}

        If clsfrm.CurrentLanguage = enumLanguage.En Then
            szNad = en_nad
        Else
            szNad = sv_nad
        End If
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            sz = en_desing
        Else
            sz = sv_desing
        End If

        cyraDex.Doc.AddRows(2)
        ' eStd selects index 0 and eNorway selects 2. Any other value selects 1, the SS-EN line.
        Select Case EcNad.Nad
            Case enumEcNad.eStd
                cyraDex.Doc.AddText(szNad(0))
            Case enumEcNad.eNorway
                cyraDex.Doc.AddText(szNad(2))
            Case Else
                cyraDex.Doc.AddText(szNad(1))
        End Select

        cyraDex.Doc.AddRows(1)
        ' If Material.Value matches none of the three cases, no design-situation heading is
        ' written and the report continues with the concrete table.
        Select Case Material.Value
            Case enumDesignsituation.SLS
                cyraDex.Doc.AddText(sz(0))
            Case enumDesignsituation.Persistanttransientsituations
                cyraDex.Doc.AddText(sz(1))
            Case enumDesignsituation.Accidental
                cyraDex.Doc.AddText(sz(2))
        End Select
        Me.ReportConcreteULS()
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText(sz(3))
        cyraDex.Doc.AddText(sz(4))
        ' fi is multiplied by 1000 for the mm column, so 0.016 prints as 16.0. eSectionSide is
        ' used directly as the label index, so it must be 0 to 2.
        If Not IsNothing(AsTop) Then cyraDex.Doc.AddWrite(New String() {"A", "T20", "A", "T27", "F11.1", "F11.1", "F11.1"}, New Object() {Me.GetKantId(AsTop.eSectionSide), AsTop.Desc, AsTop.fi * 1000.0!, AsTop.fyd})
        If Not IsNothing(AsBot) Then cyraDex.Doc.AddWrite(New String() {"A", "T20", "A", "T27", "F11.1", "F11.1", "F11.1"}, New Object() {Me.GetKantId(AsBot.eSectionSide), AsBot.Desc, AsBot.fi * 1000.0!, AsBot.fyd})
        ' Stirrups use the fixed label index 2 and print fywd in place of fyd.
        If Not IsNothing(AsStirrup) Then cyraDex.Doc.AddWrite(New String() {"A", "T20", "A", "T27", "F11.1", "F11.1", "F11.1"}, New Object() {Me.GetKantId(iRad_Stirrup), AsStirrup.Desc, AsStirrup.fi * 1000.0!, AsStirrup.fywd})
        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(sz(5))
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText(sz(6))
        ' A label, a tab to column 15, then seven integer columns of width 8.
        Dim Formats As String() = {"A", "T15", "I8", "I8", "I8", "I8", "I8", "I8", "I8"}
        If Not IsNothing(AsTop) Then
            With AsTop
                ' Cover lengths are multiplied by 1000 for millimetres, so a cnom of 0.035 prints
                ' as 35. The ddev column is always printed as 10.
                cyraDex.Doc.AddWrite(Formats, New Object() {Me.GetKantId(.eSectionSide), .cm.cmin_dur * 1000.0!, .cm.cmin_b * 1000.0!, 10.0!, .cm.cnom * 1000.0!, .cm.side * 1000.0!, .cm.horizontel * 1000.0!, .cm.vertical * 1000.0!})
            End With
        End If
        If Not IsNothing(AsBot) Then
            With AsBot
                cyraDex.Doc.AddWrite(Formats, New Object() {Me.GetKantId(.eSectionSide), .cm.cmin_dur * 1000.0!, .cm.cmin_b * 1000.0!, 10.0!, .cm.cnom * 1000.0!, .cm.side * 1000.0!, .cm.horizontel * 1000.0!, .cm.vertical * 1000.0!})
            End With
        End If
    End Sub
    ''' <summary>
    ''' Prints the concrete design-value row. Ecd is divided by 1000 for the GPa column (33000
    ''' prints as 33.0) and ecu1 is multiplied by 1000 for the per-mille column (0.0035 prints as
    ''' 3.50).
    ''' </summary>
    Public Sub ReportConcreteULS()
        Dim sz As String()
        Dim en_desing As String() = {"Concrete..........  fcd          fctd       Ecd         ecu   @",
                                     "                    MPa          MPa        GPa          ‰   "}
        Dim sv_desing As String() = {"Betong ...........  fcd          fctd       Ecd         ecu   @",
                                     "                    MPa          MPa        GPa          ‰   "}
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            sz = en_desing
        Else
            sz = sv_desing
        End If

        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText(sz(0))
        cyraDex.Doc.AddText(sz(1))
        With Betong
            cyraDex.Doc.AddWrite(New String() {"A", "T14", "F12.1", "F12.2", "F12.1", "F12.2"}, New Object() {.Desc, .fcd, .fctd, .Ecd / 1000, .ecu1 * 1000})
        End With
    End Sub
    ''' <summary>
    ''' Prints the serviceability concrete values under its own heading: fctm, fctk005 and Ecm
    ''' divided by 1000 for GPa. UtMaterial does not call it.
    ''' </summary>
    Public Sub ReportConcreteSLS()
        Dim sz As String()
        Dim en_desing As String() = {"Material properties SLS .....................................@",
                                     "Concrete..........  fctm       fctk0,05     Ecm  @",
                                     "                    MPa          MPa        GPa "}
        Dim sv_desing As String() = {"Materialparametrar bruksstadie...............................@",
                                     "Betong ...........  fctm       fctk0,05     Ecm @",
                                     "                    MPa          MPa        GPa"}
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            sz = en_desing
        Else
            sz = sv_desing
        End If

        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(sz(0))
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText(sz(1))
        cyraDex.Doc.AddText(sz(2))
        With Betong
            cyraDex.Doc.AddWrite(New String() {"A", "T14", "F12.1", "F12.2", "F12.1", "F12.2"}, New Object() {.Desc, .fctm, .fctk005, .Ecm / 1000})
        End With
    End Sub
    Private ID_en As String()
    Private ID_sv As String()
    ''' <summary>
    ''' Returns the row label for the current language. An iRad outside 0 to 2 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Function GetKantId(iRad As Integer) As String
        Dim retval As String()
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            retval = Me.ID_en
        Else
            retval = Me.ID_sv
        End If
        Return retval(iRad)
    End Function
    ''' <summary>
    ''' Replaces the label for the current language only, so the other language keeps its existing
    ''' text.
    ''' </summary>
    Public Sub SetKantId(ByRef iRad As Integer, ByRef sz As String)
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            Me.ID_en(iRad) = sz
        Else
            Me.ID_sv(iRad) = sz
        End If
    End Sub
End Class
