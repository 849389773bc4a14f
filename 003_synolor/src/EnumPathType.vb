''' <summary>
''' Path types numbered from 1; the last two members reuse existing values instead of adding new
''' ones.
''' </summary>
Public Enum enumPathType
        eULSBending = 1
        eClassA = 2
        eClassB = 3
        eSLSCrackWidth = 4
        eFatigue = 5
        ''' <summary>
        ''' eClassRef shares value 2 with eClassA and eClassActual shares 3 with eClassB, so
        ''' comparisons cannot tell each pair apart.
        ''' </summary>
        eClassRef = 2
        eClassActual = 3
    End Enum
