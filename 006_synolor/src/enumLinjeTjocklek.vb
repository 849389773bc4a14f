''' <summary>
''' Three line thickness levels valued 1, 3 and 5; no member is zero.
''' </summary>
Public Enum enumLinjeTjocklek
    efin = 1
    etjock = 3
    egrov = 5
End Enum
