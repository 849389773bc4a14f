''' <summary>
''' Member values run from 0 to 6 by position rather than matching the digits in their names, so
''' e090 equals 6.
''' </summary>
Public Enum evctekv
        e035
        e040
        e045
        e050
        e055
        e060
        e090
    End Enum
