''' <summary>
''' Three members take 0 to 2; e355 is 0 here but 2 in enumPlatKvalite.
''' </summary>
Public Enum enumSkruvKvalite
    e355 = 0
    e8_8 = 1
    e10_9 = 2
End Enum
