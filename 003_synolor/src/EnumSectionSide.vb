''' <summary>
''' Selects the top or bottom side of a section; eTop is the zero default.
''' </summary>
Public Enum enumSectionSide
        eTop
        eBottom
    End Enum
