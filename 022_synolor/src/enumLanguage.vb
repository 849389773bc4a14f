''' <summary>
''' Two language members, En and Sv, valued 0 and 1 by their declaration order.
''' </summary>
Public Enum enumLanguage
    En
    Sv
End Enum
