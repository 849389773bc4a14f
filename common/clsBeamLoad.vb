''' <summary>
''' The loads of the continuous beam (Construction.Load): whether it carries a roof or a floor
''' (BeamLoadTypes) and their loads. Surface loads (kN/m²) act on the beam times the spacing
''' Delning (m) between the beams; the beam's own weight Beamweight is in kN/m. kdef is the
''' creep factor of the section, which the final deflection is combined with.
''' </summary>
Public Class clsBeamLoad
    ''' <summary>The load types the program offers in dlgGrunddata.</summary>
    Public Shared Lasttyper() As enumBeamLoadTypes = {enumBeamLoadTypes.RoofBeam, enumBeamLoadTypes.FloorBeam}
    Public BeamLoadTypes As enumBeamLoadTypes = enumBeamLoadTypes.RoofBeam
    Public kdef As Single
    Public Roof As New clsBeamRoofLoad
    Public Floor As New clsBeamFloorLoad
    ''' <summary>The loads of a column carried by the beam (Pelarlaster); not part of the statics.</summary>
    Public Column As New clsColumnLoad
    Private m_eBeamLoadTypes As enumBeamLoadTypes = enumBeamLoadTypes.RoofBeam

    ''' <summary>Read-and-reset of every input (Or, so that each is reset).</summary>
    Public Function Modifierad() As Boolean
        Dim b As Boolean = BeamLoadTypes <> m_eBeamLoadTypes
        m_eBeamLoadTypes = BeamLoadTypes
        Return Roof.Modifierad() Or Floor.Modifierad() Or b
    End Function

    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamInteger(enumInPar.eBalk_Lasttyp, BeamLoadTypes, 0, 0)
        Roof.SetIndataParam()
        Floor.SetIndataParam()
    End Sub

    Public Sub GetIndataParam()
        If cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eBalk_Lasttyp) Then
            BeamLoadTypes = CType(cyraDex.InputParam.GetIndataParamInteger(enumInPar.eBalk_Lasttyp, 0, 0), enumBeamLoadTypes)
        End If
        Roof.GetIndataParam()
        Floor.GetIndataParam()
    End Sub

    ''' <summary>f gets the value of key e when the input file has it.</summary>
    Friend Shared Sub Hamta(ByVal f As clsFlyttal, ByVal e As enumInPar)
        If cyraDex.InputParam.GetOmIndataDefinierat(e) Then f.num = cyraDex.InputParam.GetIndataParamSingle(e, 0, 0)
    End Sub
End Class

''' <summary>
''' A roof beam: roof self-weight (kN/m²), the beam's weight (kN/m), snow (clsSnowLoad) and wind
''' suction (clsWindLoad) on the roof between the beams.
''' </summary>
Public Class clsBeamRoofLoad
    Public Delning As New clsFlyttal(0, 99.9, "#0.00", 1.2)
    Public Egentyngd As New clsFlyttal(0, 99.9, "#0.00", 0.4)
    Public Beamweight As New clsFlyttal(0, 9.9, "#0.00", 0.1)
    Public Snow As New clsSnowLoad
    Public Wind As New clsWindLoad

    Public Sub New()
        Snow.Finns.Value = True
        Snow.Modifierad()
    End Sub

    ''' <summary>
    ''' cpe,10 of a flat roof with sharp eaves, zone H (SS-EN 1991-1-4 table 7.2): the suction on
    ''' the roof between the edge zones.
    ''' </summary>
    Public Function CpeSug() As Single
        Return -0.7!
    End Function

    Public Function Modifierad() As Boolean
        Return Delning.Modifierad Or Egentyngd.Modifierad Or Beamweight.Modifierad Or Snow.Modifierad Or Wind.Modifierad
    End Function

    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBalk_Delning_Tak, Delning.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Egenvikt_Vikt_Tak, Egentyngd.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Egenvikt_Balk, Beamweight.num, 0, 0)
        Snow.SetIndataParam()
        Wind.SetIndataParam()
    End Sub

    Public Sub GetIndataParam()
        clsBeamLoad.Hamta(Delning, enumInPar.eBalk_Delning_Tak)
        clsBeamLoad.Hamta(Egentyngd, enumInPar.eLast_Egenvikt_Vikt_Tak)
        clsBeamLoad.Hamta(Beamweight, enumInPar.eLast_Egenvikt_Balk)
        If cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eLast_Tak_Sno_Finns) Then Snow.GetIndataParam()
        If cyraDex.InputParam.GetOmIndataDefinierat(enumInPar.eLast_Vind_Finns) Then Wind.GetIndataParam()
    End Sub
