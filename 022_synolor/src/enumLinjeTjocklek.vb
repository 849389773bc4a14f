''' <summary>
''' Three members with explicit values 1, 3 and 5, so casts to Integer yield those numbers.
''' </summary>
Public Enum enumLinjeTjocklek
    efin = 1
    etjock = 3
    egrov = 5
End Enum
