' Builds lists of clsDrawObject that picture a beam's reinforcement design: a main elevation view,
' a plan view, and one diagram per printed or clipboard page. Create and CreateMain pick the
' diagram from m_diagram (set through Diagram) or, for printing, from the page kinds that
' InitDiagram or SetOneDiagram put in m_Lista. Each graph first fills the shared Graph_list
' through a _setup routine. It then walks that dictionary to fetch curve points from
' cyraDex.Construction and add draw objects, and last adds frame, axes and a legend read from the
' same dictionary. CurrentNoOfSections and m_mainxyscalegeom are set by Create, CreateMain and
' MainWindow_xz before any graph routine reads them.
Option Strict Off
Option Explicit On
Imports System.IO
''' <summary>
''' Create overrides a base-class member, so callers that print or copy to the clipboard through the
''' base type end up in the dispatch of this class.
''' </summary>
Public Class clsGraphics
    Inherits clsGraphics_bas
#Region "Fields"

#Region "inattributes"
    ''' <summary>
    ''' Each display flag is constructed True, and GetSettings in the constructor then overwrites it
    ''' from My.Settings; SetSettings writes the same flags back. Page flags decide which entries
    ''' InitDiagram puts in m_Lista. Curve flags decide which keys the _setup routines add to
    ''' Graph_list. A changed flag therefore shows only after the next InitDiagram call or redraw.
    ''' </summary>
    Public ifBendingAmount_min As New clsCheckJN(True)
    Public ifBendingAmount_max As New clsCheckJN(True)
    Public ifShearAmount As New clsCheckJN(True)
    ''' <summary>
    ''' ifPlane gates all three plan-view pages (bending min, bending max and shear amount) in
    ''' InitDiagram, together with each page's own flag and Geometry.Valid.
    ''' </summary>
    Public ifPlane As New clsCheckJN(True)


    ''' <summary>
    ''' The four force flags count only when classification calculation is off; with
    ''' Classification.Calc set, SectionForcesGraph_setup adds its fixed set of curves whatever they
    ''' hold. ifULS_Force_MEd also decides whether InitDiagram lists the bending design forces page
    ''' at all.
    ''' </summary>
    Public ifULS_Force_MEd As New clsCheckJN(True)
    Public ifULS_Force_NEd As New clsCheckJN(True)
    Public ifSLS_Force_MEd As New clsCheckJN(True)
    Public ifSLS_Force_NEd As New clsCheckJN(True)

    Public ifULS_BendingSpecification As New clsCheckJN(True)
    ''' <summary>
    ''' ifULS_AsCalc_Curves adds one ULS curve per load line, but only when more than one ULS
    ''' bending line exists. ifSLS_AsCalc_Curves does the same for the SLS single curves and tests
    ''' that same ULS line count.
    ''' </summary>
    Public ifULS_AsCalc_Curves As New clsCheckJN(True)
    Public ifULS_As_Requirement As New clsCheckJN(True)
    ''' <summary>
    ''' ifULS_As_ActingCurves adds an acting tensile force key next to whichever required-area key
    ''' (single, max or mean) the setup branch chose.
    ''' </summary>
    Public ifULS_As_ActingCurves As New clsCheckJN(True)
    Public ifSLS_AsCalc_Curves As New clsCheckJN(True)
    ''' <summary>
    ''' isAs_Resisting_Curve adds the resisting tensile force curve of the current line. ifShowAso
    ''' adds the Asl key, which gets a legend row, while Bending_Reinforcement_Graphics draws
    ''' nothing for it.
    ''' </summary>
    Public isAs_Resisting_Curve As New clsCheckJN(True)
    Public ifShowAso As New clsCheckJN(True)


    Public ifULS_ShearDesignForces As New clsCheckJN(True)
    ''' <summary>
    ''' Outside classification, ifULS_Shear_Curves adds one VEd or Asw curve per ULS bending line in
    ''' ShearDesignGraph_setup. ifULS_ShearDesignForces only decides whether the shear design forces
    ''' page is listed.
    ''' </summary>
    Public ifULS_Shear_Curves As New clsCheckJN(True)

    Public ifULS_Asw_Requirement As New clsCheckJN(True)
    Public isULS_Asw_CoverCurve As New clsCheckJN(True)
    Public ifULS_Asw_Capacity As New clsCheckJN(True)
    ''' <summary>
    ''' ifFatigueSst lists the fatigue stress page in InitDiagram without any check on geometry or
    ''' shear lines.
    ''' </summary>
    Public ifFatigueSst As New clsCheckJN(True)

#End Region
    ''' <summary>
    ''' Drawing units per unit of beam length along the beam axis. Create sets it to 94% of the
    ''' window width over Lengd, MainWindow_xz to 90%, and the printer branch to 90% over
    ''' ScaleLenght. Example: xwindow 1000 and Lengd 20 give 47 in Create. zdh and XYScaleMain read
    ''' the last value set.
    ''' </summary>
    Private m_mainxyscalegeom As Single
    ''' <summary>
    ''' Chooses the branch in Create and decides whether zdh returns the beam height
    ''' (ePaintMain_std) or zero.
    ''' </summary>
    Private m_diagram As enumGraphics
    ''' <summary>
    ''' Ordered page kinds for printing. The printer branch of Create reads m_Lista(pageNumber - 1),
    ''' so page 1 is element 0, and PageNumbers is filled in step with this list.
    ''' </summary>
    Private m_Lista As New List(Of enumGraphics)
    ''' <summary>
    ''' Copied from CurrentReinforcment.NoOfSections at the start of Create and CreateMain. Every
    ''' curve fetch receives it, and BeamGeometry sizes its outline array from it, so it must be set
    ''' before any graph routine runs.
    ''' </summary>
    Private CurrentNoOfSections As Integer
    Private Const TextSizeAxel As Integer = 8
    ''' <summary>
    ''' One entry per curve kind. The graphics routines and Legend both enumerate this dictionary,
    ''' so the drawn curves and the legend rows come from the same keys. GetColour also reads each
    ''' key's colour here. Graph_list_add ignores a key that is already present, so the first
    ''' description added wins until the list is cleared.
    ''' </summary>
    Private Graph_list As New Dictionary(Of enumGraphDiagram, Legend_desc)
#End Region

    ''' <summary>
    ''' Loading settings here means every new instance starts from the persisted flag values, not
    ''' from the True defaults.
    ''' </summary>
    Public Sub New()
        GetSettings()
    End Sub

