''' <summary>
''' Design method of a concrete section: the values index clsSecDimMethod's Text {"G", "S", "D"}.
''' </summary>
Public Enum enumSecDimMethod
    Given = 0
    Symmetric = 1
    Dimension = 2
End Enum
