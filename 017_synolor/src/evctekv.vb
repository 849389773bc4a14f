''' <summary>
''' Seven members valued zero to six by position, so e090 holds 6.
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