#Region "Enums"
    ''' <summary>
    ''' Keys for Graph_list. In the graphics routines, the _single keys loop over every load line
    ''' number with one call each. The _max and _mean keys pass the whole line list to one call that
    ''' returns a single combined curve.
    ''' </summary>
    Enum enumGraphDiagram
        As_ULS_single
        As_ULS_max
        As_ULS_mean
        As_SLS_single
        As_SLS_max
        As_SLS_mean
        As_Acting_tensile_force
        As_Acting_tensile_force_max
        As_Acting_tensile_force_mean
        As_Fatigue
        Asl
        As_Class_Ref_single
        As_Class_Ref_max
        As_Class_Ref_mean
        As_Resisting_tensile_force
        As_Rebars
        As_Rebars_weight
        VEd_single
        VEd_max
        VEd_mean
        VEd_Class_ref_single
        VEd_Class_ref_max
        VEd_Class_ref_mean
        VRdcpi
        VRdc
        VRds
        Force_ULS_MEd
        Force_ULS_NEd
        Force_SLS_MEd
        Force_SLS_NEd
        Force_Class_MEd_Ref
        Force_Class_No_Traffic
        Force_Class_A
        Force_Class_B
        asw_single
        asw_max
        asw_mean
        asw_actual
        asw_capacity
        asw_Class_ref_single
        asw_Class_ref_max
        asw_Class_ref_mean
        asw_fat_max
        asw_fat_mean
    End Enum
#End Region

    ''' <summary>
    ''' Pairs a legend text with a colour for one Graph_list key. GetColour reads the same eFarg, so
    ''' the curve line and its legend row share one colour.
    ''' </summary>
    Private Class Legend_desc
        Public desc As String   'Description of the graph
        Public eFarg As enumFarg 'Colour of graph and text used on legend
        Public eGraphDiagram As enumGraphDiagram
        ''' <summary>
        ''' Text and colour come only from the diagram kind passed here, through SetDefault.
        ''' </summary>
        Public Sub New(ByVal eGraphDiagram As enumGraphDiagram)
            Me.eGraphDiagram = eGraphDiagram
            SetDefault()
        End Sub
        ''' <summary>
        ''' Appends a suffix after the default text with one space between. Example:
        ''' As_Rebars_weight with "1235 kg" gives "Rebar weight " + " " + "1235 kg", that is "Rebar
        ''' weight  1235 kg", because the default text already ends in a space.
        ''' </summary>
        Public Sub New(ByVal A_B_value As String, ByVal eGraphDiagram As enumGraphDiagram)
            Me.eGraphDiagram = eGraphDiagram
            SetDefault()
            desc = desc & " " & A_B_value
        End Sub

        ''' <summary>
        ''' Setup routines sometimes store a Legend_desc built for a different kind than its key.
        ''' Example: the key As_Acting_tensile_force_max gets a desc made from
        ''' As_Acting_tensile_force. Such an entry then shows "Acting tensile force" in dark violet,
        ''' and GetColour draws the _max curve in that colour too.
        ''' </summary>
        Public Sub SetDefault()
            Select Case eGraphDiagram
                Case enumGraphDiagram.Force_ULS_MEd
                    desc = "ULS MEd"
                    eFarg = enumFarg.eBlack
                Case enumGraphDiagram.Force_ULS_NEd
                    desc = "ULS NEd"
                    eFarg = enumFarg.eGreen
                Case enumGraphDiagram.Force_SLS_MEd
                    desc = "SLS MEd"
                    eFarg = enumFarg.eBlue
                Case enumGraphDiagram.Force_SLS_NEd
                    desc = "SLS NEd"
                    eFarg = enumFarg.eGreen
                Case enumGraphDiagram.Force_Class_MEd_Ref
                    desc = "ULS ref MEd"
                    eFarg = enumFarg.eDarkBlue
                Case enumGraphDiagram.Force_Class_No_Traffic
                    desc = "No Traffic MEd"
                    eFarg = enumFarg.eBrown
                Case enumGraphDiagram.Force_Class_A
                    desc = "Veichle A MEd"
                    eFarg = enumFarg.eDarkMagenta
                Case enumGraphDiagram.Force_Class_B
                    desc = "Veichle B MEd"
                    eFarg = enumFarg.eDarkOrchid
                Case enumGraphDiagram.As_ULS_single
                    desc = "As ULS single"
                    eFarg = enumFarg.eLightBlue
                Case enumGraphDiagram.As_ULS_max
                    desc = "As ULS max"
                    eFarg = enumFarg.eBlue
                Case enumGraphDiagram.As_ULS_mean
                    desc = "As ULS mean"
                    eFarg = enumFarg.eBlue
                Case enumGraphDiagram.As_Acting_tensile_force
                    desc = "Acting tensile force"
                    eFarg = enumFarg.eDarkViolet
                Case enumGraphDiagram.As_Resisting_tensile_force
                    desc = "Resisting tensile force"
                    eFarg = enumFarg.eBlack
                Case enumGraphDiagram.As_Rebars
                    desc = "Rebars"
                    eFarg = enumFarg.eMagenta
                Case enumGraphDiagram.As_Rebars_weight
                    desc = "Rebar weight "
                    eFarg = enumFarg.eMagenta
                Case enumGraphDiagram.Asl
                    desc = "Asl"
                    eFarg = enumFarg.eDarkMagenta
                Case enumGraphDiagram.As_Class_Ref_single
                    desc = "As Ref single"
                    eFarg = enumFarg.eDarkCyan
                Case enumGraphDiagram.As_Class_Ref_max
                    desc = "As Ref max"
                    eFarg = enumFarg.eDarkCyan
                Case enumGraphDiagram.As_Class_Ref_mean
                    desc = "As Ref mean"
                    eFarg = enumFarg.eDarkCyan
                Case enumGraphDiagram.As_SLS_single
                    desc = "As SLS"
                    eFarg = enumFarg.eGreen
                Case enumGraphDiagram.As_SLS_max
                    desc = "As SLS max"
                    eFarg = enumFarg.eDarkGreen
                Case enumGraphDiagram.As_SLS_mean
                    desc = "As SLS mean"
                    eFarg = enumFarg.eDarkGreen
                Case enumGraphDiagram.As_Fatigue
                    desc = "As fatigue"
                    eFarg = enumFarg.eMagenta
                Case enumGraphDiagram.VEd_single
                    desc = "VEd single"
                    eFarg = enumFarg.eGreen
                Case enumGraphDiagram.VEd_max
                    desc = "VEd max"
                    eFarg = enumFarg.eBlue
                Case enumGraphDiagram.VEd_mean
                    desc = "VEd mean"
                    eFarg = enumFarg.eBlue
                Case enumGraphDiagram.VEd_Class_ref_single
                    desc = "VEd ref single"
                    eFarg = enumFarg.eBlue
                Case enumGraphDiagram.VEd_Class_ref_max
                    desc = "VEd ref max"
                    eFarg = enumFarg.eYellow
                Case enumGraphDiagram.VEd_Class_ref_mean
                    desc = "VEd ref mean"
                    eFarg = enumFarg.eYellow
                Case enumGraphDiagram.VRdcpi
                    desc = "VRdcpi"
                    eFarg = enumFarg.eDarkBlue
                Case enumGraphDiagram.VRdc
                    desc = "VRdc"
                    eFarg = enumFarg.eDarkBlue
                Case enumGraphDiagram.VRds
                    desc = "VRds"
                    eFarg = enumFarg.eBlack
                Case enumGraphDiagram.asw_single
                    desc = "Asw single"
                    eFarg = enumFarg.eGreen
                Case enumGraphDiagram.asw_max
                    desc = "Asw max"
                    eFarg = enumFarg.eBlue
                Case enumGraphDiagram.asw_mean
                    desc = "Asw mean"
                    eFarg = enumFarg.eBlue
                Case enumGraphDiagram.asw_actual
                    desc = "Asw actual"
                    eFarg = enumFarg.eBlack
                Case enumGraphDiagram.asw_capacity
                    desc = "Asw capacity"
                    eFarg = enumFarg.eDarkViolet
                Case enumGraphDiagram.asw_Class_ref_single
                    desc = "Asw ref single"
                    eFarg = enumFarg.eDarkBlue
                Case enumGraphDiagram.asw_Class_ref_max
                    desc = "Asw ref max"
                    eFarg = enumFarg.eDarkBlue
                Case enumGraphDiagram.asw_Class_ref_mean
                    desc = "Asw ref mean"
                    eFarg = enumFarg.eDarkBlue
                Case enumGraphDiagram.asw_fat_mean
                    desc = "Asw fat mean"
                    eFarg = enumFarg.eDarkBlue
                Case enumGraphDiagram.asw_fat_max
                    desc = "Asw fat max"
                    eFarg = enumFarg.eDarkBlue
                ' Kinds with no Case above, such as As_Acting_tensile_force_max,
                ' As_Acting_tensile_force_mean and VRdcpi, get this placeholder text and dark blue
                ' if a desc is ever built from them directly.
                Case Else
                    desc = "Text Default"
                    eFarg = enumFarg.eDarkBlue
            End Select

        End Sub
    End Class

#Region "grafiskt utrymme"
    ''' <summary>
    ''' Full bending-requirement page in single mode. The order is scale, then Graph_list setup,
    ''' then curves, frame and axes, then legend. Legend must come after setup because it only reads
    ''' Graph_list. The zdh argument is not read; the routines call zdh() themselves.
    ''' </summary>
    Private Sub BendingReinforcementReqGraph(ByVal xwindow As Integer, ByVal zwindow As Integer, _
       ByVal xstart As Integer, ByVal zstart As Integer, ByVal zdh As Integer, _
       ByVal scale As Single, ByVal xyscalegeom As Single, ByVal drawObjects As List(Of clsDrawObject))

        Dim Skala As clsSkalan
        ' The scale is symmetric about zero and leaves room for the lower level that zdh adds in
        ' the main view.
        Skala = GetAsSkala(zwindow)

        Bending_Reinforcement_Setup(False)
        Bending_Reinforcement_Graphics(xwindow, xstart, zstart, xyscalegeom, Skala, drawObjects)
        Frame_and_axel(xwindow, zwindow, xstart, zstart, xyscalegeom, enumDiagramTyp.eas, Skala, drawObjects)
        Legend(xwindow, zwindow, scale, drawObjects)
    End Sub

    ''' <summary>
    ''' Main-window variant. It fills Graph_list in main mode and draws only the curves;
    ''' MainWindow_xz draws the beam, supports and bars around them, so there is no frame, axis or
    ''' legend here.
    ''' </summary>
    Private Sub BendingReinforcementReqGraphMain(ByVal xwindow As Integer, ByVal zwindow As Integer, _
                                           ByVal xstart As Integer, ByVal zstart As Integer, _
                                           ByVal scale As Single, ByVal xyscalegeom As Single, _
                                           ByVal drawObjects As List(Of clsDrawObject))

        Dim Skala As clsSkalan
        Skala = GetAsSkala(zwindow)
        Bending_Reinforcement_Setup(True)
        Bending_Reinforcement_Graphics(xwindow, xstart, zstart, xyscalegeom, Skala, drawObjects)
    End Sub

    ''' <summary>
    ''' Bending specification page. It uses the main-mode curve set, plus two legend-only rows for
    ''' the rebars and their total weight, because Bending_Reinforcement_Graphics has no Case for
    ''' the As_Rebars keys.
    ''' </summary>
    Private Sub BendingReinforcementSpecGraph(ByVal xwindow As Integer, ByVal zwindow As Integer, _
                                              ByVal xstart As Integer, ByVal zstartpaper As Integer, _
                                              ByVal scale As Single, ByVal xyscalegeom As Single, _
                                              ByVal drawObjects As List(Of clsDrawObject))
        Dim Skala As clsSkalan
        Skala = GetAsSkala(zwindow)


        Bending_Reinforcement_Setup(True)
        'Title
        Graph_list_add(enumGraphDiagram.As_Rebars, New Legend_desc(enumGraphDiagram.As_Rebars))
        ' The weight is formatted with "0", so it rounds to whole kilograms; 1234.6 becomes "1235
        ' kg".
        Graph_list_add(enumGraphDiagram.As_Rebars_weight, New Legend_desc( _
            cyraDex.Construction.CurrentReinforcment.AsBending.BendingList.Weight().ToString("0") & " kg", enumGraphDiagram.As_Rebars_weight))

        Bending_Reinforcement_Graphics(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects)
        Frame_and_axel(xwindow, zwindow, xstart, zstartpaper, xyscalegeom, enumDiagramTyp.eas, Skala, drawObjects)
        Legend(xwindow, zwindow, scale, drawObjects)
    End Sub


    ''' <summary>
    ''' Rebuilds Graph_list for the bending diagrams. Unlike the force and shear setups, it clears
    ''' the dictionary first. pMain picks main mode (envelope curves only) or single mode (also one
    ''' curve per line when several exist). Classification.Calc adds the reference-class curves.
    ''' ifBendingAverage picks mean curves over max curves.
    ''' </summary>
    Private Sub Bending_Reinforcement_Setup(ByVal pMain As Boolean)
        Dim bAverage As Boolean
        Dim bULS As Boolean
        bAverage = cyraDex.Construction.CurrentReinforcment.ifBendingAverage.Value
        ' True only with at least two ULS bending lines, so per-line curves are never listed for a
        ' single line.
        bULS = cyraDex.Construction.CurrentReinforcment.Lines.ULSBending.Count > 1
        Graph_list.Clear()

        ' Main mode shows one envelope per quantity and no per-line curves.
        If pMain Then
            'Reinforcement bending
            If cyraDex.Construction.Classification.Calc.Value Then
                ' Calclated via Ref class
                If bAverage Then
                    ' In the classification branch the bending and reference descriptions from
                    ' Classification are appended to the default text, for example "As ULS mean "
                    ' followed by Desc_bending.
                    Graph_list_add(enumGraphDiagram.As_ULS_mean, New Legend_desc(cyraDex.Construction.Classification.Desc_bending, enumGraphDiagram.As_ULS_mean))
                    Graph_list_add(enumGraphDiagram.As_Class_Ref_mean, New Legend_desc(cyraDex.Construction.Classification.Desc_ref, enumGraphDiagram.As_Class_Ref_mean))
                    If ifULS_As_ActingCurves.Value Then Graph_list_add(enumGraphDiagram.As_Acting_tensile_force_mean, New Legend_desc(enumGraphDiagram.As_Acting_tensile_force))

                Else
                    'Not multiple sections
                    Graph_list_add(enumGraphDiagram.As_ULS_max, New Legend_desc(enumGraphDiagram.As_ULS_max))
                    Graph_list_add(enumGraphDiagram.As_Class_Ref_max, New Legend_desc(cyraDex.Construction.Classification.Desc_ref, enumGraphDiagram.As_Class_Ref_max))
                    If ifULS_As_ActingCurves.Value Then Graph_list_add(enumGraphDiagram.As_Acting_tensile_force_max, New Legend_desc(enumGraphDiagram.As_Acting_tensile_force))
                End If
                ' The resisting curve is added after the required and acting keys in both
                ' main-mode branches.
                If isAs_Resisting_Curve.Value Then Graph_list_add(enumGraphDiagram.As_Resisting_tensile_force, New Legend_desc(enumGraphDiagram.As_Resisting_tensile_force))
            Else
                If bAverage Then
                    ' Without classification, main mode pairs the ULS envelope with the SLS
                    ' envelope of the same kind (mean or max) and adds no reference-class curves.
                    Graph_list_add(enumGraphDiagram.As_ULS_mean, New Legend_desc(enumGraphDiagram.As_ULS_mean))
                    If ifULS_As_ActingCurves.Value Then Graph_list_add(enumGraphDiagram.As_Acting_tensile_force_mean, New Legend_desc(enumGraphDiagram.As_Acting_tensile_force))
                    'Class via AsCalc
                    Graph_list_add(enumGraphDiagram.As_SLS_mean, New Legend_desc(enumGraphDiagram.As_SLS_mean))
                Else
                    'Classed with Ref class

                    'Not multiple sections
                    Graph_list_add(enumGraphDiagram.As_ULS_max, New Legend_desc(enumGraphDiagram.As_ULS_max))
                    If ifULS_As_ActingCurves.Value Then Graph_list_add(enumGraphDiagram.As_Acting_tensile_force_max, New Legend_desc(enumGraphDiagram.As_Acting_tensile_force))
                    'Class via AsCalc
                    Graph_list_add(enumGraphDiagram.As_SLS_max, New Legend_desc(enumGraphDiagram.As_SLS_max))
                End If
                If isAs_Resisting_Curve.Value Then Graph_list_add(enumGraphDiagram.As_Resisting_tensile_force, New Legend_desc(enumGraphDiagram.As_Resisting_tensile_force))
            End If
        Else
            ' Enkelläge

            If cyraDex.Construction.Classification.Calc.Value Then
                ' Calclated via Ref class
                If ifULS_AsCalc_Curves.Value And bULS Then
                    ' Per-line ULS and reference-class curves are listed together, so they appear
                    ' or disappear as a pair.
                    Graph_list_add(enumGraphDiagram.As_ULS_single, New Legend_desc(cyraDex.Construction.Classification.Desc_bending, enumGraphDiagram.As_ULS_single))
                    Graph_list_add(enumGraphDiagram.As_Class_Ref_single, New Legend_desc(cyraDex.Construction.Classification.Desc_ref, enumGraphDiagram.As_Class_Ref_single))
                    If ifULS_As_ActingCurves.Value Then Graph_list_add(enumGraphDiagram.As_Acting_tensile_force, New Legend_desc(enumGraphDiagram.As_Acting_tensile_force))
                End If

                If bAverage Then
                    Graph_list_add(enumGraphDiagram.As_ULS_mean, New Legend_desc(cyraDex.Construction.Classification.Desc_bending, enumGraphDiagram.As_ULS_mean))
                    Graph_list_add(enumGraphDiagram.As_Class_Ref_mean, New Legend_desc(cyraDex.Construction.Classification.Desc_ref, enumGraphDiagram.As_Class_Ref_mean))
                    If ifULS_As_ActingCurves.Value Then Graph_list_add(enumGraphDiagram.As_Acting_tensile_force_mean, New Legend_desc(enumGraphDiagram.As_Acting_tensile_force))
                Else
                    'Not multiple sections
                    Graph_list_add(enumGraphDiagram.As_ULS_max, New Legend_desc(cyraDex.Construction.Classification.Desc_bending, enumGraphDiagram.As_ULS_max))
                    Graph_list_add(enumGraphDiagram.As_Class_Ref_max, New Legend_desc(cyraDex.Construction.Classification.Desc_ref, enumGraphDiagram.As_Class_Ref_max))
                    If ifULS_As_ActingCurves.Value Then Graph_list_add(enumGraphDiagram.As_Acting_tensile_force_max, New Legend_desc(enumGraphDiagram.As_Acting_tensile_force))
                End If
                If isAs_Resisting_Curve.Value Then Graph_list_add(enumGraphDiagram.As_Resisting_tensile_force, New Legend_desc(enumGraphDiagram.As_Resisting_tensile_force))
            Else
                'Calculated via Ascalc
                'Multiple sections
                If ifULS_AsCalc_Curves.Value And bULS Then
                    ' Without classification, single mode can list ULS, SLS and fatigue curves
                    ' together, each gated by its own flag or report setting.
                    Graph_list_add(enumGraphDiagram.As_ULS_single, New Legend_desc(enumGraphDiagram.As_ULS_single))
                    If ifULS_As_ActingCurves.Value Then Graph_list_add(enumGraphDiagram.As_Acting_tensile_force, New Legend_desc(enumGraphDiagram.As_Acting_tensile_force))
                End If
                If bAverage Then
                    Graph_list_add(enumGraphDiagram.As_ULS_mean, New Legend_desc(enumGraphDiagram.As_ULS_mean))
                    If ifULS_As_ActingCurves.Value Then Graph_list_add(enumGraphDiagram.As_Acting_tensile_force_mean, New Legend_desc(enumGraphDiagram.As_Acting_tensile_force))
                Else
                    Graph_list_add(enumGraphDiagram.As_ULS_max, New Legend_desc(enumGraphDiagram.As_ULS_max))

                    If ifULS_As_ActingCurves.Value Then Graph_list_add(enumGraphDiagram.As_Acting_tensile_force_max, New Legend_desc(enumGraphDiagram.As_Acting_tensile_force))
                End If

                ' SLS curves appear only when the report standard includes SLS bending. The
                ' per-line SLS key also needs ifSLS_AsCalc_Curves and more than one ULS line.
                If cyraDex.Construction.Reportstd.IncludeSLSBending Then
                    If ifSLS_AsCalc_Curves.Value And bULS Then Graph_list_add(enumGraphDiagram.As_SLS_single, New Legend_desc(enumGraphDiagram.As_SLS_single))
                    If bAverage Then
                        Graph_list_add(enumGraphDiagram.As_SLS_mean, New Legend_desc(enumGraphDiagram.As_SLS_mean))
                    Else
                        Graph_list_add(enumGraphDiagram.As_SLS_max, New Legend_desc(enumGraphDiagram.As_SLS_max))
                    End If
                End If

                ' The fatigue key is only added here, in the non-classification single mode.
                If cyraDex.Construction.Reportstd.IncludeFatigue Then
                    Graph_list_add(enumGraphDiagram.As_Fatigue, New Legend_desc(enumGraphDiagram.As_Fatigue))
                End If


                If isAs_Resisting_Curve.Value Then Graph_list_add(enumGraphDiagram.As_Resisting_tensile_force, New Legend_desc(enumGraphDiagram.As_Resisting_tensile_force))
                ' Asl is listed only in this branch.
                If ifShowAso.Value Then Graph_list_add(enumGraphDiagram.Asl, New Legend_desc(enumGraphDiagram.Asl))
            End If
        End If
    End Sub

    ''' <summary>
    ''' For each Graph_list key, fetches curve points into scrd (positions along the beam) and
    ''' amount (values). Each curve is drawn twice: the min envelope at zstartpaper and the max
    ''' envelope at zstart2. The two lists are reused for every fetch and cleared before each one,
    ''' so no curve carries points from the one before.
    ''' </summary>
    Private Sub Bending_Reinforcement_Graphics(ByVal xwindow As Single, ByVal xstart As Single, _
                                               ByVal zstartpaper As Single, ByVal xyscalegeom As Single, _
                                               ByVal Skala As clsSkalan, ByRef drawObjects As List(Of clsDrawObject))
        Dim scrd As New List(Of Single)
        Dim amount As New List(Of Single)
        Dim bAverage As Boolean
        Dim zstart2 As Single 'Nedre lägets zstartpaper
        bAverage = cyraDex.Construction.CurrentReinforcment.ifBendingAverage.Value


        ' zstart2 is zstartpaper plus zdh. In the main elevation zdh is the beam height in drawing
        ' units, so max curves sit one beam height below the min curves. In every other diagram
        ' zdh is 0 and both envelopes share one baseline. Example: MaxHojd 1.2 at scale 47 gives
        ' CInt(56.4) = 56.
        zstart2 = zstartpaper + zdh()

        For Each kvp As KeyValuePair(Of enumGraphDiagram, Legend_desc) In Graph_list
            Select Case kvp.Key
                Case enumGraphDiagram.As_ULS_single
                    ' Per-line curves: each ULS bending line number gives one min and one max
                    ' object, so three lines give six draw objects.
                    Dim lineno As Integer
                    'Istället för en samlingsrutin för alla grafer kan det vara lättast att se varje enskild graf för sig.
                    'Detta ger mindre stora rutiner och i princip en stor Selectcase sats som refererar till del procedurer.
                    ' I dessa skapas skalan för Respektive linje, för att slutligen bild 2 DrawObjekt Dessa läggs sedan till i DrawObject listan.
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.ULSBending
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.ULSBending.AsCalc.Asmm2(enumEnvelope.min, lineno, CurrentNoOfSections, scrd, amount)
                        'Denna Rutin skapas en DrawObject som Representerar en Polylinje i en enskild Bara i Mainwindowni och Diagram-ritning 
                        'Diagram takes the Actual Painting of Structure Coordinate to the Coordinates in the Window in Millimeters, Transforms the Numbers to Pixels im the Screen or Printer 
                        'then Adds the DrawObject  to the List DrawObjects

                        Bending_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.ULSBending.AsCalc.Asmm2(enumEnvelope.max, lineno, CurrentNoOfSections, scrd, amount)
                        Bending_add_drawobject(xwindow, xstart, zstart2, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    Next
                ' The max and mean keys pass the whole ULS bending line list in one call, giving
                ' one min and one max object no matter how many lines exist.
                Case enumGraphDiagram.As_ULS_max
                    scrd.Clear()
                    amount.Clear()
                    cyraDex.Construction.ULSBending.AsCalc.MaxAsmm2(enumEnvelope.min, cyraDex.Construction.CurrentReinforcment.Lines.ULSBending, CurrentNoOfSections, scrd, amount)
                    'Denna Rutin skapas en DrawObject som Representerar en Polylinje i en enskild Bara i Mainwindowni och Diagram-ritning 
                    'Diagram takes the Actual Painting of Structure Coordinate to the Coordinates in the Window in Millimeters, Transforms the Numbers to Pixels im the Screen or Printer 
                    'then Adds the DrawObject  to the List DrawObjects

                    Bending_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    scrd.Clear()
                    amount.Clear()
                    cyraDex.Construction.ULSBending.AsCalc.MaxAsmm2(enumEnvelope.max, cyraDex.Construction.CurrentReinforcment.Lines.ULSBending, CurrentNoOfSections, scrd, amount)
                    Bending_add_drawobject(xwindow, xstart, zstart2, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                Case enumGraphDiagram.As_ULS_mean
                    scrd.Clear()
                    amount.Clear()
                    cyraDex.Construction.ULSBending.AsCalc.MedelAsmm2(enumEnvelope.min, cyraDex.Construction.CurrentReinforcment.Lines.ULSBending, CurrentNoOfSections, scrd, amount)
                    'And Calcend. Diagram will take the geometry coordinates transform to printerW and Adds to the DrawObject to the list
                    Bending_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    scrd.Clear()
                    amount.Clear()
                    cyraDex.Construction.ULSBending.AsCalc.MedelAsmm2(enumEnvelope.max, cyraDex.Construction.CurrentReinforcment.Lines.ULSBending, CurrentNoOfSections, scrd, amount)
                    Bending_add_drawobject(xwindow, xstart, zstart2, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)

                ' SLS curves are read from SLSCrackWidth.AsCalc and iterate the SLS bending line
                ' list, not the ULS list.
                Case enumGraphDiagram.As_SLS_single
                    Dim lineno As Integer
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.SLSBending
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.SLSCrackWidth.AsCalc.Asmm2(enumEnvelope.min, lineno, CurrentNoOfSections, scrd, amount)
                        Bending_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.SLSCrackWidth.AsCalc.Asmm2(enumEnvelope.max, lineno, CurrentNoOfSections, scrd, amount)
                        Bending_add_drawobject(xwindow, xstart, zstart2, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    Next
                Case enumGraphDiagram.As_SLS_max
                    scrd.Clear()
                    amount.Clear()
                    cyraDex.Construction.SLSCrackWidth.AsCalc.MaxAsmm2(enumEnvelope.min, cyraDex.Construction.CurrentReinforcment.Lines.SLSBending, CurrentNoOfSections, scrd, amount)
                    Bending_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    scrd.Clear()
                    amount.Clear()
                    cyraDex.Construction.SLSCrackWidth.AsCalc.MaxAsmm2(enumEnvelope.max, cyraDex.Construction.CurrentReinforcment.Lines.SLSBending, CurrentNoOfSections, scrd, amount)
                    Bending_add_drawobject(xwindow, xstart, zstart2, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                Case enumGraphDiagram.As_SLS_mean

                    scrd.Clear()
                    amount.Clear()
                    cyraDex.Construction.SLSCrackWidth.AsCalc.MedelAsmm2(enumEnvelope.min, cyraDex.Construction.CurrentReinforcment.Lines.SLSBending, CurrentNoOfSections, scrd, amount)
                    Bending_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    scrd.Clear()
                    amount.Clear()
                    cyraDex.Construction.SLSCrackWidth.AsCalc.MedelAsmm2(enumEnvelope.max, cyraDex.Construction.CurrentReinforcment.Lines.SLSBending, CurrentNoOfSections, scrd, amount)
                    Bending_add_drawobject(xwindow, xstart, zstart2, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)

                ' AlCurve here takes a single line number and no averaging argument.
                Case enumGraphDiagram.As_Acting_tensile_force
                    Dim lineno As Integer
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.ULSBending
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.ULSBending.AlCurve(enumEnvelope.min, lineno, scrd, amount)
                        Bending_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)

                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.ULSBending.AlCurve(enumEnvelope.max, lineno, scrd, amount)
                        Bending_add_drawobject(xwindow, xstart, zstart2, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    Next

                Case enumGraphDiagram.As_Acting_tensile_force_max
                    scrd.Clear()
                    amount.Clear()
                    ' The _max and _mean keys make the same AlCurve call. The bAverage value read
                    ' at the top is passed in, so the setting, not the key, picks the aggregation.
                    cyraDex.Construction.ULSBending.AlCurve(enumEnvelope.min, cyraDex.Construction.CurrentReinforcment.Lines.ULSBending, scrd, amount, bAverage)
                    Bending_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    scrd.Clear()
                    amount.Clear()
                    cyraDex.Construction.ULSBending.AlCurve(enumEnvelope.max, cyraDex.Construction.CurrentReinforcment.Lines.ULSBending, scrd, amount, bAverage)
                    Bending_add_drawobject(xwindow, xstart, zstart2, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)

                Case enumGraphDiagram.As_Acting_tensile_force_mean
                    scrd.Clear()
                    amount.Clear()
                    cyraDex.Construction.ULSBending.AlCurve(enumEnvelope.min, cyraDex.Construction.CurrentReinforcment.Lines.ULSBending, scrd, amount, bAverage)
                    Bending_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    scrd.Clear()
                    amount.Clear()
                    cyraDex.Construction.ULSBending.AlCurve(enumEnvelope.max, cyraDex.Construction.CurrentReinforcment.Lines.ULSBending, scrd, amount, bAverage)
                    Bending_add_drawobject(xwindow, xstart, zstart2, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)

                ' Asl is drawn nowhere here; only its legend row appears.
                Case enumGraphDiagram.Asl

                ' Same layout as the ULS cases but read from ULSBending_Ref, the reference-class
                ' calculation.
                Case enumGraphDiagram.As_Class_Ref_single
                    Dim lineno As Integer
                    'Istället för en samlingsrutin för alla grafer kan det vara lättast att se varje enskild graf för sig.
                    'Detta ger mindre stora rutiner och i princip en stor Selectcase sats som refererar till del procedurer.
                    ' I dessa skapas skalan för Respektive linje, för att slutligen bild 2 DrawObjekt Dessa läggs sedan till i DrawObject listan.
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.ULSBending
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.ULSBending_Ref.AsCalc.Asmm2(enumEnvelope.min, lineno, CurrentNoOfSections, scrd, amount)
                        'Denna Rutin skapas en DrawObject som Representerar en Polylinje i en enskild Bara i Mainwindowni och Diagram-ritning 
                        'Diagram takes the Actual Painting of Structure Coordinate to the Coordinates in the Window in Millimeters, Transforms the Numbers to Pixels im the Screen or Printer 
                        'then Adds the DrawObject  to the List DrawObjects

                        Bending_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.ULSBending_Ref.AsCalc.Asmm2(enumEnvelope.max, lineno, CurrentNoOfSections, scrd, amount)
                        Bending_add_drawobject(xwindow, xstart, zstart2, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    Next
                Case enumGraphDiagram.As_Class_Ref_max
                    scrd.Clear()
                    amount.Clear()
                    cyraDex.Construction.ULSBending_Ref.AsCalc.MaxAsmm2(enumEnvelope.min, cyraDex.Construction.CurrentReinforcment.Lines.ULSBending, CurrentNoOfSections, scrd, amount)
                    'Denna Rutin skapas en DrawObject som Representerar en Polylinje i en enskild Bara i Mainwindowni och Diagram-ritning 
                    'Diagram takes the Actual Painting of Structure Coordinate to the Coordinates in the Window in Millimeters, Transforms the Numbers to Pixels im the Screen or Printer 
                    'then Adds the DrawObject  to the List DrawObjects

                    Bending_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    scrd.Clear()
                    amount.Clear()
                    cyraDex.Construction.ULSBending_Ref.AsCalc.MaxAsmm2(enumEnvelope.max, cyraDex.Construction.CurrentReinforcment.Lines.ULSBending, CurrentNoOfSections, scrd, amount)
                    Bending_add_drawobject(xwindow, xstart, zstart2, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                Case enumGraphDiagram.As_Class_Ref_mean
                    scrd.Clear()
                    amount.Clear()
                    cyraDex.Construction.ULSBending_Ref.AsCalc.MedelAsmm2(enumEnvelope.min, cyraDex.Construction.CurrentReinforcment.Lines.ULSBending, CurrentNoOfSections, scrd, amount)
                    'And Calcend. Diagram will take the geometry coordinates transform to printerW and Adds to the DrawObject to the list
                    Bending_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    scrd.Clear()
                    amount.Clear()
                    cyraDex.Construction.ULSBending_Ref.AsCalc.MedelAsmm2(enumEnvelope.max, cyraDex.Construction.CurrentReinforcment.Lines.ULSBending, CurrentNoOfSections, scrd, amount)
                    Bending_add_drawobject(xwindow, xstart, zstart2, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                Case enumGraphDiagram.As_Resisting_tensile_force

                    scrd.Clear()
                    amount.Clear()
                    ' The resisting curve comes from the placed bars and uses only the current
                    ' line, not the line lists.
                    cyraDex.Construction.CurrentReinforcment.AsBending.CurveAsmm2(cyraDex.Construction.CurrentReinforcment.Lines.current, enumEnvelope.min, scrd, amount)
                    Bending_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    scrd.Clear()
                    amount.Clear()
                    cyraDex.Construction.CurrentReinforcment.AsBending.CurveAsmm2(cyraDex.Construction.CurrentReinforcment.Lines.current, enumEnvelope.max, scrd, amount)

                    Bending_add_drawobject(xwindow, xstart, zstart2, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Wraps one curve in a draw object positioned on paper by xstart and zstartpaper. Its colour
    ''' comes from Graph_list through GetColour. Diagram then maps the geometry coordinates and
    ''' amounts to drawing units with the geometry scale and Skala.Skala. It is public, so callers
    ''' outside this class can add curves with the same placement rules.
    ''' </summary>
    Public Sub Bending_add_drawobject(ByVal xwindow As Single, ByVal xstart As Single, ByVal zstartpaper As Single, ByVal xyscalegeom As Single, ByVal Skala As clsSkalan, ByRef drawObjects As List(Of clsDrawObject), _
                                         ByVal eGraphDiagram As enumGraphDiagram, ByVal scrd As List(Of Single), ByVal amount As List(Of Single))

        Dim drawObject As New clsDrawObject With {
            .PixelPerPappersmm = Me.Pixelmm,
            .xwindow = xwindow,
            .xstartpaper = xstart,
            .zstartpaper = zstartpaper,
            .LineColour = GetColour(eGraphDiagram)
        }
        With drawObject
            .Diagram(enumDiagramTyp.eas2, xyscalegeom, Skala.Skala, scrd, amount)
            drawObjects.Add(drawObject)
        End With


    End Sub

    ''' <summary>
    ''' Draws each placed bending bar as a thick magenta bar with a text label. GetBendingList fills
    ''' five parallel lists, and index i in each describes the same bar. Nothing is drawn when
    ''' AsBending is Nothing.
    ''' </summary>
    Private Sub BendingReinforcementGraph(ByVal xwindow As Integer, ByVal zwindow As Integer, _
                                             ByVal xstart As Integer, ByVal zstart As Integer, _
                                             ByVal xyscalegeom As Single, ByVal drawObjects As List(Of clsDrawObject))
        'Handles the reinforcement graph

        Dim drawObject As clsDrawObject
        Dim lines As New List(Of Integer)
        Dim HojdListan As New List(Of Single)
        Dim xstart_exc As New List(Of Single)
        Dim xend_exc As New List(Of Single)
        Dim AsvListan As New List(Of Single)
        Dim Pixel(1) As Single

        Dim text As String
        Dim SkalaAs As clsSkalan
        Dim matt_xstart As String
        Dim i As Integer

        If IsNothing(cyraDex.Construction.CurrentReinforcment.AsBending) Then Exit Sub
        cyraDex.Construction.CurrentReinforcment.AsBending.GetBendingList(lines, xstart_exc, xend_exc, AsvListan, HojdListan)
        SkalaAs = GetAsSkala(zwindow)

        For i = 0 To lines.Count - 1
            drawObject = Nothing
            drawObject = New clsDrawObject
            ' Pixel size scales with the window height. Example: zwindow 600 gives 0.9.
            drawObject.PixelPerPappersmm = zwindow * 0.0015
            drawObject.xwindow = xwindow
            drawObject.xstartpaper = xstart
            ' The horizontal start comes from xend_exc(i), and the drawn length passed to ArmJarn
            ' is AsvListan(i) - xend_exc(i).
            drawObject.xstartgeom = xend_exc(i) * xyscalegeom

            ' Only the main elevation splits bars between two levels. A positive xstart_exc(i)
            ' keeps the bar on the upper level; zero or negative moves it down by zdh, matching
            ' the lower envelope level used by the bending curves.
            If m_diagram = enumGraphics.ePaintMain_std Then
                If xstart_exc(i) > 0 Then
                    drawObject.zstartpaper = zstart
                Else
                    'Lägre läget
                    drawObject.zstartpaper = zstart + zdh()
                End If
            Else
                drawObject.zstartpaper = zstart

            End If

            ' The vertical offset uses the same As scale as the curves, multiplied by 1,000,000.
            ' Example: xstart_exc 0.002 with Skala.Skala 0.05 gives -100.
            drawObject.zstartgeom = -xstart_exc(i) * SkalaAs.Skala * 1000000.0

            drawObject.LineColour = enumFarg.eMagenta
            drawObject.LinjeTjocklek = enumLinjeTjocklek.etjock
            ' Length label: (AsvListan - xend_exc) × 1000 formatted with "#". Example: 3.2 - 0.5
            ' gives "2700"; a zero length formats to an empty string.
            matt_xstart = Format((AsvListan(i) - xend_exc(i)) * 1000.0!, "#")

            If cyraDex.Construction.Geometry.path.omBalk Then
                text = lines(i).ToString("0") & " " & Convert.ToChar(934) & (HojdListan(i) * 1000.0!).ToString("0") & " " & matt_xstart
            Else
                text = Convert.ToChar(934) & (HojdListan(i) * 1000.0!).ToString("0") & " s" & lines(i).ToString("0") & " " & matt_xstart
            End If
            drawObject.AlignHorizontalText = enumAlignHorizontalText.eCenter
            drawObject.AlignVerticalText = enumAlignVerticalText.eBottom
            drawObject.ArmJarn(xyscalegeom, AsvListan(i) - xend_exc(i), text)
            ' Id is the bar's index in the list, stored as Short, so it can be traced back to the
            ' bending list entry.
            drawObject.Id = CShort(i)
            drawObjects.Add(drawObject)
        Next i
    End Sub
    ''' <summary>
    ''' Builds a symmetric As scale from minus to plus the largest bending area. The usable height
    ''' is 85% of the window minus zdh. Example: zwindow 600 with zdh 56 gives 462.4, and a maximum
    ''' of 3000 gives the range -3000 to 3000.
    ''' </summary>
    Private Function GetAsSkala(ByVal zwindow As Single) As clsSkalan
        Dim Skala As New clsSkalan
        Dim value_max(1) As Single
        Skala.DiagramTyp = enumDiagramTyp.eas
        value_max(1) = cyraDex.Construction.AsBendingMaxmm2()
        value_max(0) = -value_max(1)
        Skala.SetSkala((zwindow - zdh()) * 0.85, 2, value_max)
        Return Skala
    End Function
    ''' <summary>
    ''' Bending design forces page. The scale covers both ULS bending and SLS crack-control forces,
    ''' so all curves fit one axis. Graph_list is not cleared here; Create clears it before calling.
    ''' </summary>
    Private Sub SectionForcesGraph(ByVal xwindow As Integer, ByVal zwindow As Integer, _
                                   ByVal xstart As Integer, ByVal zstart As Integer, _
                                   ByVal scale As Single, ByVal xyscalegeom As Single, ByVal drawObjects As List(Of clsDrawObject))

        'Handles the section forces graph
        Dim Skala As New clsSkalan
        Dim moment(1) As Single
        Dim moment2(1) As Single

        ' MaxMin fills index 0 with the minimum and index 1 with the maximum.
        cyraDex.Construction.ULSBending.Force.MaxMin(moment)
        cyraDex.Construction.SLSCrackControl.Force.MaxMin(moment2)


        Skala.DiagramTyp = enumDiagramTyp.emoment
        ' Widens the range to cover both sets. Example: ULS (-300, 450) and SLS (-200, 500) give
        ' (-300, 500).
        moment(0) = Math.Min(moment(0), moment2(0))
        moment(1) = Math.Max(moment(1), moment2(1))
        ' Force diagrams use 80% of the window height.
        Skala.SetSkala(zwindow * 0.8, 2, moment)

        SectionForcesGraph_setup()
        SectionForcesGraph_Graphics(xwindow, xstart, zstart, xyscalegeom, Skala, drawObjects)

        Frame_and_axel(xwindow, zwindow, xstart, zstart, xyscalegeom, enumDiagramTyp.emoment, Skala, drawObjects)
        Legend(xwindow, zwindow, scale, drawObjects)
    End Sub

    ''' <summary>
    ''' With classification on, the ULS, reference, no-traffic, class A and class B moment curves
    ''' are always listed, and the force flags are ignored. Without it, each ULS/SLS moment or
    ''' normal-force curve needs its own flag.
    ''' </summary>
    Private Sub SectionForcesGraph_setup()
        If cyraDex.Construction.Classification.Calc.Value Then
            Graph_list_add(enumGraphDiagram.Force_ULS_MEd, New Legend_desc(cyraDex.Construction.Classification.Desc_bending, enumGraphDiagram.Force_ULS_MEd))
            Graph_list_add(enumGraphDiagram.Force_Class_MEd_Ref, New Legend_desc(cyraDex.Construction.Classification.Desc_ref, enumGraphDiagram.Force_Class_MEd_Ref))
            Graph_list_add(enumGraphDiagram.Force_Class_No_Traffic, New Legend_desc(enumGraphDiagram.Force_Class_No_Traffic))
            Graph_list_add(enumGraphDiagram.Force_Class_A, New Legend_desc(enumGraphDiagram.Force_Class_A))
            Graph_list_add(enumGraphDiagram.Force_Class_B, New Legend_desc(enumGraphDiagram.Force_Class_B))
        Else
            If ifULS_Force_MEd.Value Then
                Graph_list_add(enumGraphDiagram.Force_ULS_MEd, New Legend_desc(enumGraphDiagram.Force_ULS_MEd))
            End If
            If ifULS_Force_NEd.Value Then
                Graph_list_add(enumGraphDiagram.Force_ULS_NEd, New Legend_desc(enumGraphDiagram.Force_ULS_NEd))
            End If
            If ifSLS_Force_MEd.Value Then
                Graph_list_add(enumGraphDiagram.Force_SLS_MEd, New Legend_desc(enumGraphDiagram.Force_SLS_MEd))
            End If
            If ifSLS_Force_NEd.Value Then
                Graph_list_add(enumGraphDiagram.Force_SLS_NEd, New Legend_desc(enumGraphDiagram.Force_SLS_NEd))
            End If

        End If
    End Sub
    ''' <summary>
    ''' Draws a min and a max curve per ULS bending line for each force key. Both share zstartpaper,
    ''' so unlike the bending graph there is no second level. zstart2 is computed but not passed to
    ''' any call.
    ''' </summary>
    Private Sub SectionForcesGraph_Graphics(ByVal xwindow As Single, ByVal xstart As Single, _
                               ByVal zstartpaper As Single, ByVal xyscalegeom As Single, ByVal Skala As clsSkalan, ByRef drawObjects As List(Of clsDrawObject))
        Dim scrd As New List(Of Single)
        Dim amount As New List(Of Single)
        Dim zstart2 As Single 'Nedre lägets zstartpaper
        zstart2 = zstartpaper + zdh()

        For Each kvp As KeyValuePair(Of enumGraphDiagram, Legend_desc) In Graph_list
            Select Case kvp.Key
                Case enumGraphDiagram.Force_Class_MEd_Ref
                    Dim lineno As Integer
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.ULSBending
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.ULSBending_Ref.Force.MdCurve(enumEnvelope.min, lineno, scrd, amount)
                        SectionForcesGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.ULSBending_Ref.Force.MdCurve(enumEnvelope.max, lineno, scrd, amount)
                        SectionForcesGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    Next
                ' The no-traffic curve comes from Classification itself, while class A and B come
                ' from their own bending objects.
                Case enumGraphDiagram.Force_Class_No_Traffic
                    Dim lineno As Integer
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.ULSBending
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.Classification.MEd_No_Traffic_Curve(enumEnvelope.min, lineno, scrd, amount)

                        SectionForcesGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.Classification.MEd_No_Traffic_Curve(enumEnvelope.max, lineno, scrd, amount)

                        SectionForcesGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    Next
                Case enumGraphDiagram.Force_Class_A
                    Dim lineno As Integer
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.ULSBending
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.Classification.ClassA_Bending.MdCurve(enumEnvelope.min, lineno, scrd, amount)
                        SectionForcesGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.Classification.ClassA_Bending.MdCurve(enumEnvelope.max, lineno, scrd, amount)
                        SectionForcesGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    Next
                Case enumGraphDiagram.Force_Class_B
                    Dim lineno As Integer
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.ULSBending
                        scrd.Clear()
                        amount.Clear()

                        cyraDex.Construction.Classification.ClassB_Bending.MdCurve(enumEnvelope.min, lineno, scrd, amount)
                        SectionForcesGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.Classification.ClassB_Bending.MdCurve(enumEnvelope.max, lineno, scrd, amount)
                        SectionForcesGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    Next
                Case enumGraphDiagram.Force_ULS_MEd
                    Dim lineno As Integer
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.ULSBending
                        scrd.Clear()
                        amount.Clear()

                        cyraDex.Construction.ULSBending.Force.MdCurve(enumEnvelope.min, lineno, scrd, amount)

                        SectionForcesGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                        scrd.Clear()
                        amount.Clear()

                        cyraDex.Construction.ULSBending.Force.MdCurve(enumEnvelope.max, lineno, scrd, amount)

                        SectionForcesGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    Next
                Case enumGraphDiagram.Force_ULS_NEd
                    Dim lineno As Integer
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.ULSBending
                        scrd.Clear()
                        amount.Clear()

                        cyraDex.Construction.ULSBending.Force.NdCurve(enumEnvelope.min, lineno, scrd, amount)

                        SectionForcesGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                        scrd.Clear()
                        amount.Clear()

                        cyraDex.Construction.ULSBending.Force.NdCurve(enumEnvelope.max, lineno, scrd, amount)

                        SectionForcesGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    Next
                ' The SLS moment and normal-force curves also iterate the ULS bending line list,
                ' with values from SLSCrackWidth.Force.
                Case enumGraphDiagram.Force_SLS_MEd
                    Dim lineno As Integer
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.ULSBending
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.SLSCrackWidth.Force.MdCurve(enumEnvelope.min, lineno, scrd, amount)
                        SectionForcesGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.SLSCrackWidth.Force.MdCurve(enumEnvelope.max, lineno, scrd, amount)
                        SectionForcesGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)

                    Next
                Case enumGraphDiagram.Force_SLS_NEd
                    Dim lineno As Integer
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.ULSBending
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.SLSCrackWidth.Force.NdCurve(enumEnvelope.min, lineno, scrd, amount)
                        'Denna Rutin skapas en DrawObject som Representerar en Polylinje i en enskild Bara i Mainwindowni och Diagram-ritning 
                        'Diagram takes the Actual Painting of Structure Coordinate to the Coordinates in the Window in Millimeters, Transforms the Numbers to Pixels im the Screen or Printer 
                        'then Adds the DrawObject  to thelist Draw
                        SectionForcesGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                        scrd.Clear()
                        amount.Clear()
                        cyraDex.Construction.SLSCrackWidth.Force.NdCurve(enumEnvelope.max, lineno, scrd, amount)
                        SectionForcesGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    Next
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Same as Bending_add_drawobject but with the moment diagram type, so Diagram maps amounts as
    ''' forces.
    ''' </summary>
    Public Sub SectionForcesGraph_add_drawobject(ByVal xwindow As Single, ByVal xstart As Single, ByVal zstartpaper As Single, _
                                              ByVal xyscalegeom As Single, ByVal Skala As clsSkalan, ByRef drawObjects As List(Of clsDrawObject), _
                                              ByVal eGraphDiagram As enumGraphDiagram, ByVal scrd As List(Of Single), ByVal amount As List(Of Single))

        Dim drawObject As New clsDrawObject With {
                .PixelPerPappersmm = Me.Pixelmm,
                .xwindow = xwindow,
                .xstartpaper = xstart,
                .zstartpaper = zstartpaper,
                .LineColour = GetColour(eGraphDiagram)
            }

        With drawObject
            .Diagram(enumDiagramTyp.emoment, xyscalegeom, Skala.Skala, scrd, amount)
            drawObjects.Add(drawObject)
        End With
    End Sub
    ''' <summary>
    ''' Stirrup capacity page. It reuses the VEd curve set of ShearDesignGraph_setup(False), then
    ''' adds the capacity key, whose curve is drawn mirrored on both sides of the axis.
    ''' </summary>
    Private Sub StirrupsCapacityGraph(ByVal xwindow As Integer, ByVal zwindow As Integer, _
                                       ByVal xstart As Integer, ByVal zstart As Integer, ByVal scale As Single, ByVal xyscalegeom As Single, ByVal drawObjects As List(Of clsDrawObject))
        'Handles the stirrups capacity
        Dim Skala As New clsSkalan

        Skala.DiagramTyp = enumDiagramTyp.easv
        ' SetSkalan is shared with ShearDesignGraph, so VEd, VRdc, VRds and capacity all use one
        ' force scale.
        SetSkalan(zwindow, Skala)
        ShearDesignGraph_setup(False)
        Graph_list_add(enumGraphDiagram.asw_capacity, New Legend_desc(enumGraphDiagram.asw_capacity))
        ShearDesignGraph_Graphics(xwindow, xstart, zstart, xyscalegeom, Skala, drawObjects)


        Frame_and_axel(xwindow, zwindow, xstart, zstart, xyscalegeom, enumDiagramTyp.eTvarkraft, Skala, drawObjects)
        Legend(xwindow, zwindow, scale, drawObjects)
    End Sub
    Private Sub ShearDesignGraph(ByVal xwindow As Integer, ByVal zwindow As Integer, _
                                    ByVal xstart As Integer, ByVal zstart As Integer, _
                                    ByVal scale As Single, ByVal xyscalegeom As Single, ByVal drawObjects As List(Of clsDrawObject))
        'Handles the designgraph
        Dim Skala As New clsSkalan

        Skala.DiagramTyp = enumDiagramTyp.easv
        SetSkalan(zwindow, Skala)


        ShearDesignGraph_setup(False)
        ShearDesignGraph_Graphics(xwindow, xstart, zstart, xyscalegeom, Skala, drawObjects)

        Frame_and_axel(xwindow, zwindow, xstart, zstart, xyscalegeom, enumDiagramTyp.eTvarkraft, Skala, drawObjects)
        Legend(xwindow, zwindow, scale, drawObjects)
    End Sub
    ''' <summary>
    ''' Builds the shear force scale from the VEd envelope, widened so that plus and minus the
    ''' larger of the VRdc and VRds maxima also fit. All values are multiplied by 1000 first.
    ''' Example: vdmin -0.25, vdmax 0.4, VRdc 0.3 and VRds 0.5 give the range -500 to 500.
    ''' </summary>
    Private Sub SetSkalan(ByVal zwindow As Integer, ByVal Skala As clsSkalan)
        Dim Vmax0_res(1) As Single


        Vmax0_res(0) = CSng(cyraDex.Construction.ULSShear.Force.vdmin * 1000)
        Vmax0_res(1) = CSng(cyraDex.Construction.ULSShear.Force.vdmax * 1000)

        Dim VRdc1 As Single
        Dim VRds1 As Single

        VRdc1 = cyraDex.Construction.CurrentReinforcment.ShearBuffer.GetVRdcMax * 1000
        VRds1 = cyraDex.Construction.CurrentReinforcment.ShearBuffer.GetVRdsMax * 1000

        ' Using the negative of the larger resistance as the lower bound keeps the scale symmetric
        ' even when VEd is small.
        Vmax0_res(0) = CSng(Math.Min(Vmax0_res(0), -Math.Max(VRdc1, VRds1)))
        Vmax0_res(1) = CSng(Math.Max(Vmax0_res(1), Math.Max(VRdc1, VRds1)))

        Skala.SetSkala(zwindow * 0.8, 2, Vmax0_res)
    End Sub
    ''' <summary>
    ''' Stirrup area requirement page. Its one-value scale covers the larger of the stirrup area
    ''' maximum and the fatigue stirrup maximum, over the full window height. Create places its
    ''' baseline at 80% of the height, lower than the other shear pages.
    ''' </summary>
    Private Sub StirrupsRequirementGraph(ByVal xwindow As Integer, ByVal zwindow As Integer, _
                                        ByVal xstart As Integer, ByVal zstart As Integer, _
                                        ByVal scale As Single, ByVal xyscalegeom As Single, ByVal drawObjects As List(Of clsDrawObject))
        Dim Skala As New clsSkalan

        With cyraDex.Construction.CurrentReinforcment.ShearBuffer
            Dim value_max(0) As Single
            ' A single value is passed with 1 as the second argument, where the force scales pass
            ' a two-value range with 2.
            value_max(0) = Math.Max(.AsvMaxmm2, cyraDex.Construction.Fatigue.Shear.FatAswMaxmm2)


            Skala.DiagramTyp = enumDiagramTyp.easv
            Skala.SetSkala(zwindow, 1, value_max)
        End With

        ShearDesignGraph_setup(True)
        ShearDesignGraph_Graphics(xwindow, xstart, zstart, xyscalegeom, Skala, drawObjects)

        Frame_and_axel(xwindow, zwindow, xstart, zstart, xyscalegeom, enumDiagramTyp.eTvarkraft, Skala, drawObjects)
        Legend(xwindow, zwindow, scale, drawObjects)

    End Sub

    ''' <summary>
    ''' Adds shear keys to Graph_list without clearing it; callers clear it first. bAsw True lists
    ''' stirrup area curves (required, fatigue, actual). False lists VEd curves and always VRdc and
    ''' VRds. ifBendingAverage picks mean over max here too.
    ''' </summary>
    Private Sub ShearDesignGraph_setup(ByVal bAsw As Boolean)
        Dim bAverage As Boolean
        Dim bULS As Boolean
        bAverage = cyraDex.Construction.CurrentReinforcment.ifBendingAverage.Value
        bULS = cyraDex.Construction.CurrentReinforcment.Lines.ULSShear.Count > 1
        If bAsw Then
            'Stirrups
            If cyraDex.Construction.Classification.Calc.Value Then
                ' Calculated via block Reference Class
                If ifULS_Shear_Curves.Value Then Graph_list_add(enumGraphDiagram.asw_single, New Legend_desc(cyraDex.Construction.Classification.Desc_shear, enumGraphDiagram.asw_single))

                ' In the classification branch the envelope and actual-stirrup keys use default
                ' text, and no fatigue curve is listed.
                If bAverage Then
                    Graph_list_add(enumGraphDiagram.asw_mean, New Legend_desc(enumGraphDiagram.asw_mean))
                Else
                    Graph_list_add(enumGraphDiagram.asw_max, New Legend_desc(enumGraphDiagram.asw_max))
                End If

                ' The actual-stirrup curve is listed only when stirrups have been placed.
                If cyraDex.Construction.CurrentReinforcment.AsShear.Count > 0 Then Graph_list_add(enumGraphDiagram.asw_actual, New Legend_desc(enumGraphDiagram.asw_actual))

            Else
                If ifULS_Shear_Curves.Value Then Graph_list_add(enumGraphDiagram.asw_single, New Legend_desc(enumGraphDiagram.asw_single))
                If bAverage Then
                    Graph_list_add(enumGraphDiagram.asw_mean, New Legend_desc(enumGraphDiagram.asw_mean))
                    ' Fatigue stirrup curves are listed only when the fatigue calculation is
                    ' valid, and they follow the same mean/max choice.
                    If cyraDex.Construction.Fatigue.Valid Then
                        Graph_list_add(enumGraphDiagram.asw_fat_mean, New Legend_desc(enumGraphDiagram.asw_fat_mean))
                    End If
                Else
                    Graph_list_add(enumGraphDiagram.asw_max, New Legend_desc(enumGraphDiagram.asw_max))
                    If cyraDex.Construction.Fatigue.Valid Then
                        Graph_list_add(enumGraphDiagram.asw_fat_max, New Legend_desc(enumGraphDiagram.asw_fat_max))
                    End If
                End If

                If cyraDex.Construction.CurrentReinforcment.AsShear.Count > 0 Then
                    Graph_list_add(enumGraphDiagram.asw_actual, New Legend_desc(enumGraphDiagram.asw_actual))
                End If

            End If
        Else
            'VEd
            If cyraDex.Construction.Classification.Calc.Value Then
                ' Calculated via block Reference Class
                Graph_list_add(enumGraphDiagram.VEd_single, New Legend_desc(cyraDex.Construction.Classification.Desc_shear, enumGraphDiagram.VEd_single))
                ' With classification on, the per-line VEd and reference VEd curves are listed
                ' even when ifULS_Shear_Curves is off.
                Graph_list_add(enumGraphDiagram.VEd_Class_ref_single, New Legend_desc(cyraDex.Construction.Classification.Desc_ref, enumGraphDiagram.VEd_Class_ref_single))
                If bAverage Then
                    Graph_list_add(enumGraphDiagram.VEd_mean, New Legend_desc(cyraDex.Construction.Classification.Desc_shear, enumGraphDiagram.VEd_mean))
                Else
                    Graph_list_add(enumGraphDiagram.VEd_max, New Legend_desc(cyraDex.Construction.Classification.Desc_shear, enumGraphDiagram.VEd_max))
                End If
            Else
                If ifULS_Shear_Curves.Value Then Graph_list_add(enumGraphDiagram.VEd_single, New Legend_desc(enumGraphDiagram.VEd_single))
                If bAverage Then
                    Graph_list_add(enumGraphDiagram.VEd_mean, New Legend_desc(enumGraphDiagram.VEd_mean))
                Else
                    Graph_list_add(enumGraphDiagram.VEd_max, New Legend_desc(enumGraphDiagram.VEd_max))
                End If
            End If
            ' Resistance curves close the list, so their legend rows come after the VEd rows.
            Graph_list_add(enumGraphDiagram.VRdc, New Legend_desc(enumGraphDiagram.VRdc))
            Graph_list_add(enumGraphDiagram.VRds, New Legend_desc(enumGraphDiagram.VRds))

        End If
    End Sub


    ''' <summary>
    ''' Draws each shear key on a single baseline, with no min/max split. Per-line keys iterate the
    ''' ULS bending line list, while max and mean keys pass the ULS shear line list. Reference-class
    ''' VEd reads ShearBuffer_ref; everything else reads ShearBuffer.
    ''' </summary>
    Private Sub ShearDesignGraph_Graphics(ByVal xwindow As Single, ByVal xstart As Single, _
                              ByVal zstartpaper As Single, ByVal xyscalegeom As Single, ByVal Skala As clsSkalan, ByRef drawObjects As List(Of clsDrawObject))
        Dim scrd As New List(Of Single)
        Dim amount As New List(Of Single)
        Dim bAverage As Boolean
        Dim clsVEd As clsShearBuffer
        Dim clsVEd_ref As clsShearBuffer
        Dim Zstart2 As Single 'Nedre lägets zstartpaper
        bAverage = cyraDex.Construction.CurrentReinforcment.ifBendingAverage.Value


        Zstart2 = zstartpaper + zdh()

        clsVEd = cyraDex.Construction.CurrentReinforcment.ShearBuffer
        clsVEd_ref = cyraDex.Construction.CurrentReinforcment.ShearBuffer_ref
        For Each kvp As KeyValuePair(Of enumGraphDiagram, Legend_desc) In Graph_list
            Select Case kvp.Key
                Case enumGraphDiagram.VEd_single
                    Dim lineno As Integer
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.ULSBending
                        scrd.Clear()
                        amount.Clear()
                        ' One object per line, so two ULS bending lines give two VEd curves.
                        clsVEd.GetVEd(lineno, CurrentNoOfSections, scrd, amount)

                        ShearDesignGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    Next
                Case enumGraphDiagram.VEd_Class_ref_single
                    Dim lineno As Integer
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.ULSBending
                        scrd.Clear()
                        amount.Clear()
                        clsVEd_ref.GetVEd(lineno, CurrentNoOfSections, scrd, amount)
                        ShearDesignGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    Next
                Case enumGraphDiagram.VRdc
                    Dim lineno As Integer
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.ULSBending
                        scrd.Clear()
                        amount.Clear()

                        clsVEd.GetVRdc(lineno, CurrentNoOfSections, scrd, amount)

                        ShearDesignGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    Next
                Case enumGraphDiagram.VRds
                    Dim lineno As Integer
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.ULSBending
                        scrd.Clear()
                        amount.Clear()

                        clsVEd.GetVRds(lineno, CurrentNoOfSections, scrd, amount)

                        ShearDesignGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    Next
                Case enumGraphDiagram.VEd_max
                    scrd.Clear()
                    amount.Clear()
                    ' The envelope calls take the shear line list and return one combined curve.
                    clsVEd.GetVEd_max(cyraDex.Construction.CurrentReinforcment.Lines.ULSShear, CurrentNoOfSections, scrd, amount)
                    ShearDesignGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)

                Case enumGraphDiagram.VEd_mean
                    scrd.Clear()
                    amount.Clear()
                    clsVEd.GetVEd_mean(cyraDex.Construction.CurrentReinforcment.Lines.ULSShear, CurrentNoOfSections, scrd, amount)
                    ShearDesignGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)


                Case enumGraphDiagram.asw_single
                    Dim lineno As Integer
                    For Each lineno In cyraDex.Construction.CurrentReinforcment.Lines.ULSBending
                        scrd.Clear()
                        amount.Clear()

                        clsVEd.GetAsw(lineno, CurrentNoOfSections, scrd, amount)


                        ShearDesignGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    Next

                Case enumGraphDiagram.asw_max
                    scrd.Clear()
                    amount.Clear()
                    clsVEd.GetAsw_max(cyraDex.Construction.CurrentReinforcment.Lines.ULSShear, CurrentNoOfSections, scrd, amount)
                    ShearDesignGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)

                Case enumGraphDiagram.asw_mean


                    scrd.Clear()
                    amount.Clear()
                    clsVEd.GetAsw_mean(cyraDex.Construction.CurrentReinforcment.Lines.ULSShear, CurrentNoOfSections, scrd, amount)
                    ShearDesignGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)

                Case enumGraphDiagram.asw_fat_max

                    scrd.Clear()
                    amount.Clear()

                    ' The fatigue stirrup routines fill only amount, so scrd reaches Diagram as
                    ' the empty list left by Clear.
                    cyraDex.Construction.Fatigue.Shear.FatAswMaxGraph(cyraDex.Construction.CurrentReinforcment.Lines.ULSShear, CurrentNoOfSections, amount)
                    ShearDesignGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)

                Case enumGraphDiagram.asw_fat_mean


                    scrd.Clear()
                    amount.Clear()

                    cyraDex.Construction.Fatigue.Shear.FatAswAverageGraph(cyraDex.Construction.CurrentReinforcment.Lines.ULSShear, CurrentNoOfSections, amount)

                    ShearDesignGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)

                Case enumGraphDiagram.asw_actual

                    scrd.Clear()
                    amount.Clear()

                    ' Actual stirrup amounts come from the placed stirrups, not from a load line.
                    cyraDex.Construction.CurrentReinforcment.AsShear.StirrupAmount(scrd, amount)

                    'And Calcend. Diagram will take the geometry coordinates transform to printerW and Adds to the DrawObject to the list
                    ShearDesignGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)

                Case enumGraphDiagram.asw_capacity
                    scrd.Clear()
                    amount.Clear()
                    ' Capacity is drawn first as returned, then every amount is negated in place
                    ' and drawn again, giving a mirror image below the axis.
                    cyraDex.Construction.CurrentReinforcment.AsShear.StirrupCapacity(scrd, amount)
                    'And Calcend. Diagram will take the geometry coordinates transform to printerW and Adds to the DrawObject to the list
                    ShearDesignGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                    For i As Integer = 0 To amount.Count - 1
                        amount(i) = -amount(i)
                    Next
                    ShearDesignGraph_add_drawobject(xwindow, xstart, zstartpaper, xyscalegeom, Skala, drawObjects, kvp.Key, scrd, amount)
                ' Reference-class envelopes, VRdcpi and the reference stirrup keys have no drawing
                ' here; setup never adds them, so nothing appears for them.
                Case enumGraphDiagram.VEd_Class_ref_max

                Case enumGraphDiagram.VEd_Class_ref_mean

                Case enumGraphDiagram.VRdcpi

                Case enumGraphDiagram.asw_Class_ref_single

                Case enumGraphDiagram.asw_Class_ref_max

                Case enumGraphDiagram.asw_Class_ref_mean
            End Select
        Next
    End Sub
    ''' <summary>
    ''' Same wrapper as the other _add_drawobject routines, with the stirrup/shear diagram type.
    ''' </summary>
    Public Sub ShearDesignGraph_add_drawobject(ByVal xwindow As Single, ByVal xstart As Single, ByVal zstartpaper As Single, _
                                               ByVal xyscalegeom As Single, ByVal Skala As clsSkalan, ByRef drawObjects As List(Of clsDrawObject), _
                                         ByVal eGraphDiagram As enumGraphDiagram, ByVal scrd As List(Of Single), ByVal amount As List(Of Single))

        Dim drawObject As New clsDrawObject With {
            .PixelPerPappersmm = Me.Pixelmm,
            .xwindow = xwindow,
            .xstartpaper = xstart,
            .zstartpaper = zstartpaper,
            .LineColour = GetColour(eGraphDiagram)
        }

        With drawObject
            .Diagram(enumDiagramTyp.easv, xyscalegeom, Skala.Skala, scrd, amount)
            drawObjects.Add(drawObject)
        End With
    End Sub
    ''' <summary>
    ''' Draws each stirrup zone of AsShear.Data as a thick green stirrup symbol above the beam,
    ''' labelled with the zone's text.
    ''' </summary>
    Private Sub StirrupsGraph(ByVal xwindow As Integer, ByVal zwindow As Integer, _
                                      ByVal xstart As Integer, ByVal zstartpaper As Integer, _
                                      ByVal xyscalegeom As Single, ByVal drawObjects As List(Of clsDrawObject))
        'Handles the reinforcement graph AsvList is list of stirrups


        Dim drawObject As clsDrawObject
        Dim AsvTxt As String

        For i As Integer = 0 To cyraDex.Construction.CurrentReinforcment.AsShear.Data.count - 1
            ' Load(i) makes row i current, so the xBeg and xEnd reads below refer to that zone.
            ' The label is then read through Data(i).
            cyraDex.Construction.CurrentReinforcment.AsShear.Data.Load(i)

            drawObject = Nothing
            drawObject = New clsDrawObject
            drawObject.PixelPerPappersmm = zwindow * 0.0015!
            drawObject.xwindow = xwindow
            drawObject.xstartpaper = xstart
            ' The zone starts at xBeg and spans xEnd - xBeg.
            drawObject.xstartgeom = cyraDex.Construction.CurrentReinforcment.AsShear.Data.xBeg.num * xyscalegeom
            ' The symbol sits 30 units below zstartpaper and is raised by the beam's full height,
            ' so it stands on top of the beam outline.
            drawObject.zstartpaper = zstartpaper + 30
            drawObject.zstartgeom = cyraDex.Construction.Geometry.path.MaxHojd * xyscalegeom
            drawObject.LineColour = enumFarg.eGreen
            drawObject.LinjeTjocklek = enumLinjeTjocklek.etjock

            drawObject.AlignHorizontalText = enumAlignHorizontalText.eCenter
            drawObject.AlignVerticalText = enumAlignVerticalText.eBottom

            AsvTxt = cyraDex.Construction.CurrentReinforcment.AsShear.Data(i)
            drawObject.Bygel(xyscalegeom, cyraDex.Construction.CurrentReinforcment.AsShear.Data.xEnd.num - cyraDex.Construction.CurrentReinforcment.AsShear.Data.xBeg.num, AsvTxt)

            drawObject.Id = CShort(i)
            drawObjects.Add(drawObject)
        Next i

    End Sub


#End Region

#Region "Graph_list"


    ''' <summary>
    ''' A duplicate key is silently ignored, so a setup branch that adds the same key twice keeps
    ''' the first description and colour.
    ''' </summary>
    Private Sub Graph_list_add(ByVal e As enumGraphDiagram, ByVal desc As Legend_desc)
        If Not Graph_list.ContainsKey(e) Then
            Graph_list.Add(e, desc)
        End If
    End Sub

    ''' <summary>
    ''' Keys missing from Graph_list are drawn yellow. The graphics routines pass keys taken from
    ''' Graph_list itself, but the public _add_drawobject methods accept any key.
    ''' </summary>
    Private Function GetColour(ByVal eGraph_Shear As enumGraphDiagram) As enumFarg
        If Graph_list.ContainsKey(eGraph_Shear) Then
            Return Graph_list.Item(eGraph_Shear).eFarg
        Else
            Return enumFarg.eYellow
        End If
    End Function
#End Region
    ''' <summary>
    ''' Write-only; Create and zdh read m_diagram directly. CreateMain sets it before drawing the
    ''' main views.
    ''' </summary>
    Public WriteOnly Property Diagram() As enumGraphics
        Set(ByVal value As enumGraphics)
            m_diagram = value
        End Set

    End Property


    ''' <summary>
    ''' Returns the scale left by the last Create or MainWindow_xz call, or 0 before any drawing.
    ''' </summary>
    Public ReadOnly Property XYScaleMain() As Single
        Get
            Return m_mainxyscalegeom
        End Get
    End Property
    Public Sub SetIndataParam()

    End Sub
    Public Sub GetIndataParam()

    End Sub
    Public Function Modifierad() As Boolean
        Modifierad = False
    End Function
    Public Function Modifierad_SetIndataParam() As Boolean
        If Modifierad() Then
            SetIndataParam()
            Return True
        Else
            Return False
        End If
    End Function

