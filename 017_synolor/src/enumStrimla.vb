''' <summary>
''' Five members zero to four; eFriande is 2 here but 7 in enumNodeType.
''' </summary>
Public Enum enumStrimla
    eInspänd
    eStod
    eFriande
    ePelare
    eVagg
End Enum
