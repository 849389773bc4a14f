''' <summary>
''' Two members, En zero and Sv one, so an unset variable holds En.
''' </summary>
Public Enum enumLanguage
    En
    Sv
End Enum