#Region "Diagramval"
    ''' <summary>
    ''' Builds the print page list in a fixed order: plan views, bending forces, bending
    ''' requirement, bending specification, shear pages, fatigue. Each listed page gets the next
    ''' number in PageNumbers. Example: only ifULS_Force_MEd and ifFatigueSst on gives m_Lista
    ''' [eBendingDesignforces, eFatigueSst] and PageNumbers [1, 2].
    ''' </summary>
    Public Sub InitDiagram(ByVal CurrentReinforcment As clsReinforcment)
        Dim lista_page As New List(Of Integer)

        Dim steg As Integer = 0

        m_Lista.Clear()

        ' Plan-view pages need valid geometry, ifPlane and their own flag.
        If cyraDex.Construction.Geometry.Valid And Me.ifPlane.Value And ifBendingAmount_min.Value Then
            steg = steg + 1
            m_Lista.Add(enumGraphics.eBendingAmount_min)
            lista_page.Add(steg)
        End If

        If cyraDex.Construction.Geometry.Valid And Me.ifPlane.Value And ifBendingAmount_max.Value Then
            steg = steg + 1
            m_Lista.Add(enumGraphics.eBendingAmount_max)
            lista_page.Add(steg)
        End If
        If cyraDex.Construction.Geometry.Valid() And Me.ifPlane.Value And ifShearAmount.Value Then
            steg = steg + 1
            m_Lista.Add(enumGraphics.eShearAmount)
            lista_page.Add(steg)
        End If
        If (ifULS_Force_MEd.Value) Then
            steg = steg + 1
            m_Lista.Add(enumGraphics.eBendingDesignforces)
            lista_page.Add(steg)
        End If
        If (ifULS_As_Requirement.Value) Then
            steg = steg + 1
            m_Lista.Add(enumGraphics.eBendingRequirement)
            lista_page.Add(steg)
        End If


        If (ifULS_BendingSpecification.Value) Then
            steg = steg + 1
            m_Lista.Add(enumGraphics.eBendingReinforcement)
            lista_page.Add(steg)
        End If

        ' Shear pages need at least one ULS shear line on the passed reinforcement, whatever their
        ' flags say.
        If CurrentReinforcment.Lines.ULSShear.Count > 0 Then
            If (ifULS_ShearDesignForces.Value) Then
                steg = steg + 1
                m_Lista.Add(enumGraphics.eShearDesignForces)
                lista_page.Add(steg)
            End If


            If (ifULS_Asw_Requirement.Value) Then
                steg = steg + 1
                m_Lista.Add(enumGraphics.eShearReinforcement)
                lista_page.Add(steg)
            End If

            If (ifULS_Asw_Capacity.Value) Then
                steg = steg + 1
                m_Lista.Add(enumGraphics.eShearCapacity)
                lista_page.Add(steg)
            End If


        End If

        If Me.ifFatigueSst.Value Then
            steg = steg + 1
            m_Lista.Add(enumGraphics.eFatigueSst)
            lista_page.Add(steg)
        End If

        ' PageNumbers must stay the same length as m_Lista, because the printer branch of Create
        ' indexes m_Lista by pageNumber - 1.
        Me.PageNumbers = lista_page

    End Sub

    Public Sub SetOneDiagram(ByVal diagram As enumGraphics)
        'Når en enskild Figur skall skrivas ut så Skapas en  en enskil lista  inehållande enumGraphics elemet.
        m_Lista.Clear()
        ' A single-page list. Printing then goes through the printer branch with page 1 mapped to
        ' this diagram.
        m_Lista.Add(diagram)
        ' Replaces any earlier page list so the print loop sees exactly one page.
        Me.PageNumbers = New List(Of Integer)({1}) ' Listan med sidnummer till Print_Page

    End Sub
    ''' <summary>
    ''' Entry point for print page and clipboard. The origin is 0,0 at scale 1, and the clipboard
    ''' flag is passed on to the full overload.
    ''' </summary>
    Public Overrides Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal drawObjects As List(Of clsDrawObject), Optional clipboard As Boolean = False)
        'Inläsning via Print page  
        'Create och Print and Clipboard rutin Sätter käras parametrar som behövs. slutligen Anropars rutinen Create fölgande parametrar
        'xstart, zdh and scale
        Dim xstart As Integer = 0
        ' With zstart 0, every diagram offsets from the top of the area by its own fraction of
        ' zwindow.
        Dim zstart As Integer = 0
        Dim scale As Single = 1.0!
        Create(xwindow, zwindow, xstart, zstart, scale, drawObjects, clipboard)
    End Sub
    ''' <summary>
    ''' Beam height in drawing units: MaxHojd × m_mainxyscalegeom, in the main elevation only. It
    ''' reads whatever scale was last set, so it must run after MainWindow_xz or Create has set it.
    ''' Example: MaxHojd 1.2 at 45 gives 54.
    ''' </summary>
    Function zdh() As Integer
        If m_diagram = enumGraphics.ePaintMain_std Then
            Return CInt(cyraDex.Construction.Geometry.path.MaxHojd * m_mainxyscalegeom)
        Else
            Return 0
        End If

    End Function

    ''' <summary>
    ''' Draws the main elevation (exz) or plan view (exy). Nothing happens, and drawObjects keep
    ''' their old content, unless the window is valid and a current reinforcement exists. Other
    ''' enumShowGraphic values leave the list untouched.
    ''' </summary>
    Public Sub CreateMain(ByVal eShowGraphic As enumShowGraphic, ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal xstart As Integer, ByVal zstart As Integer, ByVal scale As Single, ByVal drawObjects As List(Of clsDrawObject))

        If Valid(xwindow, zwindow) And Not cyraDex.Construction.CurrentReinforcment Is Nothing Then
            ' Refreshed before drawing, because MainWindow_xz and its helpers size arrays and
            ' loops from it.
            CurrentNoOfSections = cyraDex.Construction.CurrentReinforcment.NoOfSections
            Select Case eShowGraphic
                Case enumShowGraphic.exz
                    ' m_diagram must be ePaintMain_std before MainWindow_xz, or zdh returns 0 and
                    ' the lower envelope and lower bars collapse onto the upper level.
                    Me.Diagram = enumGraphics.ePaintMain_std
                    drawObjects.Clear()
                    Call MainWindow_xz(xwindow, zwindow, xstart, zstart, scale, drawObjects)

                Case enumShowGraphic.exy
                    Me.Diagram = enumGraphics.ePaintMain_xy
                    drawObjects.Clear()

                    Call MainWindow_xy(xwindow, zwindow, xstart, zstart, drawObjects)

            End Select
        End If
    End Sub

    ''' <summary>
    ''' Central dispatch for every diagram kind. Each branch clears drawObjects and Graph_list,
    ''' offsets the origin and calls its graph routine, and some branches then draw supports on the
    ''' graph's baseline. The printer branch picks the page kind from m_Lista instead of m_diagram.
    ''' </summary>
    Public Overloads Sub Create(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal xstart As Integer, ByVal zstart As Integer, ByVal scale As Single, ByVal drawObjects As List(Of clsDrawObject), Optional clipboard As Boolean = False)
        '
        'Denna rutin anropas via Printrutinen och via pixel repr. rutinen.
        ' I teknisk utrytning skapas en mainwindow grafik via CreateMain rutinen och där det efterfrågas en Printpage med en enskild
        'Grafik, t xstart  < xwindo /2* scale vilket innebär att pappersramen blir tom!.
        '
        'Some graphics have extreme dimensions as strength shear and moment or Fatigue.
        'The ambition is to concentrate the drawing on a half portrait. This is done by adjusting some of the sensitive objects like supports and legends.
        '***************************************************************************

        Dim zwindow85 As Integer = CInt(zwindow * 0.85)
        ' Baseline fractions of the window height. Example: zwindow 800 gives 680, 640, 440
        ' (zwindow05 is 55%), 400 (zwindow05_03 is 50%) and 320.
        Dim zwindow08 As Integer = CInt(zwindow * 0.8)
        Dim zwindow05 As Integer = CInt(zwindow * 0.55)
        Dim zwindow05_03 As Integer = CInt(zwindow * 0.5)
        Dim zwindow04 As Integer = CInt(zwindow * 0.4)

        If Valid(xwindow, zwindow) And Not cyraDex.Construction.CurrentReinforcment Is Nothing Then
            ' Sections are refreshed before drawing, and the geometry scale is then set to 94% of
            ' the width over the beam length. The main-window branches reset the scale to 90% in
            ' MainWindow_xz, and the printer branch resets it from ScaleLenght.
            CurrentNoOfSections = cyraDex.Construction.CurrentReinforcment.NoOfSections

            'Low and hight beam
            m_mainxyscalegeom = CSng(xwindow * 0.94 / cyraDex.Construction.CurrentReinforcment.Lengd)

            Dim ziy As Integer = CInt(cyraDex.Construction.Geometry.path.MaxHojd * m_mainxyscalegeom)
            Dim sektion As clsSection
            Dim konBetongtc As clsConcreteDesigner
            Dim xstart2 As Single
            Dim text As String


            Select Case m_diagram
                Case enumGraphics.ePaintMain_std
                    drawObjects.Clear()
                    ' Graph_list is cleared in every branch so that legends from an earlier
                    ' diagram never carry over; the force and shear setups rely on this.
                    Graph_list.Clear()

                    Call MainWindow_xz(xwindow, zwindow, xstart, zstart, scale, drawObjects)

                Case enumGraphics.ePaintMain_xy
                    drawObjects.Clear()
                    Graph_list.Clear()
                    Call MainWindow_xy(xwindow, zwindow, xstart, zstart, drawObjects)
                Case enumGraphics.eBendingDesignforces
                    drawObjects.Clear()
                    Graph_list.Clear()
                    ' A 2% left margin. Example: xwindow 1000 moves the start 20 units right.
                    xstart = CInt(xstart + xwindow * 0.02)
                    ' The graph baseline sits at 55% of the height, and supports are drawn on the
                    ' same baseline so they line up with the zero axis.
                    Call SectionForcesGraph(xwindow, zwindow, xstart, zstart + zwindow05, scale, m_mainxyscalegeom, drawObjects)
                    Call Supports(xstart, zstart + zwindow05, bhok:=False, xyscalegeom:=m_mainxyscalegeom, drawObjects:=drawObjects)
                Case enumGraphics.eBendingRequirement
                    drawObjects.Clear()
                    Graph_list.Clear()
                    xstart = CInt(xstart + xwindow * 0.02)
                    Call BendingReinforcementReqGraph(xwindow, zwindow, xstart, zstart + zwindow05, 0, scale, m_mainxyscalegeom, drawObjects)
                    Call Supports(xstart, zstart + zwindow05, bhok:=False, xyscalegeom:=m_mainxyscalegeom, drawObjects:=drawObjects)
                Case enumGraphics.eBendingReinforcement
                    drawObjects.Clear()
                    Graph_list.Clear()
                    xstart = CInt(xstart + xwindow * 0.02)
                    ' The specification curves and the bar drawing share the 50% baseline, so the
                    ' bars line up with the resisting curves.
                    Call BendingReinforcementSpecGraph(xwindow, zwindow, xstart, zstart + zwindow05_03, scale, m_mainxyscalegeom, drawObjects)
                    Call BendingReinforcementGraph(xwindow, zwindow, xstart, zstart + zwindow05_03, m_mainxyscalegeom, drawObjects)
                    Call Supports(xstart, zstart + zwindow05_03, bhok:=False, xyscalegeom:=m_mainxyscalegeom, drawObjects:=drawObjects)

                Case enumGraphics.eShearDesignForces
                    drawObjects.Clear()
                    Graph_list.Clear()
                    xstart = CInt(xstart + xwindow * 0.02)
                    Call ShearDesignGraph(xwindow, zwindow, xstart, zstart + zwindow05, scale, m_mainxyscalegeom, drawObjects)
                    Call Supports(xstart, zstart + zwindow05, bhok:=False, xyscalegeom:=m_mainxyscalegeom, drawObjects:=drawObjects)
                Case enumGraphics.eShearReinforcement
                    drawObjects.Clear()
                    Graph_list.Clear()
                    xstart = CInt(xstart + xwindow * 0.02)
                    ' The stirrup requirement graph uses the lower 80% baseline, and its supports
                    ' follow it.
                    Call StirrupsRequirementGraph(xwindow, zwindow, xstart, zstart + zwindow08, scale, m_mainxyscalegeom,
                                                  drawObjects)
                    Call Supports(xstart, zstart + zwindow08, bhok:=False, xyscalegeom:=m_mainxyscalegeom, drawObjects:=drawObjects)

                Case enumGraphics.eShearCapacity
                    drawObjects.Clear()
                    Graph_list.Clear()
                    xstart = CInt(xstart + xwindow * 0.02)
                    Call StirrupsCapacityGraph(xwindow, zwindow, xstart, zstart + zwindow05, scale, m_mainxyscalegeom, drawObjects)
                    Call Supports(xstart, zstart + zwindow05, bhok:=False, xyscalegeom:=m_mainxyscalegeom, drawObjects:=drawObjects)
                Case enumGraphics.eFatigueSst
                    drawObjects.Clear()
                    Graph_list.Clear()
                    ' The fatigue diagram places itself from zstart, with its baseline at 80% of
                    ' the height, and adds no supports.
                    Call GenDiagramUtmattningSst(xwindow, zwindow, xstart, zstart, scale, m_mainxyscalegeom, drawObjects)
                Case enumGraphics.eSection
                    drawObjects.Clear()
                    Graph_list.Clear()
                    ' The section is scaled to 80% of the window and centred: x at half the width,
                    ' z at half the height minus the section's zmitt.
                    sektion = cyraDex.Construction.Tvarsnitt
                    sektion.SetScale(CInt(0.8 * xwindow), CInt(0.8 * zwindow))
                    xstart = CInt(0.5 * xwindow)
                    zstart = CInt(0.5 * zwindow - sektion.zmitt())
                    Call cyraDex.Construction.Tvarsnitt.Graphics(xstart, zstart, drawObjects)
                    sektion = Nothing
                Case enumGraphics.eShowSection
                    drawObjects.Clear()
                    Graph_list.Clear()
                    konBetongtc = cyraDex.Construction
                    ' Same centring as eSection but for the actual section, with bars and stirrups
                    ' drawn at its own scale.
                    konBetongtc.ActualSection.SetScale(CInt(0.8 * xwindow), CInt(0.8 * zwindow))
                    xstart = CInt(0.5 * xwindow)
                    zstart = CInt(0.5 * zwindow - konBetongtc.ActualSection.zmitt())
                    konBetongtc.ActualSection.Graphics(xstart, zstart, drawObjects)
                    konBetongtc.DrawReinforcement.DrawBars(xstart, zstart, konBetongtc.ActualSection.xyscale, drawObjects)
                    ' Stirrups get the section height and web width in millimetres plus the top
                    ' and bottom bar areas, so they wrap the drawn bars.
                    konBetongtc.CurrentReinforcment.AsShear.DrawStirrups(CSng(konBetongtc.ActualSection.h.nummm),
                                                                         CSng(konBetongtc.ActualSection.bw.nummm),
                                                                         konBetongtc.AsTop,
                                                                         konBetongtc.AsBottom,
                                                                         xstart,
                                                                         zstart,
                                                                         konBetongtc.ActualSection.xyscale,
                                                                         drawObjects)
                    konBetongtc = Nothing
                Case enumGraphics.ePrinter
                    ' Printed pages scale 90% of the width over ScaleLenght. xstart2 adds the left
                    ' overhang HLeft plus a 5% margin. Example: xwindow 1000, ScaleLenght 25 and
                    ' HLeft 2 give scale 36 and xstart2 = 72 + 50 = 122.
                    m_mainxyscalegeom = CSng(xwindow * 0.9 / cyraDex.Construction.CurrentReinforcment.ScaleLenght())
                    xstart2 = CSng(cyraDex.Construction.CurrentReinforcment.HLeft * m_mainxyscalegeom + xwindow * 0.05)
                    drawObjects.Clear()
                    ' pageNumber is 1-based, so it must lie between 1 and m_Lista.Count or the
                    ' index throws.
                    Select Case m_Lista(pageNumber - 1)
                        Case enumGraphics.eBendingAmount_min
                            Graph_list.Clear()
                            ' Each printed page starts with its title from Rub; Graph_list is
                            ' cleared per page so legends do not pile up.
                            Call Rub(xwindow, zwindow, "Bending reinforcement min requirement", drawObjects)
                            Call BendingAmount(xwindow, zwindow, xstart, zstart, False, drawObjects)
                        Case enumGraphics.eBendingAmount_max
                            Graph_list.Clear()
                            Call Rub(xwindow, zwindow, "Bending reinforcement max requirement", drawObjects)
                            Call BendingAmount(xwindow, zwindow, xstart, zstart, True, drawObjects)
                        Case enumGraphics.eShearAmount
                            Graph_list.Clear()
                            Call Rub(xwindow, zwindow, "Shear reinforcement requirement", drawObjects)
                            Call ShearAmount(xwindow, zwindow, xstart, zstart, drawObjects)
                        Case enumGraphics.eBendingDesignforces
                            Graph_list.Clear()
                            Call Rub(xwindow, zwindow, "Bending designforces", drawObjects)
                            ' The printed force page draws the beam at 85% of the height, with
                            ' supports raised to the beam outline (bhok True), and the force graph
                            ' at 50%.
                            Call BeamGeometry(xwindow, zwindow, CInt(xstart2), zwindow85, scale, m_mainxyscalegeom, False, drawObjects)
                            Call Supports(CInt(xstart2), zwindow85, bhok:=True, xyscalegeom:=m_mainxyscalegeom, drawObjects:=drawObjects)
                            Call SectionForcesGraph(xwindow, zwindow, CInt(xstart2), zwindow05_03, scale, m_mainxyscalegeom, drawObjects)
                        Case enumGraphics.eBendingRequirement
                            Graph_list.Clear()
                            Call Rub(xwindow, zwindow, "Bending reinforcement requirement", drawObjects)
                            Call BendingReinforcementReqGraph(xwindow, zwindow, CInt(xstart2), zstart + zwindow05, 0, scale, m_mainxyscalegeom, drawObjects)
                            Call Supports(CInt(xstart2), zstart + zwindow05, bhok:=False, xyscalegeom:=m_mainxyscalegeom, drawObjects:=drawObjects)
                        Case enumGraphics.eBendingReinforcement
                            Graph_list.Clear()
                            Call Rub(xwindow, zwindow, "Bending reinforcement specification", drawObjects)
                            ' The weight text on this page is added in addition to the weight
                            ' legend row from BendingReinforcementSpecGraph.
                            Call weight(xwindow, zwindow, scale, drawObjects)
                            Call BendingReinforcementSpecGraph(xwindow, zwindow, CInt(xstart2), zwindow05_03, scale, m_mainxyscalegeom, drawObjects)
                            Call BendingReinforcementGraph(xwindow, zwindow, CInt(xstart2), zstart + zwindow05_03, m_mainxyscalegeom, drawObjects)
                            Call Supports(CInt(xstart2), zstart + zwindow05_03, bhok:=False, xyscalegeom:=m_mainxyscalegeom, drawObjects:=drawObjects)

                        Case enumGraphics.eShearDesignForces
                            Graph_list.Clear()
                            Call Rub(xwindow, zwindow, "Shear designforces", drawObjects)
                            Call ShearDesignGraph(xwindow, zwindow, CInt(xstart2), zstart + zwindow05, scale, m_mainxyscalegeom, drawObjects)
                            Call Supports(CInt(xstart2), zstart + zwindow05, bhok:=False, xyscalegeom:=m_mainxyscalegeom, drawObjects:=drawObjects)
                        Case enumGraphics.eShearReinforcement
                            Graph_list.Clear()
                            Call Rub(xwindow, zwindow, "Stirrups requirement", drawObjects)

                            Call StirrupsRequirementGraph(xwindow, zwindow, CInt(xstart2), zstart + zwindow08, scale, m_mainxyscalegeom,
                                                          drawObjects)
                            Call Supports(CInt(xstart2), zstart + zwindow08, bhok:=False, xyscalegeom:=m_mainxyscalegeom, drawObjects:=drawObjects)
                        Case enumGraphics.eShearCapacity
                            Graph_list.Clear()
                            Call Rub(xwindow, zwindow, "Stirrups capacity", drawObjects)
                            Call StirrupsCapacityGraph(xwindow, zwindow, CInt(xstart2), zstart + zwindow05, scale, m_mainxyscalegeom, drawObjects)
                            Call Supports(CInt(xstart2), zstart + zwindow05, bhok:=False, xyscalegeom:=m_mainxyscalegeom, drawObjects:=drawObjects)
                        Case enumGraphics.eFatigueSst
                            Graph_list.Clear()
                            Call Rub(xwindow, zwindow, "Fatigue", drawObjects)
                            Call GenDiagramUtmattningSst(xwindow, zwindow, CInt(xstart2), zstart, scale, m_mainxyscalegeom, drawObjects)

                    End Select
                Case Else
                    text = "Errror in routine Grahpics:Create case=" & m_diagram.ToString
                    ' An unhandled m_diagram only shows a critical message box; drawObjects keep
                    ' whatever they held.
                    MsgBox(text, MsgBoxStyle.Critical, "Concrete Designer Bridge")
            End Select
        End If
    End Sub

    Public Sub MainWindow_xz(ByVal xwindow As Integer, ByVal zwindow As Integer, _
                            ByVal xstart As Integer, ByVal zstart As Integer, _
                            ByVal scale As Single, ByVal drawObjects As List(Of clsDrawObject))
        ' The main elevation uses 90% of the width for the beam length, then adds a 5% left margin
        ' and centres the beam vertically.
        m_mainxyscalegeom = CSng(xwindow * 0.9 / cyraDex.Construction.CurrentReinforcment.Lengd)

        Dim ziy As Integer = CInt(cyraDex.Construction.Geometry.path.MaxHojd * m_mainxyscalegeom)
        xstart = CInt(xstart + xwindow * 0.05)
        ' Example: zwindow 600 and beam height ziy 54 give zstart 300 - 27 = 273.
        zstart = CInt(zstart + (zwindow * 0.5 - ziy / 2))

        'Draw beam
        BeamGeometry(xwindow, zwindow, xstart, zstart, scale, m_mainxyscalegeom, True, drawObjects)

        'Draw supports
        Supports(xstart, zstart, True, m_mainxyscalegeom, drawObjects)

        'Fatigue indicator
        MainWindowFatigue(xwindow, zwindow, xstart, zstart, m_mainxyscalegeom, drawObjects)

        ' Drawing order is beam, supports, fatigue marks, weight text, bending curves, bars,
        ' stirrups. The curve routine runs Bending_Reinforcement_Setup, which clears Graph_list,
        ' so this view needs no clearing of its own.
        weight(xwindow, zwindow, scale, drawObjects)
        BendingReinforcementReqGraphMain(xwindow, zwindow, xstart, zstart, scale, m_mainxyscalegeom, drawObjects)
        BendingReinforcementGraph(xwindow, zwindow, xstart, zstart, m_mainxyscalegeom, drawObjects)
        StirrupsGraph(xwindow, zwindow, xstart, zstart, m_mainxyscalegeom, drawObjects)

    End Sub

    ''' <summary>
    ''' Draws the beam: a grey closed outline from hok, a dimension line, a blue polyline of huk and
    ''' a red polyline of negated Nexc, all on the current line's sections. bAtBottom puts the
    ''' dimension line near the bottom of the window instead of on the beam top.
    ''' </summary>
    Private Sub BeamGeometry(ByVal xwindow As Integer, ByVal zwindow As Integer, _
                             ByVal xstart As Integer, ByVal zstart As Integer, _
                             ByVal scale As Single, ByVal xyscalegeom As Single, _
                             ByVal bAtBottom As Boolean, ByVal drawObjects As List(Of clsDrawObject))
        'Handles the geometry of beams
        'bAtBottom: True indicates That the beam Shoul be drawn from the - side,False from +side

        Dim drawObject As clsDrawObject
        Dim hokvalp(,) As Single
        Dim scrd As New List(Of Single)
        Dim huk As New List(Of Single)

        Dim koordnode As Short

        ' Indices 0 to CurrentNoOfSections + 3. Filling starts at index 1, and the last written
        ' index, CurrentNoOfSections + 3, is passed as the node count.
        ReDim hokvalp(1, CurrentNoOfSections + 3)
        ' Node 1 is the origin (0, 0), which starts the outline.
        koordnode = CShort(koordnode + 1)
        hokvalp(0, koordnode) = 0
        hokvalp(1, koordnode) = 0

        ' Points the geometry path at the current line so that each Load below reads that line's
        ' sections.
        cyraDex.Construction.Geometry.path.Line = cyraDex.Construction.CurrentReinforcment.Lines.current


        For i As Integer = 0 To CurrentNoOfSections - 1
            cyraDex.Construction.Geometry.path.Load(i)
            koordnode = CShort(koordnode + 1)
            ' One node per section: position along the beam and hok value.
            hokvalp(0, koordnode) = cyraDex.Construction.Geometry.path.scrd.num
            hokvalp(1, koordnode) = cyraDex.Construction.Geometry.path.hok.num

        Next i


        koordnode = CShort(koordnode + 1)
        ' After the loop the path still holds the last loaded section, so its position closes the
        ' outline back down to zero height.
        hokvalp(0, koordnode) = cyraDex.Construction.Geometry.path.scrd.num
        hokvalp(1, koordnode) = 0

        koordnode = CShort(koordnode + 1)
        ' Final node returns to the origin, closing the polygon. Example: 4 sections give nodes 1
        ' to 7.
        hokvalp(0, koordnode) = 0
        hokvalp(1, koordnode) = 0
        'Ritar balk fram på stege 2 i Figurlistan

        drawObject = Nothing
        drawObject = New clsDrawObject

        drawObject.xstartpaper = xstart
        drawObject.zstartpaper = zstart
        drawObject.Geometri(1, xyscalegeom, hokvalp, koordnode, False)

        drawObject.FillColour = enumFarg.eGrey
        drawObjects.Add(drawObject)

        'Ritar balkeN En MATTLINJE 
        drawObject = Nothing
        drawObject = New clsDrawObject
        drawObject.xstartpaper = xstart
        If bAtBottom Then
            ' At the bottom the line sits at 95% of the window height divided by scale,
            ' dimensioning the full length from zero.
            drawObject.zstartpaper = CInt(0.95 * zwindow / scale)
            drawObject.MattLinjexy(xyscalegeom, cyraDex.Construction.CurrentReinforcment.Lengd, 0, 0, False)
        Else
            ' Otherwise it is drawn on the beam top, raised by the full beam height.
            drawObject.zstartpaper = zstart
            drawObject.zstartgeom = cyraDex.Construction.Geometry.path.MaxHojd * xyscalegeom
            drawObject.MattLinjexy(xyscalegeom, cyraDex.Construction.CurrentReinforcment.Lengd, 0, 1, False)
        End If

        drawObjects.Add(drawObject)

        ' Lists are cleared before each polyline because both polylines reuse them.
        scrd.Clear()
        huk.Clear()
        Dim xbalk As Short
        For xbalk = 0 To CShort(CurrentNoOfSections - 1)
            cyraDex.Construction.Geometry.path.Load(xbalk)
            scrd.Add(cyraDex.Construction.Geometry.path.scrd.num)
            huk.Add(cyraDex.Construction.Geometry.path.huk.num)
        Next xbalk
        drawObject = Nothing
        drawObject = New clsDrawObject
        drawObject.xstartpaper = xstart
        drawObject.zstartpaper = zstart

        drawObject.PolyLinje(xyscalegeom, scrd, huk)
        drawObject.LineColour = enumFarg.eBlue
        drawObjects.Add(drawObject)

        scrd.Clear()
        huk.Clear()
        For xbalk = 0 To CShort(CurrentNoOfSections - 1)
            cyraDex.Construction.Geometry.path.Load(xbalk)
            scrd.Add(cyraDex.Construction.Geometry.path.scrd.num)
            huk.Add(-cyraDex.Construction.Geometry.path.Nexc.num)
        Next xbalk
        drawObject = Nothing
        drawObject = New clsDrawObject
        drawObject.xstartpaper = xstart
        drawObject.zstartpaper = zstart

        drawObject.LineColour = enumFarg.eRed
        drawObject.PolyLinje(xyscalegeom, scrd, huk)
        drawObjects.Add(drawObject)
    End Sub

    Private Sub MainWindowFatigue(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal xstart As Integer, ByVal zstart As Integer, _
                        ByVal xyscalegeom As Single, ByVal drawObjects As List(Of clsDrawObject))
        If cyraDex.Construction.Fatigue.StatusList.Count > 0 Then

            ' Same line selection as BeamGeometry, so the marks match the drawn outline.
            cyraDex.Construction.Geometry.path.Line = cyraDex.Construction.CurrentReinforcment.Lines.current


            cyraDex.Construction.Geometry.path.Load(0)
            Dim scrd As Single = cyraDex.Construction.Geometry.path.scrd.num

            Dim scrdn As Single
            Dim drawObject As clsDrawObject
            ' Starts at 1 because each mark needs the previous section's position. Example: 4
            ' sections give segments 0 to 2.
            For i As Integer = 1 To CurrentNoOfSections - 1
                cyraDex.Construction.Geometry.path.Load(i)
                If cyraDex.Construction.Fatigue.StatusList(i - 1).Count > 0 Then

                    scrdn = cyraDex.Construction.Geometry.path.scrd.num

                    drawObject = New clsDrawObject
                    With drawObject
                        ' The mark starts at the previous section's position on paper, and its
                        ' length is the distance to the current section, scaled.
                        .xstartpaper = CInt(xstart + scrd * xyscalegeom)
                        .zstartpaper = zstart - 5
                        .LineColour = enumFarg.eDeepPink
                        .LinjeTjocklek = enumLinjeTjocklek.egrov
                        .Id = CShort(i - 1)
                    End With
                    With drawObject
                        .Linje(xyscalegeom, scrdn - scrd)
                    End With
                    drawObjects.Add(drawObject)
                    scrd = scrdn

                End If
                ' The previous position moves to the current section on every pass, whether or not
                ' a mark was drawn.
                scrd = cyraDex.Construction.Geometry.path.scrd.num
            Next
        End If
    End Sub

    ''' <summary>
    ''' Draws a support symbol at each section flagged as a support, numbered 0, 1, 2 in the order
    ''' found along the beam. bhok lifts each symbol to the beam outline height at that section;
    ''' otherwise it sits on zstart.
    ''' </summary>
    Private Sub Supports(ByVal xstart As Integer, ByVal zstart As Integer, ByVal bhok As Boolean, ByVal xyscalegeom As Single, ByVal drawObjects As List(Of clsDrawObject))
        Dim nr As Integer = 0
        For i As Short = 0 To CShort(CurrentNoOfSections - 1)
            cyraDex.Construction.Geometry.path.Load(i)
            ' Load(i) is called first so the scrd and hok reads below refer to the support's
            ' section.
            If cyraDex.Construction.Geometry.path.isSupport(i) Then

                Dim drawObject As New clsDrawObject With {
                    .PixelPerPappersmm = Me.Pixelmm,
                    .xstartpaper = xstart,
                    .zstartpaper = zstart
                }

                With drawObject
                    .xstartgeom = CInt(xyscalegeom * cyraDex.Construction.Geometry.path.scrd.num)
                    If bhok Then
                        .zstartgeom = CInt(xyscalegeom * cyraDex.Construction.Geometry.path.hok.num)
                    End If
                    .Upplag(CShort(nr), "S")
                    nr = nr + 1
                    drawObjects.Add(drawObject)
                End With
            End If
        Next
    End Sub
    ''' <summary>
    ''' Right-aligned rebar weight text at the right edge. It sits one text height above the top,
    ''' with the text height shrinking as scale grows. Example: scale 2 gives height 6.
    ''' </summary>
    Private Sub weight(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal scale As Single, ByVal drawObjects As List(Of clsDrawObject))
        'Print rutin 
        Dim drawObject As New clsDrawObject
        Dim HojdTekst As Single
        HojdTekst = 12 / scale
        With drawObject
            .xstartpaper = CInt(xwindow / scale)
            .zstartpaper = CInt(-HojdTekst)
            .TextSize = CShort(HojdTekst)
            .AlignHorizontalText = enumAlignHorizontalText.eRight
            .text = "Rebars weight=" & cyraDex.Construction.CurrentReinforcment.AsBending.BendingList.Weight.ToString("0") & " kg"
            drawObjects.Add(drawObject)
        End With

    End Sub

#End Region

#Region "Ramstreken"
    ''' <summary>
    ''' Adds the paper frame, the x axis, and the lower and upper z axes when the scale asks for
    ''' them. Each z axis is a separate object that carries its own tick count and length from
    ''' Skala.
    ''' </summary>
    Private Sub Frame_and_axel(ByVal xwindow As Integer, ByVal zwindow As Integer, _
                               ByVal xstart As Integer, ByVal zstart As Integer, _
                               ByVal xyscalegeom As Single, ByVal DiagramTyp As enumDiagramTyp, ByVal Skala As clsSkalan, _
                               ByVal drawObjects As List(Of clsDrawObject))
        'Handles the gegment borders
        Dim drawObject As clsDrawObject
        Dim drawObject2 As clsDrawObject 'Needs to draw  Xaxel and MinMaxZaxel in the same object becasue position changes as rescaling
        'so the code for painting the segment outline is separated from the paining  (of scaling).
        drawObject = New clsDrawObject
        drawObject.xwindow = xwindow
        drawObject.PixelPerPappersmm = Pixelmm
        drawObject.PappersRam(xwindow, zwindow)
        drawObjects.Add(drawObject)
        drawObjects.Add(Xaxel(xwindow, xstart, zstart, xyscalegeom))
        ' MinAxel and MaxAxel decide whether the negative and positive halves get a labelled axis.
        If Skala.MinAxel Then
            drawObject2 = New clsDrawObject
            drawObject2.PixelPerPappersmm = Pixelmm
            drawObject2.xwindow = xwindow
            drawObject2.xstartpaper = xstart
            drawObject2.zstartpaper = zstart
            drawObject2.LineColour = enumFarg.eBlack
            drawObject2.TextSize = TextSizeAxel
            drawObject2.DiagramTyp = DiagramTyp
            drawObject = drawObject2
            drawObject.Zaxel(Skala.Skala, CShort(Skala.TicMin), Skala.LengdMin)
            drawObjects.Add(drawObject)
        End If
        If Skala.MaxAxel Then
            drawObject2 = New clsDrawObject
            drawObject2.PixelPerPappersmm = Pixelmm
            drawObject2.xwindow = xwindow
            drawObject2.xstartpaper = xstart
            drawObject2.zstartpaper = zstart
            drawObject2.LineColour = enumFarg.eBlack
            drawObject2.TextSize = TextSizeAxel
            drawObject2.DiagramTyp = DiagramTyp
            drawObject = drawObject2
            drawObject.Zaxel(Skala.Skala, CShort(Skala.TicMax), Skala.LengdMax)
            drawObjects.Add(drawObject)
        End If
    End Sub
    ''' <summary>
    ''' Adds one legend row per Graph_list entry, stepping the row index so entries stack. Both the
    ''' start position and the text size are divided by scale. Example: xwindow 1000 at scale 2
    ''' starts at 400 with text size 5, and the top sits at 2% of the window height.
    ''' </summary>
    Private Sub Legend(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal scale As Single, ByVal drawObjects As List(Of clsDrawObject))
        'Handles the legends text
        Dim drawObject As clsDrawObject
        Dim legendHeight As Single
        Dim legendStart As Single
        Dim Stepp As Integer
        Dim legentTop As Double
        legendHeight = 10 / scale
        legendStart = CInt(xwindow - 200) / scale
        legentTop = zwindow * 0.02

        For Each kvp As KeyValuePair(Of enumGraphDiagram, Legend_desc) In Graph_list

            drawObject = New clsDrawObject With {
                .PixelPerPappersmm = Me.Pixelmm,
                .xstartpaper = CInt(legendStart),
                .zstartpaper = CInt(legentTop),
                .TextSize = CShort(legendHeight),
                .LineColour = kvp.Value.eFarg
            }
            With drawObject
                ' Stepp starts at 0, so the first entry is row 0.
                .Legend(CShort(Stepp), kvp.Value.desc)
                Stepp = Stepp + 1
                drawObjects.Add(drawObject)
            End With
        Next kvp

    End Sub

    ''' <summary>
    ''' Fatigue stress page. For each fatigue line it draws four stress curves for the min case and
    ''' four for the max case on one baseline at 80% of the window height. It then adds the x axis,
    ''' frame, z axes and a fixed legend.
    ''' </summary>
    Private Sub GenDiagramUtmattningSst(ByVal xwindow As Integer, ByVal zwindow As Integer, ByVal xstart As Integer, ByVal zstart As Integer, _
                                         ByVal scale As Single, ByVal xyscalegeom As Single, ByVal drawObjects As List(Of clsDrawObject))
        Dim drawObject As clsDrawObject
        Dim Skala As New clsSkalan
        Dim scrd As New List(Of Single)

        Dim amount As New List(Of Single)
        Dim zstart2 As Single
        ' Example: zwindow 800 puts the baseline 640 below zstart.
        zstart2 = zstart + zwindow * 0.8
        Dim sst_max(0) As Single

        Dim kant As enumKant
        Dim lambda_s As Single = cyraDex.Construction.Fatigue.Lambda_s_span.num

        sst_max(0) = cyraDex.Construction.Fatigue.GetMaxSst
        Skala.DiagramTyp = enumDiagramTyp.ez
        ' A one-value scale sized to the largest steel stress, over the full window height.
        Skala.SetSkala(zwindow, 1, sst_max)

        Dim sst As Single
        Dim text As String
        Dim kurvor As Integer
        Dim typ As enumEnvelope
        For Each lineno As Integer In cyraDex.Construction.CurrentReinforcment.Lines.Fatigue
            ' typ goes up by one after each pass, and the loop stops once its numeric value
            ' exceeds 1.
            typ = enumEnvelope.min
            Do
                'Värde_max    
                scrd.Clear()
                amount.Clear()

                ' KurvaSst is shared state on Fatigue: it must be set before each GetPunkterSst
                ' call, because it selects which curve the next call returns.
                cyraDex.Construction.Fatigue.KurvaSst = enumKurvaSst.eMaxDeltaFst
                ' This curve sets no LineColour, so it keeps whatever default a new clsDrawObject
                ' has.
                cyraDex.Construction.Fatigue.GetPunkterSst(lineno, CurrentNoOfSections, typ, sst, scrd, amount)
                drawObject = New clsDrawObject
                With drawObject
                    .PixelPerPappersmm = Pixelmm
                    .xwindow = xwindow
                    .xstartpaper = xstart
                    .zstartpaper = CInt(zstart2)
                    .LinjeTjocklek = enumLinjeTjocklek.etjock
                    .Diagram(enumDiagramTyp.ez, xyscalegeom, Skala.Skala, scrd, amount)
                    drawObjects.Add(drawObject)
                End With

                'Kurva Sst1 + Sst2

                scrd.Clear()
                amount.Clear()

                cyraDex.Construction.Fatigue.KurvaSst = enumKurvaSst.eSst1
                cyraDex.Construction.Fatigue.GetPunkterSst(lineno, CurrentNoOfSections, typ, sst, scrd, amount)
                drawObject = New clsDrawObject
                With drawObject
                    .PixelPerPappersmm = Pixelmm
                    .xwindow = xwindow
                    .xstartpaper = xstart
                    .zstartpaper = CInt(zstart2)
                    .LinjeTjocklek = enumLinjeTjocklek.etjock
                    ' The Sst1 and Sst2 curves are blue for the min case and green for the max
                    ' case; the legend lists these as top and bottom.
                    If typ = enumEnvelope.min Then
                        .LineColour = enumFarg.eBlue
                    Else
                        .LineColour = enumFarg.eGreen
                    End If
                    'Kurva_max
                    .Diagram(enumDiagramTyp.ez, xyscalegeom, Skala.Skala, scrd, amount)
                    drawObjects.Add(drawObject)
                End With
                'Kurva Sst1 ökas med lasstinvet till Sst2
                scrd.Clear()
                amount.Clear()

                cyraDex.Construction.Fatigue.KurvaSst = enumKurvaSst.eSst2

                cyraDex.Construction.Fatigue.GetPunkterSst(lineno, CurrentNoOfSections, typ, sst, scrd, amount)
                drawObject = New clsDrawObject
                With drawObject
                    .PixelPerPappersmm = Pixelmm
                    .xwindow = xwindow
                    .xstartpaper = xstart
                    .zstartpaper = CInt(zstart2)
                    .LinjeTjocklek = enumLinjeTjocklek.etjock
                    If typ = enumEnvelope.min Then
                        .LineColour = enumFarg.eBlue
                    Else
                        .LineColour = enumFarg.eGreen
                    End If
                    'Kurva_max
                    .Diagram(enumDiagramTyp.ez, xyscalegeom, Skala.Skala, scrd, amount)
                    drawObjects.Add(drawObject)
                End With
                'Kurv eSigma,st - fyk

                scrd.Clear()
                amount.Clear()
                ' The delta curve is red in both cases.
                cyraDex.Construction.Fatigue.KurvaSst = enumKurvaSst.eDeltaSst
                cyraDex.Construction.Fatigue.GetPunkterSst(lineno, CurrentNoOfSections, typ, sst, scrd, amount)
                drawObject = New clsDrawObject
                With drawObject
                    .PixelPerPappersmm = Pixelmm
                    .xwindow = xwindow
                    .xstartpaper = xstart
                    .zstartpaper = CInt(zstart2)
                    .LinjeTjocklek = enumLinjeTjocklek.etjock
                    .LineColour = enumFarg.eRed
                    .Diagram(enumDiagramTyp.ez, xyscalegeom, Skala.Skala, scrd, amount)
                    drawObjects.Add(drawObject)
                End With

                ' Stepping typ after the four curves ends the min pass and starts the max pass.
                typ = CType(typ + 1, enumEnvelope)
            Loop Until CInt(typ) > 1 'min and max, resulting in two diagramms
        Next

        'Draws X Axel

        drawObjects.Add(Xaxel(xwindow, xstart, CInt(zstart2), xyscalegeom))

        drawObject = New clsDrawObject
        With drawObject
            .PixelPerPappersmm = Pixelmm
            .xwindow = xwindow
            .PappersRam(xwindow, zwindow)
            drawObjects.Add(drawObject)
        End With

        If Skala.MinAxel Then
            drawObject = New clsDrawObject
            With drawObject
                .PixelPerPappersmm = Pixelmm
                .xwindow = xwindow
                .xstartpaper = xstart
                .zstartpaper = CInt(zstart2)
                .LineColour = enumFarg.eBlack
                .TextSize = TextSizeAxel
                .Zaxel(Skala.Skala, CShort(Skala.TicMin), Skala.LengdMin)
                drawObjects.Add(drawObject)
            End With

        End If
        If Skala.MaxAxel = True Then
            drawObject = New clsDrawObject
            With drawObject
                .PixelPerPappersmm = Pixelmm
                .xwindow = xwindow
                .xstartpaper = xstart
                .zstartpaper = CInt(zstart2)
                .LineColour = enumFarg.eBlack
                .TextSize = TextSizeAxel
                .Zaxel(Skala.Skala, CShort(Skala.TicMax), Skala.LengdMax)
                drawObjects.Add(drawObject)
            End With
        End If

        'Legend

        text = ""
        ' Label for legend row 2, the red delta curve.
        text = "delta Sigma,st"
        Dim legendHeight As Single
        Dim legendStart As Single
        Dim legendtop As Double

        legendHeight = 12 / scale
        legendStart = CInt(xwindow - 150) / scale
        legendtop = zwindow * 0.03


        ' The fixed legend rows are blue top, green bottom, red delta and black fst. Its position
        ' uses 150/scale from the right edge, unlike the 200 in Legend.
        For kurvor = 0 To 4


            drawObject = Nothing
            drawObject = New clsDrawObject
            With drawObject
                .PixelPerPappersmm = Pixelmm
                .xwindow = xwindow
                .xstartpaper = CInt(legendStart)
                .zstartpaper = CInt(legendtop)
                .TextSize = CShort(legendHeight)
                Select Case kurvor
                    Case 0
                        .LineColour = enumFarg.eBlue
                        .Legend(CShort(kurvor), "Sigma,st top")

                    Case 1
                        .LineColour = enumFarg.eGreen
                        .Legend(CShort(kurvor), "Sigma,st bottom")

                    Case 2
                        .LineColour = enumFarg.eRed
                        .Legend(CShort(kurvor), text)
                    Case 3
                        .LineColour = enumFarg.eBlack
                        .Legend(CShort(kurvor), "fst")
                    Case 4
                End Select
                drawObjects.Add(drawObject)
            End With

        Next kurvor

    End Sub

    ''' <summary>
    ''' Builds the x axis in whole length units. The length is rounded, and the tick count is the
    ''' length capped at 11. Example: Lengd 23.6 gives 24 with 11 ticks; Lengd 7.4 gives 7 with 7
    ''' ticks.
    ''' </summary>
    Private Function Xaxel(ByVal xwindow As Integer, ByVal xstart As Integer, ByVal zstart As Integer, ByVal xyscalegeom As Single) As clsDrawObject
        Dim drawObject As New clsDrawObject
        Dim xax As Integer
        Dim ticLangd As Integer
        With drawObject
            .PixelPerPappersmm = Pixelmm
            .xwindow = xwindow
            .xstartpaper = xstart
            .zstartpaper = zstart
            .LineColour = enumFarg.eBlack
            xax = CInt(Math.Round(cyraDex.Construction.CurrentReinforcment.Lengd(), 0))
            ticLangd = Math.Min(xax, 11)
            .Xaxel(xyscalegeom, xax, CShort(ticLangd), xax, "[m]")
        End With
        Return drawObject
    End Function


#End Region

#Region "Settings"

    Private Sub GetSettings()
        ' Each flag maps to one setting name.
        ifPlane.Value = My.Settings.Graph_Plane
        ifBendingAmount_min.Value = My.Settings.BendingAmount_min
        ifBendingAmount_max.Value = My.Settings.BendingAmount_max
        ifShearAmount.Value = My.Settings.ShearAmount

        ifULS_Force_MEd.Value = My.Settings.Graph_ULS_MEd
        ifULS_Force_NEd.Value = My.Settings.Graph_ULS_NEd
        ifSLS_Force_MEd.Value = My.Settings.Graph_SLS_MEd
        ifSLS_Force_NEd.Value = My.Settings.Graph_SLS_NED

        ifULS_As_Requirement.Value = My.Settings.BendingDemand
        ifULS_BendingSpecification.Value = My.Settings.BendingSpecification
        ifULS_AsCalc_Curves.Value = My.Settings.BendingCurves
        ifULS_As_ActingCurves.Value = My.Settings.ULSBendingActingCurves
        ifSLS_AsCalc_Curves.Value = My.Settings.SLSBendingCurves
        isAs_Resisting_Curve.Value = My.Settings.BendingCoverCurve
        ifShowAso.Value = My.Settings.ShowAso

        ifULS_ShearDesignForces.Value = My.Settings.ULSShear
        ifULS_Shear_Curves.Value = My.Settings.ULSShearCurves

        ifULS_Asw_Requirement.Value = My.Settings.ULSShearDemand
        isULS_Asw_CoverCurve.Value = My.Settings.ShearCoverCurve

        ifFatigueSst.Value = My.Settings.FatigueSst

    End Sub

    Private Sub SetSettings()
        ' Writes the flags back under the same names GetSettings reads, then Save persists them
        ' for the next instance.
        My.Settings.Graph_Plane = ifPlane.Value
        My.Settings.BendingAmount_min = ifBendingAmount_min.Value
        My.Settings.BendingAmount_max = ifBendingAmount_max.Value
        My.Settings.ShearAmount = ifShearAmount.Value

        My.Settings.Graph_ULS_MEd = ifULS_Force_MEd.Value
        My.Settings.Graph_ULS_NEd = ifULS_Force_NEd.Value
        My.Settings.Graph_SLS_MEd = ifSLS_Force_MEd.Value
        My.Settings.Graph_SLS_NED = ifSLS_Force_NEd.Value

        My.Settings.BendingDemand = ifULS_As_Requirement.Value
        My.Settings.BendingSpecification = ifULS_BendingSpecification.Value
        My.Settings.BendingCurves = ifULS_AsCalc_Curves.Value
        My.Settings.ULSBendingActingCurves = ifULS_As_ActingCurves.Value
        My.Settings.SLSBendingCurves = ifSLS_AsCalc_Curves.Value
        My.Settings.BendingCoverCurve = isAs_Resisting_Curve.Value
        My.Settings.ShowAso = ifShowAso.Value

        My.Settings.ULSShear = ifULS_ShearDesignForces.Value
        My.Settings.ULSShearCurves = ifULS_Shear_Curves.Value
        My.Settings.ULSShearDemand = ifULS_Asw_Requirement.Value
        My.Settings.ShearCoverCurve = isULS_Asw_CoverCurve.Value

        My.Settings.FatigueSst = ifFatigueSst.Value
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Plan view of the structure, coloured by reinforcement demand. It draws shapes and line
    ''' numbers, the bending or shear amounts chosen by ViewReinforcement, a colour legend with a
    ''' frame, and last the selected current line.
    ''' </summary>
    Private Sub MainWindow_xy(ByVal xwindow As Integer, ByVal zwindow As Integer,
                           ByVal xstart As Integer, ByVal zstart As Integer, ByVal drawObjects As List(Of clsDrawObject))
        Dim drawObject As clsDrawObject

        Dim xyScale As Single
        ' The plan uses its own scale from Shapes, independent of m_mainxyscalegeom.
        xyScale = cyraDex.Construction.Geometry.Shapes.Scale(xwindow, zwindow)

        cyraDex.Construction.Geometry.Shapes.Draw(xwindow, zwindow, xstart, zstart, xyScale, drawObjects)
        cyraDex.Construction.Geometry.linno(xwindow, zwindow, xstart, zstart, xyScale, drawObjects)
        Select Case cyraDex.Construction.Geometry.Shapes.ViewReinforcement
            Case enumViewReinforcement.Bending
                ' The title joins the active envelope flags with " / ". Example: ULS max and SLS
                ' min give "Bending reinforcement ULS max / SLS min requirement". With none
                ' active, the Nothing string concatenates as empty.
                Dim title_value_max As String = Nothing
                If cyraDex.Construction.Geometry.ifULSBendingMax.Value Then
                    title_value_max = "ULS max"
                End If
                If cyraDex.Construction.Geometry.ifULSBendingMin.Value Then
                    If Not title_value_max = Nothing Then title_value_max = title_value_max & " / "
                    title_value_max = title_value_max & "ULS min"
                End If
                If cyraDex.Construction.Geometry.ifSLSCrackWidthmax.Value Then
                    If Not title_value_max = Nothing Then title_value_max = title_value_max & " / "
                    title_value_max = title_value_max & "SLS max"
                End If
                If cyraDex.Construction.Geometry.ifSLSCrackWidthmin.Value Then
                    If Not title_value_max = Nothing Then title_value_max = title_value_max & " / "
                    title_value_max = title_value_max & "SLS min"
                End If
                Rub_xy(xwindow, zwindow, xstart, zstart, "Bending reinforcement " & title_value_max & " requirement", drawObjects)
                ' as_init runs before amount_as so the bending colour state is rebuilt for this
                ' drawing.
                cyraDex.Construction.Geometry.as_init()
                cyraDex.Construction.Geometry.amount_as(cyraDex.Construction.ULSBending.AsCalc, cyraDex.Construction.SLSCrackWidth.AsCalc, xwindow, zwindow, xstart, zstart, xyScale, drawObjects)
            Case enumViewReinforcement.Shear
                Dim title_value_max As String = Nothing
                Rub_xy(xwindow, zwindow, xstart, zstart, "Shear reinforcement requirement", drawObjects)
                cyraDex.Construction.Geometry.asv_init()
                cyraDex.Construction.Geometry.amount_asv(cyraDex.Construction.ShearBuffer, xwindow, zwindow, xstart, zstart, xyScale, drawObjects)
        End Select
        With cyraDex.Construction.Geometry
            Dim amount As Single = 0
            Dim legend_txt As String = Nothing
            ' Each legend row spans from the previous row's upper limit to Legend(i), starting at
            ' 0. Example: Legend [500, 1000] gives "0000-0500 mm2" and "0500-1000 mm2".
            For i As Integer = 0 To (.Colourmap.Count - 1)
                drawObject = Nothing
                drawObject = New clsDrawObject With {
                    .PixelPerPappersmm = Pixelmm,
                    .xwindow = xwindow,
                    .xstartpaper = CInt(xstart + xwindow * 0.85),
                    .zstartpaper = CInt(zstart + zwindow * 0.02)
                }
                legend_txt = amount.ToString("0000") & "-" & .Legend(i).ToString("0000") & " mm2"
                drawObject.Legend(CShort(i), legend_txt)
                amount = .Legend(i)
                drawObject.LineColour = .Colourmap(i)
                drawObjects.Add(drawObject)

            Next
            drawObject = Nothing
            drawObject = New clsDrawObject
            drawObject.PixelPerPappersmm = Pixelmm
            drawObject.xwindow = xwindow
            drawObject.xstartpaper = CInt(xstart + xwindow * 0.85)
            drawObject.zstartpaper = CInt(zstart + zwindow * 0.02)
            drawObject.LineColour = enumFarg.eBlack
            ' The frame object gets the last row index and text so it encloses all the rows above.
            drawObject.LegendRam(CShort(.Colourmap.Count - 1), legend_txt)
            drawObjects.Add(drawObject)
        End With

        cyraDex.Construction.Geometry.path_selected(xwindow, zwindow, xstart, zstart, xyScale,
                                                   cyraDex.Construction.CurrentReinforcment.Lines.current,
                                                   drawObjects)
    End Sub

    ''' <summary>
    ''' Centred title 20 units below the top edge of the drawing area.
    ''' </summary>
    Private Sub Rub_xy(ByVal xwindow As Integer, ByVal zwindow As Integer, _
                    ByVal xstart As Integer, ByVal zstart As Integer, _
                    ByVal text As String, ByVal drawObjects As List(Of clsDrawObject))

        Dim drawObject As New clsDrawObject
        With drawObject
            .zstartpaper = CInt(zstart + 20)
            .xstartpaper = CInt(xstart + 0.5 * xwindow)
            .AlignHorizontalText = enumAlignHorizontalText.eCenter
            .text = text
            drawObjects.Add(drawObject)
        End With
    End Sub

    ''' <summary>
    ''' Printed plan page of bending demand. bMax picks the max or min envelope in the amount_as
    ''' overload; otherwise it matches the bending branch of MainWindow_xy, including the range
    ''' legend and the selected-line overlay.
    ''' </summary>
    Private Sub BendingAmount(ByVal xwindow As Integer, ByVal zwindow As Integer, _
                           ByVal xstart As Integer, ByVal zstart As Integer, ByVal bMax As Boolean, ByVal drawObjects As List(Of clsDrawObject))

        Dim drawObject As clsDrawObject

        Dim xyscale As Single
        xyscale = cyraDex.Construction.Geometry.Shapes.Scale(xwindow, zwindow)

        cyraDex.Construction.Geometry.Shapes.Draw(xwindow, zwindow, xstart, zstart, xyscale, drawObjects)
        cyraDex.Construction.Geometry.linno(xwindow, zwindow, xstart, zstart, xyscale, drawObjects)

        cyraDex.Construction.Geometry.as_init()
        ' Both ULS and SLS AsCalc results are passed, so the colouring can draw on either.
        cyraDex.Construction.Geometry.amount_as(cyraDex.Construction.ULSBending.AsCalc, cyraDex.Construction.SLSCrackWidth.AsCalc,
                                               bMax,
                                               xwindow, zwindow, xstart, zstart, xyscale, drawObjects)

        With cyraDex.Construction.Geometry
            Dim amount As Single = 0
            Dim legend_txt As String = Nothing
            For i As Integer = 0 To (.Colourmap.Count - 1)
                drawObject = Nothing
                drawObject = New clsDrawObject With {
                    .PixelPerPappersmm = Pixelmm,
                    .xwindow = xwindow,
                    .xstartpaper = CInt(xstart + xwindow * 0.85),
                    .zstartpaper = CInt(zstart + zwindow * 0.02)
                }
                legend_txt = amount.ToString("0000") & "-" & .Legend(i).ToString("0000") & " mm2"
                drawObject.Legend(CShort(i), legend_txt)
                amount = .Legend(i)
                drawObject.LineColour = .Colourmap(i)
                drawObjects.Add(drawObject)

            Next
            drawObject = Nothing
            drawObject = New clsDrawObject
            drawObject.PixelPerPappersmm = Pixelmm
            drawObject.xwindow = xwindow
            drawObject.xstartpaper = CInt(xstart + xwindow * 0.85)
            drawObject.zstartpaper = CInt(zstart + zwindow * 0.02)
            drawObject.LineColour = enumFarg.eBlack
            drawObject.LegendRam(CShort(.Colourmap.Count - 1), legend_txt)
            drawObjects.Add(drawObject)
        End With

        cyraDex.Construction.Geometry.path_selected(xwindow, zwindow, xstart, zstart, xyscale,
                                                   cyraDex.Construction.CurrentReinforcment.Lines.current,
                                                   drawObjects)

    End Sub

    ''' <summary>
    ''' Printed plan page of shear demand, matching the shear branch of MainWindow_xy. Its title
    ''' comes from Rub in Create rather than Rub_xy.
    ''' </summary>
    Private Sub ShearAmount(ByVal xwindow As Integer, ByVal zwindow As Integer, _
                           ByVal xstart As Integer, ByVal zstart As Integer, ByVal drawObjects As List(Of clsDrawObject))

        Dim drawObject As clsDrawObject

        Dim xyScale As Single
        xyScale = cyraDex.Construction.Geometry.Shapes.Scale(xwindow, zwindow)

        cyraDex.Construction.Geometry.Shapes.Draw(xwindow, zwindow, xstart, zstart, xyScale, drawObjects)

        cyraDex.Construction.Geometry.linno(xwindow, zwindow, xstart, zstart, xyScale, drawObjects)
        cyraDex.Construction.Geometry.asv_init()


        ' asv_init runs first so the shear colour state is rebuilt before amounts are coloured.
        cyraDex.Construction.Geometry.amount_asv(cyraDex.Construction.ShearBuffer, xwindow, zwindow, xstart, zstart, xyScale, drawObjects)

        With cyraDex.Construction.Geometry
            Dim amount As Single = 0
            Dim legend_txt As String = Nothing
            For i As Integer = 0 To (.Colourmap.Count - 1)
                drawObject = Nothing
                drawObject = New clsDrawObject With {
                    .PixelPerPappersmm = Pixelmm,
                    .xwindow = xwindow,
                    .xstartpaper = CInt(xstart + xwindow * 0.85),
                    .zstartpaper = CInt(zstart + zwindow * 0.02)
                }
                legend_txt = amount.ToString("0000") & "-" & .Legend(i).ToString("0000") & " mm2"
                drawObject.Legend(CShort(i), legend_txt)
                amount = .Legend(i)
                drawObject.LineColour = .Colourmap(i)
                drawObjects.Add(drawObject)

            Next
            drawObject = Nothing
            drawObject = New clsDrawObject
            drawObject.PixelPerPappersmm = Pixelmm
            drawObject.xwindow = xwindow
            drawObject.xstartpaper = CInt(xstart + xwindow * 0.85)
            drawObject.zstartpaper = CInt(zstart + zwindow * 0.02)
            drawObject.LineColour = enumFarg.eBlack
            drawObject.LegendRam(CShort(.Colourmap.Count - 1), legend_txt)
            drawObjects.Add(drawObject)
        End With

        cyraDex.Construction.Geometry.path_selected(xwindow, zwindow, xstart, zstart, xyScale,
                                                   cyraDex.Construction.CurrentReinforcment.Lines.current,
                                                   drawObjects)

    End Sub




#End Region
End Class
