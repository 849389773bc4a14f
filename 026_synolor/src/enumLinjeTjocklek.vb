''' <summary>
''' The values skip: efin is 1, etjock 3 and egrov 5, so the default value 0 matches no member.
''' </summary>
Public Enum enumLinjeTjocklek
    efin = 1
    etjock = 3
    egrov = 5
End Enum
