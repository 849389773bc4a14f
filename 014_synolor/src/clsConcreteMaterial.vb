' Collects the material and cover inputs for one section, restores them from and writes them to
' cyraDex.InputParam, and prints the material and cover part of the report. The constructor first
' creates every member object and then applies defaults that depend on clsEcNad.BridgeDesign.
' GetIndataParam and SetIndataParam mirror each other key for key. Change tracking runs through
' Modifierad, which polls every member and the local eAl flag, and Modifierad_SetIndataParam uses
' it to write back only after an edit. UtMaterial prints the code header, the design-situation
' line, the concrete table, the rebar rows and the cover rows in that order, in English or Swedish
' according to clsfrm.CurrentLanguage.
Option Explicit On 

''' <summary>
''' Holds every material and cover input for one section: concrete, the top, bottom and stirrup
''' reinforcement, the top and bottom covers, Dmax and the option flags. It loads and saves them
''' through cyraDex.InputParam and prints the material and cover report.
''' </summary>
Public Class clsConcreteMaterial

    ''' <summary>
    ''' This choice is stored under the eBrobana_Al15d key, and sAl converts it to and from the text
    ''' form kept in the input parameters.
    ''' </summary>
    Enum enumAl
        e05d
        e07d
        e12d
        eCalc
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
    ''' Backing field. It starts at e05d, the enum's first value, so the eCalc default set during
    ''' construction counts as a change.
    ''' </summary>
    Private m_eAl As enumAl
    ''' <summary>
    ''' Raises m_eAl_Modifierad only when the value really changes, so assigning the current value
    ''' again is not reported by Modifierad.
    ''' </summary>
    Public Property eAl As enumAl
        Set(value As enumAl)
            If Not m_eAl = value Then
                m_eAl = value
                m_eAl_Modifierad = True
            End If
        End Set
        Get
            Return m_eAl
        End Get
    End Property

    ''' <summary>
    ''' Text form of eAl, used for storage. The setter accepts both "12d" and "1.2D" for e12d and
    ''' turns any other text, including an empty one, into eCalc. The getter always gives "1.2D", so
    ''' a stored "12d" is written back as "1.2D" by the next SetIndataParam.
    ''' </summary>
    Public Property sAl As String
        Set(value As String)
            Select Case value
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
        Get
            Select Case eAl
                Case enumAl.e05d
                    Return "05d"
                Case enumAl.e07d
                    Return "07d"
                Case enumAl.e12d
                    Return "1.2D"
                Case Else
                    Return "calc"
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Applies the default values. It dereferences every member, so it must run after New has
    ''' created them.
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

        ' Bridge design uses larger defaults: both covers 0.035, stirrup diameter 0.012 and fck
        ' 40, against 0.015, 0.010 and 25 otherwise. Dmax is 0.032 in both branches, and
        ' clsfywdmax.om is cleared in both.
        If clsEcNad.BridgeDesign Then

            CmOk.num = 0.035!

            CmUk.num = 0.035!

            Dmax.num = 0.032!

            ArmeringByg.diam.num = 0.012!

            Betong.fck = 40

            ' om is reached through the clsfywdmax type rather than through the fywdmax instance,
            ' so it acts on shared state.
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

        eAl = enumAl.eCalc

        Mattavvikelse.Value = False

        ' Consumes the eAl change flag raised just above and polls every member, so the defaults
        ' are not reported as a user edit.
        Call Modifierad()
    End Sub

    ''' <summary>
    ''' Every member object is created here before Class_Initialize_Renamed runs; calling it any
    ''' earlier would dereference Nothing.
    ''' </summary>
    Public Sub New()
        MyBase.New()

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

        Class_Initialize_Renamed()

    End Sub

    ''' <summary>
    ''' Loads the member objects first and then the scalar values, each from its own enumInPar key
    ''' at position 0,0. The closing Modifierad call discards the change flags raised by loading, so
    ''' the loaded state becomes the baseline for later edits.
    ''' </summary>
    Sub GetIndataParam()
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

        ' Missing or unknown text falls back to eCalc through the sAl setter.
        sAl = cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_Al15d, 0, 0)

        omRotera180.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_Rotera180, 0, 0)

        islbrqd.ValueJN = cyraDex.InputParam.GetIndataParamText(enumInPar.eBrobana_DragningVinkelrat, 0, 0)

        Call Modifierad()

    End Sub

    ''' <summary>
    ''' Mirrors GetIndataParam key for key, and eAl is stored as text through sAl.
    ''' </summary>
    Sub SetIndataParam()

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

    '   Return = sant  => Modifierad
    Function Modifierad() As Boolean
        Dim ModifieradLocal As Boolean
        ' VB's Or does not short-circuit, so each member's Modifierad is called on every pass,
        ' even after an earlier one has returned True. Members that clear their flag when read,
        ' such as clsDesignsituation, are therefore all reset together. EcNad is polled through
        ' the clsEcNad type rather than through the instance.
        ModifieradLocal = Betong.Modifierad() Or
            ArmeringOk.Modifierad() Or
            ArmeringUk.Modifierad() Or
            ArmeringByg.Modifierad() Or
            Designsituation.Modifierad Or
            clsEcNad.Modifierad() Or
            fywdmax.Modifierad() Or
            Mattavvikelse.Modifierad Or
            CmOk.Modifierad() Or
            CmUk.Modifierad() Or
            Dmax.Modifierad() Or
            omRotera180.Modifierad Or
            islbrqd.Modifierad

        ' The eAl flag is read and cleared here, so a second call with no edit in between no
        ' longer reports the eAl change.
        If m_eAl_Modifierad Then
            ModifieradLocal = True
            m_eAl_Modifierad = False
        End If

        Return ModifieradLocal
    End Function

    ''' <summary>
    ''' Saves to the input parameters only when Modifierad reports a change, and returns that
    ''' result. The check itself clears the flags it reads.
    ''' </summary>
    Function Modifierad_SetIndataParam() As Boolean
        Dim bModifierad As Boolean

        bModifierad = Modifierad()

        If bModifierad Then Call SetIndataParam()

        Return bModifierad
    End Function

    ''' <summary>
    ''' AsTop and AsBot may be Nothing, and then their rebar and cover rows are left out. The
    ''' optional AsStirrup adds only a rebar row, using fywd instead of fyd and the stirrup label
    ''' from GetKantId(2).
    ''' </summary>
    Sub UtMaterial(AsTop As clsRebar, AsBot As clsRebar, Optional AsStirrup As clsStirrup = Nothing)
        Dim fsd(0 To 4) As Single

        Dim fsc(0 To 4) As Single

        Dim sz As String = Nothing

        Dim szKant() As String

        Dim sz_t() As String

        Dim oDesignsituation As clsDesignsituation

        ' A fresh clsDesignsituation still reports the current situation, because Value reads the
        ' shared meDesignsituation. Constructing it also rebuilds the shared Items list in the
        ' current language.
        oDesignsituation = New clsDesignsituation

        ' Index of the stirrup label in ID_en and ID_sv.
        Dim iRadBalk As Integer = 2

        '  Skriv ut indata
        '  ***************
        Dim szEcNad_t() As String = {"EN 1992-1    Design of concrete structures..@",
                                     "SS-EN 1992-1 Design of concrete structures..@",
                                     "NS-EN 1992-1 Design of concrete structures..@"}

        Dim sz_Mat_BS_t() As String = {"Material properties SLS .....................................@",
                                    "Material properties ULS Persistant & transient situations....@",
                                    "Material properties ULS Accidental...........................@",
                                    "Reinforcement.....               fi         fyd        fsc    @",
                                    "                      -          mm         MPa        MPa     ",
                                    "Cover of reinforcement [mm]...................................@",
                                    "Top/Bottom..... cmin,dur cmin,b    ddev    c,huv  c,side   c,hor  c,vert "}


        '---------

        Dim szEcNad_s() As String = {"EN 1992-1    Dimensionering av betongkonstruktioner..@",
                                     "SS-EN 1992-1 Dimensionering av betongkonstruktioner..@",
                                     "NS-EN 1992-1 Dimensionering av betongkonstruktioner..@"}

        Dim sz_Mat_BS_s() As String = {"Materialparametrar bruksstadie...............................@",
                                    "Materialparametrar brottstadie...............................@",
                                    "Materialparametrar olycklast.................................@",
                                    "Armering .........  Beteckning   fi         fyd        fsc    @",
                                    "                      -          mm         MPa        MPa     ",
                                    "Täckskikt ( mått i mm ) ......................................@",
                                    "Kant........... cmin,dur cmin,b     ddev   c,huv  c,sida   c,hor  c,vert"}


        If clsfrm.CurrentLanguage = enumLanguage.En Then
            szKant = szEcNad_t
        Else
            szKant = szEcNad_s
        End If

        If clsfrm.CurrentLanguage = enumLanguage.En Then
            sz_t = sz_Mat_BS_t
        Else
            sz_t = sz_Mat_BS_s
        End If

        cyraDex.Doc.AddRows(2)

        ' eStd picks the plain EN line, eNorway picks the NS line, and every other national annex
        ' picks the SS line.
        Select Case clsEcNad.Nad
            Case enumEcNad.eStd
                cyraDex.Doc.AddText(szKant(0))
            Case enumEcNad.eNorway
                cyraDex.Doc.AddText(szKant(2))
            Case Else
                cyraDex.Doc.AddText(szKant(1))

        End Select

        cyraDex.Doc.AddRows(1)

        Select Case oDesignsituation.Value
            Case enumDesignsituation.SLS
                cyraDex.Doc.AddText(sz_t(0))
            Case enumDesignsituation.Persistanttransientsituations
                cyraDex.Doc.AddText(sz_t(1))
            Case enumDesignsituation.Accidental
                cyraDex.Doc.AddText(sz_t(2))

        End Select

        ' The concrete table is printed between the design-situation line and the reinforcement
        ' table.
        Call ReportConcreteULS()

        cyraDex.Doc.AddRows(1)

        cyraDex.Doc.AddText(sz_t(3))

        cyraDex.Doc.AddText(sz_t(4))
        If Not IsNothing(AsTop) Then
            With AsTop
                ' The diameter fi is multiplied by 1000 for the mm column, so 0.016 prints as
                ' 16.0.
                cyraDex.Doc.AddWrite({"A", "T20", "A", "T27",
                                                 "F11.1", "F11.1", "F11.1"},
                                     GetKantId(.eSectionSide), _
                                      .Desc, .fi * 1000, .fyd)
            End With
        End If

        If Not IsNothing(AsBot) Then
            With AsBot
                cyraDex.Doc.AddWrite({"A", "T20", "A", "T27",
                                                 "F11.1", "F11.1", "F11.1"},
                            GetKantId(.eSectionSide), _
                             .Desc, .fi * 1000, .fyd)
            End With
        End If

        If Not IsNothing(AsStirrup) Then
            With AsStirrup
                cyraDex.Doc.AddWrite({"A", "T20", "A", "T27",
                                         "F11.1", "F11.1", "F11.1"},
                                        GetKantId(iRadBalk), _
                                         .Desc, .fi * 1000, .fywd)

            End With
        End If

        cyraDex.Doc.AddRows(2)

        cyraDex.Doc.AddText(sz_t(5))

        cyraDex.Doc.AddRows(1)

        cyraDex.Doc.AddText(sz_t(6))

        ' One text column for the edge label, then integer columns of width 8.
        Dim FormatNamn() As String = {"A", "T15",
                                 "I8", "I8", "I8", "I8",
                                 "I8", "I8", "I8"}


        If Not IsNothing(AsTop) Then
            With AsTop
                ' Cover values are multiplied by 1000 to give mm, so a cnom of 0.035 prints as 35.
                ' The ddev column is the constant 10, which is already in mm.
                cyraDex.Doc.AddWrite(FormatNamn, GetKantId(.eSectionSide), _
                                     .cm.cmin_dur * 1000, .cm.cmin_b * 1000, 10.0!, .cm.cnom * 1000, _
                                     .cm.side * 1000, .cm.horizontel * 1000, .cm.vertical * 1000)

            End With
        End If

        If Not IsNothing(AsBot) Then
            With AsBot
                cyraDex.Doc.AddWrite(FormatNamn, GetKantId(.eSectionSide), _
                                     .cm.cmin_dur * 1000, .cm.cmin_b * 1000, 10.0!, .cm.cnom * 1000, _
                                     .cm.side * 1000, .cm.horizontel * 1000, .cm.vertical * 1000)

            End With
        End If

    End Sub

    ''' <summary>
    ''' Prints the design concrete values of Betong. Ecd is divided by 1000 to match the GPa header,
    ''' and ecu1 is multiplied by 1000 to give per mille, so 0.0035 prints as 3.50.
    ''' </summary>
    Sub ReportConcreteULS()
        Dim szKant() As String

        Dim szconcrete_t() As String = {"Concrete..........  fcd          fctd       Ecd         ecu   @",
                                     "                    MPa          MPa        GPa          ‰   "}

        Dim szconcrete_s() As String = {"Betong ...........  fcd          fctd       Ecd         ecu   @",
                                     "                    MPa          MPa        GPa          ‰   "}

        If clsfrm.CurrentLanguage = enumLanguage.En Then
            szKant = szconcrete_t
        Else
            szKant = szconcrete_s
        End If

        '
        '  Material
        '  *************

        cyraDex.Doc.AddRows(1)

        cyraDex.Doc.AddText(szKant(0))

        cyraDex.Doc.AddText(szKant(1))

        With Betong

            cyraDex.Doc.AddWrite({"A", "T14",
                               "F12.1", "F12.2", "F12.1", "F12.2"},
                               .Desc, .fcd, .fctd, .Ecd / 1000, .ecu1 * 1000)

        End With


    End Sub

    ''' <summary>
    ''' Prints the serviceability concrete values under their own SLS heading, with Ecm divided by
    ''' 1000 for the GPa column. UtMaterial does not call this method.
    ''' </summary>
    Sub ReportConcreteSLS()
        Dim szKant() As String

        Dim sz_Mat_BS_t() As String = {"Material properties SLS .....................................@",
                                     "Concrete..........  fctm       fctk0,05     Ecm  @",
                                     "                    MPa          MPa        GPa "}

        Dim sz_Mat_BS_s() As String = {"Materialparametrar bruksstadie...............................@",
                                     "Betong ...........  fctm       fctk0,05     Ecm @",
                                     "                    MPa          MPa        GPa"}

 
        If clsfrm.CurrentLanguage = enumLanguage.En Then
            szKant = sz_Mat_BS_t
        Else
            szKant = sz_Mat_BS_s
        End If

        'Material
        '                         1234567890123456  1234567890  1234567890   1234567890  1234567890
        cyraDex.Doc.AddRows(2)

        cyraDex.Doc.AddText(szKant(0))

        cyraDex.Doc.AddRows(1)

        cyraDex.Doc.AddText(szKant(1))

        cyraDex.Doc.AddText(szKant(2))

        With Betong

            cyraDex.Doc.AddWrite({"A", "T14",
                               "F12.1", "F12.2", "F12.1", "F12.2"},
                               .Desc, .fctm, .fctk005, .Ecm / 1000)

        End With


    End Sub

    ''' <summary>
    ''' Returns the edge label in the current language for index 0 (top), 1 (bottom) or 2
    ''' (stirrups). Any other index throws IndexOutOfRangeException, so the eSectionSide values
    ''' passed in by UtMaterial must lie in that range.
    ''' </summary>
    Function GetKantId(ByVal iRad As Integer) As String
        Dim ID() As String

        If clsfrm.CurrentLanguage = enumLanguage.En Then
            ID = ID_en
        Else
            ID = ID_sv
        End If

        Return ID(iRad)

    End Function

    ''' <summary>
    ''' Replaces the label only in the array for the current language, and only for this instance,
    ''' because the arrays are instance fields. Neither ByRef argument is changed.
    ''' </summary>
    Sub SetKantId(ByRef iRad As Integer, ByRef sz As String)

        If clsfrm.CurrentLanguage = enumLanguage.En Then
            ID_en(iRad) = sz
        Else
            ID_sv(iRad) = sz
        End If

    End Sub

    ''' <summary>
    ''' Set by the eAl setter and cleared by Modifierad.
    ''' </summary>
    Private m_eAl_Modifierad As Boolean = False
    Private ID_en() As String = {"Top", "Bot", "Stirru"}
    Private ID_sv() As String = {"ök", "uk", "byglar"}

End Class
