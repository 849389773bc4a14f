''' <summary>
''' Five members valued zero to four, so eokLag2 is 3 and eukLag2 is 4.
''' </summary>
Public Enum enumKant
    eok
    euk
    ebyg
    eokLag2
    eukLag2
End Enum
