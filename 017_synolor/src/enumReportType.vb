''' <summary>
''' Three report kinds: eStd zero, eStrimla_x one and eStrimla_y two.
''' </summary>
Public Enum enumReportType
    eStd
    eStrimla_x
    eStrimla_y
End Enum
