''' <summary>
''' Six section kinds zero to five; eIyArea is 5 here but 11 in enumMaterialType.
''' </summary>
Public Enum enumSectionType
    ematt
    eTra
    estal
    eBetong
    eTakplt
    eIyArea
End Enum
