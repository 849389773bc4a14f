''' <summary>
''' Nine members with explicit contiguous values zero to eight; eFastinspänd is the zero default.
''' </summary>
Public Enum enumNodeType
    eFastinspänd = 0
    eStod = 1
    eRullstod = 2
    eGerberLed = 3
    eXriktning = 4
    eLedatUpplag = 5
    eElastisktUpplag = 6
    eFriande = 7
    eRotationsfjäder = 8
End Enum
