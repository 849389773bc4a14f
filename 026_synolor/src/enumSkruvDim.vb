''' <summary>
''' Values are positions 0 to 8, not the numbers in the member names.
''' </summary>
Public Enum enumSkruvDim
    eM10 = 0
    eM12 = 1
    eM16 = 2
    eM20 = 3
    eM22 = 4
    eM24 = 5
    eM27 = 6
    eM30 = 7
    eM36 = 8
End Enum
