''' <summary>
''' Two construction choices with explicit values, ePelare being zero.
''' </summary>
Public Enum enumKonstruktion
    ePelare = 0
    eBalkPelare = 1
End Enum
