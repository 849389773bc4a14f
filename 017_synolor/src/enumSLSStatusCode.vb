''' <summary>
''' ToManyLayers is 4 and SectionError is 5 here, but 1 and 3 in enumRebarStatusCode.
''' </summary>
Public Enum enumSLSStatusCode
    Ok
    I
    II
    III
    ToManyLayers
    SectionError
End Enum
