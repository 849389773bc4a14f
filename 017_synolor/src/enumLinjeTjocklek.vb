Public Enum enumLinjeTjocklek
    ''' <summary>
    ''' Explicit values 1, 3 and 5; an unset variable holds zero, which matches no member.
    ''' </summary>
    efin = 1
    etjock = 3
    egrov = 5
End Enum
