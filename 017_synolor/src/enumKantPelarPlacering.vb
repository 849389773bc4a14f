''' <summary>
''' Two members numbered implicitly: eXkant is zero and eYKant is one.
''' </summary>
Public Enum enumKantPelarPlacering
    eXkant
    eYKant
End Enum
