''' <summary>
''' The id a stirrup-zone draw object is given (clsDrawObject.Geometri, clsAsShear): the beam
''' corner top right.
''' </summary>
Public Enum enumBeamcorner
    eBeamcornerTR
End Enum
