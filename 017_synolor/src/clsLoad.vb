Public Class clsLoad
    Inherits clsLoad_base

    Private LoadType As New clsLoadType
    Private comb As clsLoadComb
    Public Comblist As New clsLoadCombFile
    Public ForceList As New clsForceFile
    Public YtlastList As New clsYtLastList

    ''' <summary>
    ''' This clears the force list and the combination list (New clsLoadCombFile fills it with
    ''' defaults), so the one ULS combination is number 1, which the statics read. That combination
    ''' puts factor 1.0 on dead weight, installations and floor load.
    ''' </summary>
    Public Sub Initiera()
        Floor.Delning.num = 1
        Roof.Delning.num = 1
        clsForceFile_bas.List.Clear()
        clsLoadCombFile.Clear()

        comb = New clsLoadComb(clsLoadComb.enumType.ULS, "Brott, Nyttiglast huvudlast)", 9)
        comb.Add(clsLoadType.enumStandard.eDeadweight, 1.0, True)
        comb.Add(clsLoadType.enumStandard.eInstallations, 1.0, True)
        comb.Add(clsLoadType.enumStandard.eFloorLoad, 1.0, True)
        clsLoadCombFile.list.Add(comb)
    End Sub

    Public Overrides Sub SetIndataParam()
        Call MyBase.SetIndataParam()
        Call YtlastList.SetIndataParam()
    End Sub
    Public Overrides Sub GetIndataParam()
        Call MyBase.GetIndataParam()
        Call YtlastList.GetIndataParam()
        Call Modifierad()
    End Sub
    Public Overrides Function Modifierad() As Boolean
        Return MyBase.Modifierad() Or YtlastList.Modifierad()
    End Function
    ''' <summary>
    ''' Returns False and saves nothing when neither the base data nor the area loads changed.
    ''' </summary>
    Public Overrides Function Modifierad_SetIndataParam() As Boolean
        If Modifierad() Then
            Call SetIndataParam()
            Return True
        End If
    End Function
    ''' <summary>
    ''' Load types other than roof and floor beams generate nothing.
    ''' </summary>
    Public Sub GenerateLoad(ByVal Antalx As Integer, ByVal Antaly As Integer)

        Select Case BeamLoadTypes
            Case enumBeamLoadTypes.RoofBeam
                YtlastList.GenYtLasterRoof(Roof, Antalx, Antaly)

            Case enumBeamLoadTypes.FloorBeam
                YtlastList.GenYtLasterFloor(Floor, Antalx, Antaly)

        End Select


    End Sub

End Class
