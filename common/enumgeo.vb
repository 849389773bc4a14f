''' <summary>
''' The id a geometry draw object is given (clsDrawObject.Geometri): eYta, the section's area.
''' </summary>
Public Enum enumgeo
    eYta
End Enum
