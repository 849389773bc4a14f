''' <summary>
''' Three members zero to two, ordered like enumPelarPlacering and enumPelarPlassering.
''' </summary>
Public Enum enumStdPelare
    eStdInnerpelare
    eStdKantPelare
    eStdHornPelare
End Enum
