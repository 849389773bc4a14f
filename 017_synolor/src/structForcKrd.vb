''' <summary>
''' Pairs a Single, xkrd, with a String, typ; assignment copies both, and typ starts as Nothing.
''' </summary>
Public Structure structForcKrd
    Public xkrd As Single
    Public typ As String
End Structure
