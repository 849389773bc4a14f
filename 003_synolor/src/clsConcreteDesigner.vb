''' <summary>
''' Concrete member designer working along a path of sections. It keeps a length and a section
''' count, sizes the geometry path and the four force sets (ULS bending, ULS shear, SLS crack width,
''' SLS crack control) to that count, and recalculates when input changes. CheckModifierad is the
''' central step: it works out what changed, pushes input parameters to each group and then calls
''' calc. Reading input or a result file always ends with a forced CheckModifierad(True).
''' OldAntalsnitt records the section count the data were last sized for.
''' </summary>
Public Class clsConcreteDesigner
    Inherits clsConcreteDesigner_bas

#Region "Public variables"
    Public omKrafterBrott As New clsCheckJN
    Public omSLSCrackControl As New clsCheckJN
    Public omSLSCrackWidth As New clsCheckJN
    Public omKrafterSkjuv As New clsCheckJN
    Public omGeometri As New clsCheckJN

    Public Length As New clsFlyttal(1.0, 999.99!, "###.00", 10)
    Public NoOfSections As New clsHelTal(2, 100, 3)
#End Region
    ' Modul
#Region "public Variables"
    ''' <summary>
    ''' Section count the path and force data are currently sized for; initialize compares
    ''' NoOfSections against it to decide between growing and rebuilding.
    ''' </summary>
    Private OldAntalsnitt As Integer = 3
#End Region
    'Modul
    Public Sub New()
        MyBase.New(enumPathType.eULSBending)
        Geometry.path.SetAndGetIndataParam = True
        ULSBending.Force.SetAndGetIndataParam = True
        ULSShear.Force.SetAndGetIndataParam = True
        SLSCrackControl.Force.SetAndGetIndataParam = True
        SLSCrackWidth.Force.SetAndGetIndataParam = True
        ' Sizes the geometry path and all four force sets for the starting section count before
        ' any reinforcement exists.
        InitData(NoOfSections.num)

        ' Starts with one line (index 0) and one reinforcement set, which becomes current with id
        ' 0; CheckModifierad treats id -1 as having no current reinforcement and skips
        ' calculation.
        clsLines.Count = 1
        CurrentReinforcment = New clsReinforcment(0, DimConcreteULS)
        ListOfReinforcement.Clear()

        ListOfReinforcement.Add(CurrentReinforcment)

        CurrentReinforcmentid = 0
        Alllines = New List(Of Integer) From {0}

        CurrentReinforcment.Init(Alllines, Length.num)
        Graphics.ifFatigueSst.Value = False
    End Sub
#Region "Initiera data Modul"
    Sub initialize()
        ' An unchanged count does nothing. A larger count appends sections through AddData. A
        ' smaller count goes through InitData, which calls Clear before reinitialising everything.
        If OldAntalsnitt = NoOfSections.num Then Exit Sub
        If OldAntalsnitt < NoOfSections.num Then
            AddData(NoOfSections.num)
        Else
            InitData(NoOfSections.num)
        End If
        OldAntalsnitt = NoOfSections.num
    End Sub
    Sub InitData(ByVal AntalSnitt As Integer)


        Clear()
        Geometry.path.initialize(AntalSnitt, Length.num)

        ULSBending.Force.initialize(AntalSnitt)
        ULSShear.Force.initialize(AntalSnitt)
        SLSCrackWidth.Force.initialize(AntalSnitt)
        SLSCrackControl.Force.initialize(AntalSnitt)
    End Sub
    Sub AddData(ByVal AntalSnitt As Integer)


        Geometry.path.Add(AntalSnitt, Length.num)
        ULSBending.Force.Add(AntalSnitt)
        ULSShear.Force.Add(AntalSnitt)
        SLSCrackWidth.Force.Add(AntalSnitt)
        SLSCrackControl.Force.Add(AntalSnitt)
    End Sub

