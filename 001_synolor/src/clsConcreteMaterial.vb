''' <summary>
''' Holds the material input for a concrete section (concrete, top, bottom, stirrup and second-layer
''' reinforcement, covers, design situation and several yes/no options) and moves it between these
''' objects and the program's input parameter store. Construction fills defaults that depend on
''' whether bridge design is active. GetIndataParam loads stored values and SetIndataParam writes
''' them back. Modifierad combines the change flags of the main parts so that
''' Modifierad_SetIndataParam stores only after a change. UtMaterial and the ReportConcrete methods
''' write language-dependent tables of material and cover data to the report document, and GetFbtg
''' copies concrete values into a numeric array.
''' </summary>
Public Class clsConcreteMaterial

    ''' <summary>
    ''' Class_Initialize assigns each of these reinforcement objects its edge (top, bottom or
    ''' stirrups) and sets the default bar diameter of the stirrup object.
    ''' </summary>
    Public ArmeringOk As New clsArmering
    Public ArmeringUk As New clsArmering
    Public ArmeringByg As New clsArmering
    Public Betong As New clsConcrete
    Public Designsituation As New clsDesignsituation

    ''' <summary>
    ''' CmOk, CmUk and Dmax are lengths in metres, as the defaults show (0.035 is 35 mm), and they
    ''' are stored as single-precision parameters.
    ''' </summary>
    Public CmOk As New clsFlyttal
    Public CmUk As New clsFlyttal
    Public Dmax As New clsFlyttal
    Public fywdmax As New clsfywdmax
    Public Mattavvikelse As New clsCheckJN
    Public EcNad As New clsEcNad
    Public omRotera180 As New clsCheckJN
    Public islbrqd As New clsCheckJN

    ''' <summary>
    ''' eCalc is also the fallback for any text that sAl does not recognize.
    ''' </summary>
    Public Enum enumAl
        e05d
        e07d
        e12d
        eCalc
    End Enum

    Private m_eAl As enumAl
    ''' <summary>
    ''' Set only when eAl actually changes, and read and cleared by Modifierad, so each eAl change
    ''' is reported once.
    ''' </summary>
    Private m_eAl_Modifierad As Boolean = False
    Public Property eAl() As enumAl
        Get
            Return m_eAl
        End Get
        Set(ByVal Value As enumAl)
            ' Assigning the current value leaves the flag untouched, so re-reading unchanged input
            ' does not count as an edit.
            If m_eAl <> Value Then
                m_eAl = Value
                m_eAl_Modifierad = True
            End If
        End Set
    End Property

    ''' <summary>
    ''' This is the text form used in the parameter store. The setter accepts both "12d" and "1.2D"
    ''' for e12d, but the getter always returns "1.2D", so a value loaded as "12d" is written back
    ''' as "1.2D". Any other text, including an empty one, selects eCalc.
    ''' </summary>
    Public Property sAl() As String
        Get
            Dim s As String
            Select Case eAl
                Case enumAl.e05d
                    s = "05d"
                Case enumAl.e07d
                    s = "07d"
                Case enumAl.e12d
                    s = "1.2D"
                Case Else
                    s = "calc"
            End Select
            Return s
        End Get
        Set(ByVal Value As String)
            Select Case Value

                Case "05d"
                    eAl = enumAl.e05d
                Case "07d"
                    eAl = enumAl.e07d
                Case "12d", "1.2D"
                    eAl = enumAl.e12d
                Case Else
                    eAl = enumAl.eCalc

            End Select
        End Set
    End Property

    ''' <summary>
    ''' The deviating-diameter option and the two second-layer reinforcement objects are loaded,
    ''' stored and checked only by the _2ax methods.
    ''' </summary>
    Public ArmeringAvvikandeDiam As New clsCheckJN
    Public ArmeringOkLag2 As New clsArmering
    Public ArmeringUkLag2 As New clsArmering


    ''' <summary>
    ''' Sets the defaults for a new object. With the shared bridge-design switch on, it uses 35 mm
    ''' covers instead of 15 mm, a 12 mm stirrup bar instead of 10 mm and fck 40 instead of 25. Dmax
    ''' is 0.032 in both cases.
    ''' </summary>
    Private Sub Class_Initialize()
        ArmeringOk.lage = enumKant.eok
        ArmeringUk.lage = enumKant.euk
        ArmeringByg.lage = enumKant.ebyg
        ArmeringOkLag2.lage = enumKant.eokLag2
        ArmeringUkLag2.lage = enumKant.eukLag2
        CmOk.MinTal = 0
        CmOk.HelTal(2)
        CmUk.MinTal = 0
        CmUk.HelTal(2)
        Dmax.MinTal = 0
        Dmax.HelTal(2)
        If clsEcNad.BridgeDesign Then
            CmOk.num = 0.035
            CmUk.num = 0.035
            Dmax.num = 0.032
            ArmeringByg.diam.num = 0.012
            Betong.fck = 40
            clsfywdmax.om.Value = False
        Else
            CmOk.num = 0.015
            CmUk.num = 0.015
            Dmax.num = 0.032
            ArmeringByg.diam.num = 0.01
            Betong.fck = 25
            clsfywdmax.om.Value = False
        End If
        omRotera180.Value = False
        islbrqd.Value = False
        ' m_eAl starts at the first enum value, e05d, so this assignment changes it and raises the
        ' eAl change flag.
        eAl = enumAl.eCalc
        Mattavvikelse.Value = False
        ' This is called for its side effect and the result is discarded. Reading the flags clears
        ' the eAl flag raised above, so a new object does not start out reported as modified.
        Modifierad()
    End Sub

    Public Sub New()
        Class_Initialize()
    End Sub

    ''' <summary>
    ''' Loads all main material input from the parameter store. The component objects load
    ''' themselves first, and the remaining fields are then read directly by parameter id.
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
        ' The value goes through the sAl setter, so unknown stored text becomes eCalc and only a
        ' real change raises the eAl flag.
        sAl = cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_Al15d, 0, 0)
        omRotera180.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_Rotera180, 0, 0)
        islbrqd.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_DragningVinkelrat, 0, 0)
        ' Clears the change flags raised by loading, so only later edits are reported as
        ' modifications.
        Modifierad()
    End Sub
    ''' <summary>
    ''' Mirror of GetIndataParam: it writes the same parameters in the same order.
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

    ''' <summary>
    ''' Or, unlike OrElse, evaluates every operand. Each component's Modifierad is therefore called
    ''' on every check, even after one has returned True. Components that reset their flag when it
    ''' is read, such as clsDesignsituation, are both reported and cleared in one pass.
    ''' </summary>
    Public Function Modifierad() As Boolean
        Modifierad = Betong.Modifierad Or ArmeringOk.Modifierad Or ArmeringUk.Modifierad Or ArmeringByg.Modifierad Or _
                    Designsituation.Modifierad Or clsEcNad.Modifierad Or fywdmax.Modifierad Or Mattavvikelse.Modifierad Or _
                    CmOk.Modifierad Or CmUk.Modifierad Or Dmax.Modifierad Or islbrqd.Modifierad Or _
                    omRotera180.Modifierad

        ' eAl has no component object of its own, so its flag lives in this class and is reset
        ' here once it has been reported.
        If m_eAl_Modifierad Then
            Modifierad = True
            m_eAl_Modifierad = False
        End If
    End Function
    ''' <summary>
    ''' Writes the input back only when something changed. Because Modifierad clears flags, an
    ''' immediate repeat call stores nothing.
    ''' </summary>
    Public Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then SetIndataParam()
    End Function

    ' rapportering av materialegenskaper till rapportfönstret
    Public Sub UtMaterial(ByVal AsTop As clsRebar, ByVal AsBot As clsRebar, Optional ByVal AsStirrup As clsStirrup = Nothing)
        ' The report runs in this order: the standard heading, the design situation heading, the
        ' concrete table, then reinforcement rows and cover rows for each supplied top and bottom
        ' bar set. A stirrup reinforcement row is added when stirrups are passed.
        Dim zeInd() As Single = New Single(4) {}
        Dim ze() As Single = New Single(4) {}

        Dim szArmering As String = Nothing

        Dim sz, szen As String()
        ' A new instance reads the shared situation, so this reports the situation currently in
        ' effect. Its constructor also refreshes the shared names for the current language.
        Dim CurrentDesignsituation As New clsDesignsituation

        Dim iRad As Integer = 2
        Dim szen1() As String = {"EN 1992-1    Design of concrete structures..@", _
                            "SS-EN 1992-1 Design of concrete structures..@", _
                            "NS-EN 1992-1 Design of concrete structures..@"}

        Dim sz1() As String = {"Material properties SLS .....................................@", _
                                "Material properties ULS Persistant & transient situations....@", _
                                "Material properties ULS Accidental...........................@", _
                                "Reinforcement.....               fi         fyd        fsc    " & "@", _
                                "                      -          mm         MPa        MPa     ", _
                                "Cover of reinforcement [mm]...................................@", _
                                "Top/Bottom..... cmin,dur cmin,b    ddev    c,huv  c,side   c,hor  c,vert "}

        Dim szsv1() As String = {"EN 1992-1    Dimensionering av betongkonstruktioner..@", _
                            "SS-EN 1992-1 Dimensionering av betongkonstruktioner..@", _
                            "NS-EN 1992-1 Dimensionering av betongkonstruktioner..@"}

        Dim szsv() As String = {"Materialparametrar bruksstadie...............................@", _
                                "Materialparametrar brottstadie...............................@", _
                                "Materialparametrar olycklast.................................@", _
                                "Armering .........  Beteckning   fi         fyd        fsc    " & "@", _
                                "                      -          mm         MPa        MPa     ", _
                                "Täckskikt ( mått i mm ) ......................................@", _
                                "Kant........... cmin,dur cmin,b     ddev   c,huv  c,sida   c,hor  c,vert"}
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            szen = szen1
        Else
            szen = szsv1
        End If
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            sz = sz1
        Else
            sz = szsv
        End If

        cyraDex.Doc.AddRows(2)
        ' eStd selects the plain EN heading (index 0) and eNorway the NS-EN heading (index 2).
        ' Every other annex gets the SS-EN heading (index 1).
        Select Case clsEcNad.Nad
            Case Is = enumEcNad.eStd
                cyraDex.Doc.AddText(szen(0))
            Case Is = enumEcNad.eNorway
                cyraDex.Doc.AddText(szen(2))
            Case Else
                cyraDex.Doc.AddText(szen(1))
        End Select

        cyraDex.Doc.AddRows(1)
        ' A situation outside these three cases writes no heading.
        Select Case CurrentDesignsituation.Value
            Case Is = enumDesignsituation.SLS
                cyraDex.Doc.AddText(sz(0))
            Case Is = enumDesignsituation.Persistanttransientsituations
                cyraDex.Doc.AddText(sz(1))
            Case Is = enumDesignsituation.Accidental
                cyraDex.Doc.AddText(sz(2))
        End Select

        ' The concrete values always come from the ULS table here, whatever situation heading was
        ' written.
        Call ReportConcreteULS()
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText(sz(3))
        cyraDex.Doc.AddText(sz(4))
        ' Diameters are kept in metres and multiplied by 1000 for the mm column, so fi 0.016
        ' prints as 16.0. eSectionSide is used directly as an index into the edge labels, so it
        ' must be 0, 1 or 2.
        If Not IsNothing(AsTop) Then
            cyraDex.Doc.AddWrite(New String() {"A", _
                                              "T20", "A", "T27", _
                                            "F11.1", "F11.1", "F11.1"}, _
                                GetKantId(AsTop.eSectionSide), AsTop.Desc, _
                                (AsTop.fi * 1000), AsTop.fyd)

        End If
        If Not IsNothing(AsBot) Then
            cyraDex.Doc.AddWrite(New String() {"A", _
                                              "T20", "A", "T27", _
                                                "F11.1", "F11.1", "F11.1"}, _
                                    GetKantId(AsBot.eSectionSide), AsBot.Desc, _
                                    (AsBot.fi * 1000), AsBot.fyd)
        End If
        ' iRad is 2 here, which selects the stirrup label ("Stirru" or "byglar").
        If Not IsNothing(AsStirrup) Then
            cyraDex.Doc.AddWrite(New String() {"A", _
                                              "T20", "A", "T27",
                                            "F11.1", "F11.1", "F11.1"},
                                GetKantId(iRad), AsStirrup.Desc,
                                (AsStirrup.fi * 1000), AsStirrup.fywd)
        End If
        cyraDex.Doc.AddRows(2)

        cyraDex.Doc.AddText(sz(5))
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText(sz(6))
        ' These are the format codes for the cover rows: one label column followed by seven
        ' integer columns.
        Dim asz() As String = New String(8) {}
        asz(0) = "A"
        asz(1) = "T15"
        asz(2) = "I8"
        asz(3) = "I8"
        asz(4) = "I8"
        asz(5) = "I8"
        asz(6) = "I8"
        asz(7) = "I8"
        asz(8) = "I8"
        ' Cover values are converted from metres to mm, so cnom 0.035 prints as 35. The ddev
        ' column is always the fixed value 10 mm.
        If Not IsNothing(AsTop) Then
            With AsTop
                cyraDex.Doc.AddWrite(asz,
                                    GetKantId(.eSectionSide),
                                    (.cm.cmin_dur * 1000), (.cm.cmin_b * 1000),
                                    10.0F, (.cm.cnom * 1000),
                                    (.cm.side * 1000),
                                    (.cm.horizontel * 1000), (.cm.vertical * 1000))
            End With
        End If
        If Not IsNothing(AsBot) Then
            With AsBot
                cyraDex.Doc.AddWrite(asz,
                                    GetKantId(.eSectionSide),
                                    (.cm.cmin_dur * 1000), (.cm.cmin_b * 1000),
                                    10.0F, (.cm.cnom * 1000),
                                    (.cm.side * 1000),
                                    (.cm.horizontel * 1000), (.cm.vertical * 1000))
            End With
        End If
    End Sub
    ''' <summary>
    ''' Writes the concrete design values. fcd and fctd are printed in MPa, Ecd is divided by 1000
    ''' to give GPa, and ecu1 is multiplied by 1000 to give per mille, so 0.0035 becomes 3.5.
    ''' </summary>
    Public Sub ReportConcreteULS()

        Dim szen1() As String = {"Concrete..........  fcd          fctd       Ecd         ecu   @", _
                                "                    MPa          MPa        GPa          ‰   "}

        Dim szsv1() As String = {"Betong ...........  fcd          fctd       Ecd         ecu   @", _
                                "                    MPa          MPa        GPa          ‰   "}
        Dim sz() As String
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            sz = szen1
        Else
            sz = szsv1
        End If
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText(sz(0))
        cyraDex.Doc.AddText(sz(1))
        With Betong
            cyraDex.Doc.AddWrite(New String() {"A",
                                                "T14",
                                                "F12.1", "F12.2", "F12.1", "F12.2"}, _
                                .Desc,
                                .fcd,
                                .fctd, (.Ecd / 1000), (.ecu1 * 1000))
        End With
    End Sub
    ''' <summary>
    ''' The serviceability table, with its own heading, lists the concrete's fctm, fctk0,05 and Ecm,
    ''' with Ecm divided by 1000 to give GPa.
    ''' </summary>
    Public Sub ReportConcreteSLS()

        Dim szen1() As String = {"Material properties SLS .....................................@", _
                                 "Concrete..........  fctm       fctk0,05     Ecm  @", _
                                 "                    MPa          MPa        GPa "}

        Dim szsv1() As String = {"Materialparametrar bruksstadie...............................@", _
                                 "Betong ...........  fctm       fctk0,05     Ecm @", _
                                 "                    MPa          MPa        GPa"}
        Dim sz() As String
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            sz = szen1
        Else
            sz = szsv1
        End If

        cyraDex.Doc.AddRows(2)
        cyraDex.Doc.AddText(sz(0))
        cyraDex.Doc.AddRows(1)
        cyraDex.Doc.AddText(sz(1))
        cyraDex.Doc.AddText(sz(2))
        With Betong
            cyraDex.Doc.AddWrite(New String() {"A",
                                                "T14",
                                                "F12.1", "F12.2", "F12.1", "F12.2"}, _
                                .Desc,
                                .fctm,
                                .fctk005, _
                                (.Ecm / 1000))
        End With

    End Sub

    ''' <summary>
    ''' Edge labels are indexed 0 for top, 1 for bottom and 2 for stirrups. The arrays are instance
    ''' fields, so SetKantId changes the labels of this object only.
    ''' </summary>
    Private ID_en() As String = {"Top", "Bot", "Stirru"}
    Private ID_sv() As String = {"ök", "uk", "byglar"}
    ''' <summary>
    ''' Returns the label in the current language. An index outside 0–2 throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Function GetKantId(ByVal iRad As Integer) As String
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            GetKantId = ID_en(iRad)
        Else
            GetKantId = ID_sv(iRad)
        End If
    End Function
    ''' <summary>
    ''' Replaces the label only in the array of the current language, so the other language keeps
    ''' its text. The ByRef arguments are not changed.
    ''' </summary>
    Public Sub SetKantId(ByRef iRad As Integer, ByRef sz As String)
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            ID_en(iRad) = sz
        Else
            ID_sv(iRad) = sz
        End If
    End Sub

    ''' <summary>
    ''' GetIndataParam does not load these values, so this must be called separately wherever
    ''' second-layer reinforcement is used.
    ''' </summary>
    Public Sub GetIndataParam_2ax()
        ArmeringOkLag2.GetIndataParam()
        ArmeringUkLag2.GetIndataParam()
        ArmeringAvvikandeDiam.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eArmering_AvvikandeDiam, 0, 0)
    End Sub

    Public Sub SetIndataParam_2ax()
        ArmeringOkLag2.SetIndataParam()
        ArmeringUkLag2.SetIndataParam()
        cyraDex.InputParam.SetIndataParamText(enumInPar.eArmering_AvvikandeDiam, ArmeringAvvikandeDiam.cValueJN, 0, 0)
    End Sub
    ''' <summary>
    ''' Reports only the two second-layer reinforcement objects, which the main Modifierad does not
    ''' include.
    ''' </summary>
    Public Function Modifierad_2ax() As Boolean
        Modifierad_2ax = ArmeringOkLag2.Modifierad Or ArmeringUkLag2.Modifierad
    End Function
    ''' <summary>
    ''' Fills slots 1 to 9 and leaves slot 0 untouched, so the array needs at least ten elements.
    ''' Arrays are reference types, so the caller sees these writes despite ByVal. ecu1 is copied
    ''' into slots 6 to 8, and slots 1 and 9 are set to 1.
    ''' </summary>
    Public Sub GetFbtg(ByVal FBTG() As Single)
        FBTG(1) = 1
        FBTG(2) = Betong.fck
        FBTG(3) = Betong.Ecd
        FBTG(4) = Betong.fcd
        FBTG(5) = Betong.fctd
        FBTG(6) = Betong.ecu1
        FBTG(7) = Betong.ecu1
        FBTG(8) = Betong.ecu1
        FBTG(9) = 1
    End Sub

End Class
