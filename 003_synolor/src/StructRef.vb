''' <summary>
''' Holds a description string together with a single-precision x coordinate.
''' </summary>
Public Structure structRef
    Dim desc As String
    Dim x As Single
End Structure
