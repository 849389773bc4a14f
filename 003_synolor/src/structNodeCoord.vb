
''' <summary>
''' Stores a node's integer label with its x, y and z coordinates in double precision.
''' </summary>
Public Structure structNodeCoord
    Dim Label As Integer
    Dim XCoord As Double
    Dim YCoord As Double
    Dim ZCoord As Double
End Structure
