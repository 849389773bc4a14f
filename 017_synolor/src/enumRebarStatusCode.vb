''' <summary>
''' Five codes with Ok zero; ToManyLayers is 1 and SectionError 3, unlike enumSLSStatusCode.
''' </summary>
Public Enum enumRebarStatusCode
    Ok
    ToManyLayers
    ColumnInstable
    SectionError
    InternalError
End Enum
