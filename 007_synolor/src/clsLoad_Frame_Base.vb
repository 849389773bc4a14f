''' <summary>
''' Holds the shared load inputs for a frame (roof, floor, forces, node forces, combinations, safety
''' class and load type) plus the fixed factors that clsLoad uses to build combinations.
''' SetIndataParam and GetIndataParam pass the components to or from the input parameters in the
''' same fixed order. The Modifierad methods combine the components' own change checks with
''' non-short-circuit Or, so every component is evaluated.
''' </summary>
Public Class clsLoad_Frame_Base

    Public Roof As clsRoofLoad
    Public Floor As clsFloorLoad
    Public ForceList As New clsForceFile
    Public NodeForceList As New clsNodeForceFile
    Public Comblist As New clsLoadCombFile
    Public SafetyClass As clsLoadSafetyClass
    Public Platttjocklek As clsFlyttal
    Public Pagjutning As clsFlyttal
    Public Tunghet As clsFlyttal

    Friend mqSnow As Single
    Friend mqWind As Single
    Friend mQEd As Single
    Friend mGEd As Single
    Friend LoadType As New clsLoadType()        'Nodlast och stanglaster

    ''' <summary>
    ''' These fixed factors are shared with derived classes; clsLoad multiplies them with
    ''' SafetyClass.Gammad, e.g. Gamma_G × Xi = 1.35 × 0.89 = 1.2015.
    ''' </summary>
    Friend Const Gamma_G As Double = 1.35
    Friend Const Gamma_Q1 As Double = 1.5
    Friend Const Gamma_OverheadCrane As Double = 1.35
    Friend Const Xi As Double = 0.89
    Friend Const FloorLoad_psi0 As Double = 0.7
    Friend Const FloorLoad_psi1 As Double = 0.5
    Friend Const FloorLoad_psi2 As Double = 0.3
    Friend Const OverheadCrane_psi0 As Double = 0.8
    Friend Const OverheadCrane_psi1 As Double = 0.7
    Friend Const OverheadCrane_psi2 As Double = 0.3

    ''' <summary>
    ''' Creates every component and gives the three clsFlyttal inputs their ranges and defaults. It
    ''' also sets clsForce_bas.UseStangPek through the class name, a shared setting that affects all
    ''' force objects, not just this instance's.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        Roof = New clsRoofLoad
        Floor = New clsFloorLoad
        SafetyClass = New clsLoadSafetyClass
        Platttjocklek = New clsFlyttal
        Pagjutning = New clsFlyttal
        Tunghet = New clsFlyttal
        'Do not load distribution for a single force
        '(e.g. do not distribute a point load on purlin)
        clsForce_bas.UseStangPek = True
        'Set min max values
        Platttjocklek.MinTal = 0.1
        Platttjocklek.MaxTal = 1.99
        Platttjocklek.FormatTal = "###0"
        Platttjocklek.num = 0.25
        Pagjutning.MinTal = 0.0
        Pagjutning.MaxTal = 1.99
        Pagjutning.FormatTal = "###0"
        Pagjutning.num = 0.05
        Tunghet.MinTal = 5.0
        Tunghet.MaxTal = 30.0
        Tunghet.FormatTal = "##0.0"
        Tunghet.num = 24.0

    End Sub

    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

    Public Function CalcTyngd() As Single
        ' With the defaults: (0.25 + 0.05) × 24.0 = 7.2.
        CalcTyngd = (Platttjocklek.num + Pagjutning.num) * Tunghet.num
    End Function

    Public Overridable Function Qtot() As Single
        Qtot = mGEd + mQEd
    End Function

    Public Overridable Function qEd2() As Single
        qEd2 = mQEd
    End Function

    Public Overridable Function qSnow() As Single
        qSnow = mqSnow
    End Function

    Public Overridable Function qWind() As Single
        qWind = mqWind
    End Function

    Public Overridable Sub SetIndataParam()

        Roof.SetIndataParam()
        Floor.SetIndataParam()
        ForceList.SetIndataParam()
        NodeForceList.SetIndataparam()
        Comblist.SetIndataParam()
        SafetyClass.SetIndataParam()
        LoadType.SetIndataParam()

    End Sub

    Public Overridable Sub GetIndataParam()

        Roof.GetIndataParam()
        Floor.GetIndataParam()
        ForceList.GetIndataParam()
        NodeForceList.GetIndataparam()
        Comblist.GetIndataParam()
        SafetyClass.GetIndataParam()
        LoadType.GetIndataParam()

        ' The result is discarded. The call runs each component's Modifierad check once after
        ' loading, which resets the flag in any component that clears its flag when read.
        Modifierad()

    End Sub

    Public Overridable Function Modifierad() As Boolean

        Modifierad = Roof.Modifierad() Or
                     Floor.Modifierad() Or
                     ForceList.Modifierad Or
                     NodeForceList.Modifierad Or
                     Comblist.Modifierad() Or
                     SafetyClass.Modifierad() Or
                     LoadType.Modifierad
    End Function

    Public Function Modifierad_SetIndataParam() As Boolean
        ' Or runs every component's Modifierad_SetIndataParam, so each modified component writes
        ' its data even after an earlier one has returned True; LoadType is not part of this
        ' chain.
        Return Roof.Modifierad_SetIndataParam() Or Floor.Modifierad_SetIndataParam() Or
        ForceList.Modifierad_SetIndataParam() Or NodeForceList.Modifierad_SetIndataParam() Or
        Comblist.Modifierad_SetIndataParam() Or SafetyClass.Modifierad_SetIndataParam()
    End Function

End Class
