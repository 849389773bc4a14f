''' <summary>
''' Vad clsEc702.AllaPalkrafter gör med de kombinerade pålkrafterna.
''' </summary>
Public Enum enumPalkrafter
    eKrafterMaxMin
    eKrafter2skv
    eKrafter2ClipBoard
End Enum