#End Region
#Region "Beräkning brottgränstjärt böj-,normal-, och tvärkraft."
    'Modul
    'Beräknar alla ULS böjning och tvärkraft omslutningskurvor.
    'Kontroll sker även av böjning/tvärkontroll.
    'Beräkning av beteckning samt area för slakarmering utförs.
    'Även kontroll av minsta vinkelandel samt vinkeln på tryck- resp draglänkarna sker.
    '**********************************************************************************************
    Protected Overrides Function calc(Optional bForceCalc As Boolean = False) As Boolean
        ' Calculation needs a reinforcement list and at least one line; otherwise it returns
        ' False, which CheckModifierad stores as m_bValid.
        If IsNothing(ListOfReinforcement) = False And clsLines.Count > 0 Then

            SetCommonCalcParameters()
            ' The envelope calculations run only when CheckModifierad flagged a reinforcement
            ' recalc or a forced calc. ULSBending must run first because SLSCrackWidth and
            ' ULSShear take its results as input.
            If m_bReCalcULSandSLSReinforcement Or bForceCalc Then
                ULSBending.Calc()
                SLSCrackWidth.Calc(ULSBending, SLSCrackControl)
                ShearBuffer.bShearResultant = False
                ULSShear.Calc(Alllines, ULSBending, ShearBuffer)
            End If
            With CurrentReinforcment

                ' Bending reinforcement is regenerated first because the shear and crack-control
                ' steps below read .AsBending.CalcActual. The shear dimension list is resized to
                ' the current section count before the shear calculation fills it.
                .GenAsBending()
                .ShearBuffer.bShearResultant = .ifShearResultant.Value
                .ShearDimList.init(.NoOfSections)
                .ShearBuffer.bShearResultant = .ifShearResultant.Value
                ULSShear.Calc(.Lines.ULSShear, .NoOfSections, .AsBending.CalcActual, .AsShear, .ShearBuffer, .ShearDimList)

                SLSCrackControl.Calc(.Lines.SLSBending, .NoOfSections, .AsBending.CalcActual)

            End With


            calc = True
        Else
            calc = False
        End If
    End Function

    Public Overrides Sub GetResultFile(Optional ByVal szFilePath As String = Nothing)
        ReadResultFile(szFilePath)
        Length.num = Geometry.path.maxscrd(0)
        NoOfSections.num = Geometry.path.Count(0)
        OldAntalsnitt = NoOfSections.num
        omKrafterSkjuv.Value = ULSShear.Force.Valid()
        CheckModifierad(True)
    End Sub
    Public Overrides Function CheckModifierad(Optional ByVal bForceCalc As Boolean = False) As Boolean

        If CurrentReinforcmentid = -1 Then
            Return False
        End If
        OkMiljo.SetIndataParam()
        UkMiljo.SetIndataParam()
        ' A forced call pushes every input group and returns True. Otherwise VB's Or evaluates
        ' every Modifierad_SetIndataParam call, so each group is checked. Any change to geometry,
        ' material, parameters or ULS/SLS forces, or a force-reduction change, triggers the full
        ' ULS/SLS recalc. Crack control, fatigue or reinforcement changes only make the function
        ' return True.
        If bForceCalc Then
            Tvarsnitt.SetIndataParam()
            Geometry.SetIndataParam()
            BetongMaterial.SetIndataParam()
            Parametrar.SetIndataParam()
            AntalJarnPerLager.SetIndataParam()
            ULSBending.Force.SetIndataParam()
            ULSShear.Force.SetIndataParam()
            SLSCrackWidth.SetIndataParam()
            SLSCrackControl.SetIndataParam()

            CheckModifierad = True
        Else

            m_bReCalcULSandSLSReinforcement = (Tvarsnitt.Modifierad_SetIndataParam Or Geometry.Modifierad_SetIndataParam Or BetongMaterial.Modifierad_SetIndataParam Or Parametrar.Modifierad_SetIndataParam Or _
                AntalJarnPerLager.Modifierad_SetIndataParam Or ULSBending.Force.Modifierad_SetIndataParam Or ULSShear.Force.Modifierad_SetIndataParam Or SLSCrackWidth.Modifierad_SetIndataParam Or ForceReductionCheck())


            CheckModifierad = (SLSCrackControl.Modifierad_SetIndataParam Or _
                Fatigue.Modifierad_SetIndataParam Or m_bReCalcULSandSLSReinforcement)
            If CurrentReinforcment.Modifierad() Then CheckModifierad = True


        End If

        ' Every reinforcement set pushes its input, whether or not it changed.
        For Each R As clsReinforcment In ListOfReinforcement
            With (R)
                .SetIndataParam()

            End With
        Next


        ' Calculates only when forced or when something changed; the result is kept as m_bValid.
        If bForceCalc Or CheckModifierad Then
            m_bValid = calc(bForceCalc)
        End If

    End Function
#End Region

#Region "Läsa beräkningsfilen"

    Public Overrides Sub GetIndataParam(Optional ByVal szFilePath As String = Nothing)
        ' With a result file (dropped onto the input file) the base reads its forces and geometry,
        ' then the stored groups.
        If szFilePath <> Nothing Then
            MyBase.GetIndataParam(szFilePath)
            Length.num = Geometry.path.maxscrd(0)
            NoOfSections.num = Geometry.path.Count(0)
            OldAntalsnitt = NoOfSections.num
            omKrafterSkjuv.Value = ULSShear.Force.Valid()
            Return
        End If
        ' Order matters here. The path is read before ForceReduction so its list matches the
        ' path's section count. Section count and length are then taken from the path before the
        ' forces are read.
        Clear()
        Geometry.Clear()
        GetIndataParamStd()
        ' modul

        Geometry.path.GetIndataParam()
        ForceReduction.CreateList(0, Geometry.path.Count(0))
        ForceReduction.GetIndataParam()
        NoOfSections.num = Geometry.path.NoOfSections
        OldAntalsnitt = NoOfSections.num
        Length.num = Geometry.path.maxscrd(0)


        ULSBending.Force.GetIndataParam()
        ULSShear.Force.GetIndataParam()

        CurrentReinforcment.GetIndataParam()

        ' When no separate shear forces were given, the shear set reuses the bending section
        ' forces, and the flag records that shear forces were absent.
        If ULSShear.Force.Valid() = False Then
            ULSShear.Force.SetSectionForces(ULSBending.Force.GetSectionForceList)
            omKrafterSkjuv.Value = False
        Else
            omKrafterSkjuv.Value = True
        End If
        SLSCrackControl.Force.GetIndataParam()
        omSLSCrackControl.Value = SLSCrackControl.Force.Valid()
        SLSCrackWidth.Force.GetIndataParam()
        omSLSCrackWidth.Value = SLSCrackWidth.Force.Valid()

        If CurrentReinforcment.Lines.current = -1 Then
            Alllines = New List(Of Integer) From {0}
            CurrentReinforcment.Init(Alllines)
        End If
        ' The forced check pushes all input and recomputes the results.
        CheckModifierad(True)
    End Sub


#End Region

End Class
