''' <summary>
''' Explicit values 1, 3 and 5 make an Integer cast give those numbers rather than 0 to 2, and a
''' zero default matches no member.
''' </summary>
Public Enum enumLinjeTjocklek
        efin = 1
        etjock = 3
        egrov = 5
    End Enum
