''' <summary>
''' Randvillkor för skivans ände, i ordningen för RandVillkorV/RandvillkorH: Balk, Konsol, Fri ände.
''' </summary>
Public Enum enumSkivaRandVillkor
    eKontinuerlig = 0
    eKonsol = 1
    eFriAnde = 2
End Enum
