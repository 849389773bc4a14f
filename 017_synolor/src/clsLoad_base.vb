''' <summary>
''' The area-load base of the slab: roof or floor (BeamLoadTypes) with their loads, which
''' GenerateLoad turns into the area load over the grid, and the safety class that dlgTakLaster
''' shows. omGenerateLoad is set by Modifierad when the roof, the floor or the load type changed.
''' </summary>
Public Class clsLoad_base
    Public Roof As New clsRoofLoad
    Public Floor As New clsFloorLoad
    Public SafetyClass As New clsLoadSafetyClass
    Public omGenerateLoad As Boolean

    Private m_eBeamLoadTypes As enumBeamLoadTypes = enumBeamLoadTypes.RoofBeam
    Private m_bTypModifierad As Boolean

    Public Property BeamLoadTypes() As enumBeamLoadTypes
        Get
            Return m_eBeamLoadTypes
        End Get
        Set(ByVal value As enumBeamLoadTypes)
            If value <> m_eBeamLoadTypes Then m_bTypModifierad = True
            m_eBeamLoadTypes = value
        End Set
    End Property

    Public Overridable Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eBalk_Lasttyp, BeamLoadTypes, 0, 0)
        Roof.SetIndataParam()
        Floor.SetIndataParam()
        SafetyClass.SetIndataParam()
    End Sub

    Public Overridable Sub GetIndataParam()
        BeamLoadTypes = CType(cyraDex.InputParam.GetIndataParamInteger(enumInPar.eBalk_Lasttyp, 0, 0), enumBeamLoadTypes)
        Roof.GetIndataParam()
        Floor.GetIndataParam()
        SafetyClass.GetIndataParam()
    End Sub

    ''' <summary>Read-and-reset (Or, so every part is reset); also sets omGenerateLoad.</summary>
    Public Overridable Function Modifierad() As Boolean
        omGenerateLoad = Roof.Modifierad() Or Floor.Modifierad() Or m_bTypModifierad
        m_bTypModifierad = False
        Return SafetyClass.Modifierad() Or omGenerateLoad
    End Function

    Public Overridable Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then SetIndataParam()
    End Function
End Class
