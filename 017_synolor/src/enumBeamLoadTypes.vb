''' <summary>
''' Roof or floor load of the slab (clsLoad_base.BeamLoadTypes). The same enum as in
''' 006_synolor/src/ConfigurationsFiler.vb, which declares it beside enums that clash here.
''' </summary>
Public Enum enumBeamLoadTypes
    RoofBeam
    FloorBeam
    Bridge
    Travers
    SnowLocal
End Enum
