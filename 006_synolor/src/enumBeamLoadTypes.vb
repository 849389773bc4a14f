''' <summary>
''' Names the five load types a beam's loads can come from.
''' </summary>
Public Enum enumBeamLoadTypes
    RoofBeam
    FloorBeam
    Bridge
    Travers
    SnowLocal
End Enum
