''' <summary>
''' Lists two language choices, En as 0, the default, and Sv as 1.
''' </summary>
Public Enum enumLanguage
    En = 0
    Sv = 1
End Enum
