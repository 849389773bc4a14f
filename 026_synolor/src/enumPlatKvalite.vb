''' <summary>
''' Three members take 0 to 2; e355 is 2 here but 0 in enumSkruvKvalite.
''' </summary>
Public Enum enumPlatKvalite
    e235 = 0
    e275 = 1
    e355 = 2
End Enum
