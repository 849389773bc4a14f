''' <summary>
''' Names two construction choices; ePelare is 0, the default value, and eBalkPelare is 1.
''' </summary>
Public Enum enumKonstruktion
    ePelare = 0
    eBalkPelare = 1
End Enum
