''' <summary>
''' A value type; an unset typ is Nothing, not an empty string.
''' </summary>
Public Structure structForcKrd
    Dim xkrd As Single
    Dim typ As String ' Last combination
End Structure
