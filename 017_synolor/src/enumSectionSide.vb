''' <summary>
''' eTop is zero and eBottom one, the same as enumSectionTensionSide, yet a separate type.
''' </summary>
Public Enum enumSectionSide
    eTop
    eBottom
End Enum
