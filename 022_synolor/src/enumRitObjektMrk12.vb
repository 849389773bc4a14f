''' <summary>
''' eMarkVanster, eMarkHoger and eGrundplatta take 0 to 2, while eJord is pinned at 100, leaving 3
''' to 99 unused.
''' </summary>
Public Enum enumRitObjektMrk12
    eMarkVanster = 0
    eMarkHoger = 1
    eGrundplatta = 2
    eJord = 100
End Enum
