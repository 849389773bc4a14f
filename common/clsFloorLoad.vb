''' <summary>
''' Floor (bjälklag) loads of a frame: self-weight and imposed load in kN/m², the frame spacing
''' that turns them into line loads on the floor bars, and the installations hung from the roof
''' (kN/m²) with a point load (kN) at the middle of the floor.
''' </summary>
Public Class clsFloorLoad
    Public Delning As New clsFlyttal(0, 99.9, "#0.00", 5)
    Public Egentyngd As New clsFlyttal(0, 99.9, "#0.00", 0)
    Public Q As New clsFlyttal(0, 99.9, "#0.00", 0)
    Public Installation As New clsFlyttal(0, 99.9, "#0.00", 0)
    Public InstPunktLast As New clsFlyttal(0, 999.9, "##0.00", 0)

    Public Sub SetIndataParam()
        With cyraDex.InputParam
            .SetIndataParamSingle(enumInPar.eBalk_Delning_Bjalklag, Delning.num, 0, 0)
            .SetIndataParamSingle(enumInPar.eLast_Egenvikt_Vikt_Bjalklag, Egentyngd.num, 0, 0)
            .SetIndataParamSingle(enumInPar.eLast_Nyttig_Bjalklag, Q.num, 0, 0)
            .SetIndataParamSingle(enumInPar.eLast_Installation, Installation.num, 0, 0)
            .SetIndataParamSingle(enumInPar.eLast_Installation_Punktlast, InstPunktLast.num, 0, 0)
        End With
    End Sub
    Public Sub GetIndataParam()
        With cyraDex.InputParam
            If .GetOmIndataDefinierat(enumInPar.eBalk_Delning_Bjalklag) Then Delning.num = .GetIndataParamSingle(enumInPar.eBalk_Delning_Bjalklag, 0, 0)
            Egentyngd.num = .GetIndataParamSingle(enumInPar.eLast_Egenvikt_Vikt_Bjalklag, 0, 0)
            Q.num = .GetIndataParamSingle(enumInPar.eLast_Nyttig_Bjalklag, 0, 0)
            Installation.num = .GetIndataParamSingle(enumInPar.eLast_Installation, 0, 0)
            InstPunktLast.num = .GetIndataParamSingle(enumInPar.eLast_Installation_Punktlast, 0, 0)
        End With
        Modifierad()
    End Sub
    ''' <summary>Read-and-reset of every field's flag (Or, so each is reset).</summary>
    Public Function Modifierad() As Boolean
        Return Delning.Modifierad Or Egentyngd.Modifierad Or Q.Modifierad Or Installation.Modifierad Or InstPunktLast.Modifierad
    End Function
    Public Function Modifierad_SetIndataParam() As Boolean
        Modifierad_SetIndataParam = Modifierad()
        If Modifierad_SetIndataParam Then SetIndataParam()
    End Function
End Class
