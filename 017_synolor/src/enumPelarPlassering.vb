''' <summary>
''' Three members zero to two, whose values line up with enumPelarPlacering by position.
''' </summary>
Public Enum enumPelarPlassering
    Innerpelare
    Kantpelare
    Hörnpelare
End Enum