End Class

''' <summary>
''' A floor beam: floor self-weight (kN/m²), the beam's weight (kN/m) and the imposed load of the
''' floor (nyttig last, kN/m²) in a free part, placed span by span where it acts worst, and a
''' bound part on every span.
''' </summary>
Public Class clsBeamFloorLoad
    Public Delning As New clsFlyttal(0, 99.9, "#0.00", 0.6)
    Public Egentyngd As New clsFlyttal(0, 99.9, "#0.00", 0.1)
    Public Beamweight As New clsFlyttal(0, 9.9, "#0.00", 0.1)
    Public Nyttig As New clsFlyttal(0, 99.9, "#0.00", 1.5)
    Public NyttigBunden As New clsFlyttal(0, 99.9, "#0.00", 0.5)

    ''' <summary>psi factors of the imposed load of dwellings, category A (EKS, SS-EN 1990 table A1.1).</summary>
    Public Function psi0() As Single
        Return 0.7!
    End Function
    Public Function psi2() As Single
        Return 0.3!
    End Function

    Public Function Modifierad() As Boolean
        Return Delning.Modifierad Or Egentyngd.Modifierad Or Beamweight.Modifierad Or Nyttig.Modifierad Or NyttigBunden.Modifierad
    End Function

    Public Sub SetIndataParam()
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eBalk_Delning_Bjalklag, Delning.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Egenvikt_Vikt_Bjalklag, Egentyngd.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Egenvikt_Balk_Bjalklag, Beamweight.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Nyttig_Bjalklag, Nyttig.num, 0, 0)
        cyraDex.InputParam.SetIndataParamSingle(enumInPar.eLast_Nyttig_Bunden_Bjalklag, NyttigBunden.num, 0, 0)
    End Sub

    Public Sub GetIndataParam()
        clsBeamLoad.Hamta(Delning, enumInPar.eBalk_Delning_Bjalklag)
        clsBeamLoad.Hamta(Egentyngd, enumInPar.eLast_Egenvikt_Vikt_Bjalklag)
        clsBeamLoad.Hamta(Beamweight, enumInPar.eLast_Egenvikt_Balk_Bjalklag)
        clsBeamLoad.Hamta(Nyttig, enumInPar.eLast_Nyttig_Bjalklag)
        clsBeamLoad.Hamta(NyttigBunden, enumInPar.eLast_Nyttig_Bunden_Bjalklag)
    End Sub
End Class

''' <summary>The column loads of dlgColumnLoad: wall and column weights, spacing, buckling lengths, wind.</summary>
Public Class clsColumnLoad
    Public Forces As New clsColumnForces
    Public Delning As New clsFlyttal(0, 99.9, "#0.00")
    Public Egentyngd As New clsFlyttal(0, 99.9, "#0.00")
    Public Beamweight As New clsFlyttal(0, 99.9, "#0.00")
    Public Lkx As New clsFlyttal(0, 99.9, "#0.00")
    Public Lky As New clsFlyttal(0, 99.9, "#0.00")
    Public Wind As New clsWindLoad
End Class

''' <summary>The normal force of the column (kN) in the serviceability, ultimate and accidental states.</summary>
Public Class clsColumnForces
    Public NEd_SLS As New clsFlyttal(-9999.9, 9999.9, "###0.0")
    Public NEd_ULS As New clsFlyttal(-9999.9, 9999.9, "###0.0")
    Public NEd_Accident As New clsFlyttal(-9999.9, 9999.9, "###0.0")
End Class
