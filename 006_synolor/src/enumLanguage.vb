''' <summary>
''' Two language codes, En and Sv, implicitly numbered 0 and 1.
''' </summary>
Public Enum enumLanguage
    En
    Sv
End Enum
