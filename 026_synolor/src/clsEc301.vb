''' <summary>
''' Holds the state of one construction: the analysis object, input data, current steel profile,
''' section-force list, log and fire data, which the rest of the program reaches through
''' cyraDex.Construction. Initialize must run first, because ec3 is created only there and the
''' current profile is picked there. SetIndataParam and GetIndataParam copy the input, profile and
''' section forces to and from the parameter store. CheckModifierad pushes them out, refreshes the
''' fire values from the profile and reruns the calculation.
''' </summary>
Public Class clsEc301
    Public ec3 As clsEc3_Analys
    Public Material As clsMaterial = New clsMaterial

    Public Bolt As clsBolt = New clsBolt
    Public SectionForce As clsSectionForceList = New clsSectionForceList
    Public log As clsEc_Log = New clsEc_Log
    Public Calculate As clsCalc = New clsCalc
    Public Graphics As clsGraphics = New clsGraphics
    Public InputData As clsSteelInputData = New clsSteelInputData
    Public Section As clsSteelProfile
    Public Fire As clsFire = New clsFire
    ''' <summary>
    ''' Count reported by the section-force list; the report receives it as the number of sections.
    ''' </summary>
    Public ReadOnly Property AntalSnitt As Integer
        Get
            Return CInt(SectionForce.Antal)
        End Get
    End Property

    Public Sub SetIndataParam()
        InputData.SetIndataParam()
        clsSteelProfileList.Instance.SetIndataParam(InputData.id, Section)
        SectionForce.SetIndataParam()
    End Sub
    Public Sub GetIndataParam()
        InputData.Lky.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lkx, 0, 0)
        InputData.Lkz.num = cyraDex.InputParam.GetIndataParamSingle(enumInPar.eTvarsnitt_rad_Lky, 0, 0)
        InputData.GetIndataParam()
        Section = clsSteelProfileList.Instance.GetProfileWithIndataParam(InputData.id)
        SectionForce.GetIndataParam()
    End Sub

    Public Function CheckModifierad() As Boolean
        CheckModifierad = True
        SetIndataParam()

        ' Area_mm2 times 1e-6 gives m², so 5380 mm² becomes 0.00538. The fire values are refreshed
        ' here so they follow a profile chosen after Initialize.
        Fire.fireSteel4251.V = CSng(Section.Area_mm2 * 0.000001)
        Fire.fireSteel4251.Am = Section.F_m2m

        Calculate.Calc()
        Return CheckModifierad
    End Function

    Public Sub Initialize()
        ec3 = New clsEc3_Analys

        InputData.Konstruktion = enumKonstruktion.ePelare
        Section = clsSteelProfileList.Instance.GetCurrentProfile()

        Fire.fireSteel4251.V = CSng(Section.Area_mm2 * 0.000001)
        Fire.fireSteel4251.Am = Section.F_m2m

        InputData.Knacklangd.Value = True
    End Sub
    Public Sub Calc()
        Calculate.Calc()
    End Sub

    Public Sub Report()
        Calculate.Report()
    End Sub
    Public Function GetProfile(recNr As Integer) As clsSteelProfile
        cyraDex.Construction.Section = clsSteelProfileList.Instance.GetProfileAndSetCurrent(recNr)
        Return cyraDex.Construction.Section
    End Function

End Class
