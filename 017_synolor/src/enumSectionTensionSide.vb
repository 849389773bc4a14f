''' <summary>
''' Matches enumSectionSide member for member, eTop zero and eBottom one, but is distinct.
''' </summary>
Public Enum enumSectionTensionSide
    eTop
    eBottom
End Enum
