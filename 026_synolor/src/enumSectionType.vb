''' <summary>
''' Six section kinds numbered 0 to 5; eIyArea is 5 here but 11 in enumMaterialType.
''' </summary>
Public Enum enumSectionType
    ematt = 0
    eTra = 1
    estal = 2
    eBetong = 3
    eTakplt = 4
    eIyArea = 5
End Enum
