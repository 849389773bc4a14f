''' <summary>
''' Enumerates the two languages En and Sv, valued zero and one, so En is the default.
''' </summary>
Public Enum enumLanguage
        En
        Sv
    End Enum
