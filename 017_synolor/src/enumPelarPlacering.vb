''' <summary>
''' Three members zero to two, in the same order as enumPelarPlassering and enumStdPelare.
''' </summary>
Public Enum enumPelarPlacering
    eInnerpelare
    eKantPelare
    eHornPelare
End Enum
